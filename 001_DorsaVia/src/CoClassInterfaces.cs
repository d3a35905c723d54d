namespace DorsaVia {
    
    
    /// <summary>
    /// Coclass interfaces: each stands for the class of the same name plus "Class", with that
    /// class's default interface, the way the classes and IIO refer to them.
    /// </summary>
    public interface TallalorReadObject : IRead {
    }
    
    public interface TallalorWriteObject : IWrite {
    }
    
    public interface TallalorIOToFromFile : IIOFile, IIOEvents_Event {
    }
    
    public interface TallalorUtilsObject : IIOUtils {
    }
    
    public interface TallalorIOFileInit : IInitialize {
    }
    
    public interface TallalorIOManager : IIOManager {
    }
    
    public interface TallalorIOServer : IIO, IIOEvents_Event {
    }
    
    public interface TallalorIOServers : IIOs {
    }
}
