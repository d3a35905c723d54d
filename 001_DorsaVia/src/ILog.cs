namespace DorsaVia {
    using System.Runtime.InteropServices;
    
    
    public interface ILog {
        
        void WriteLog([MarshalAs(UnmanagedType.BStr)] string Source, [ComAliasName("DorsaVia.LogType")] LogType Logging, [MarshalAs(UnmanagedType.BStr)] string LogMessage);
    }
    
    /// <summary>
    /// No file names a member of this enum; it only types WriteLog's Logging argument.
    /// </summary>
    public enum LogType {
    }
}
