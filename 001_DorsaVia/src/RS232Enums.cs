namespace DorsaVia {
    
    
    /// <summary>
    /// The serial settings that IIORS232 names. No file names one of their members, so they are
    /// declared without any.
    /// </summary>
    public enum RS232BaudRate {
    }
    
    public enum RS232CharacterSize {
    }
    
    public enum RS232Interrupt {
    }
    
    public enum IOEventMechanism {
    }
    
    public enum RS232Duplex {
    }
    
    public enum RS232HandShake {
    }
    
    public enum RS232ModemStatusLines {
    }
    
    public enum RS232IOStatus {
    }
    
    public enum RS232Parity {
    }
    
    public enum RS232StopBits {
    }
}
