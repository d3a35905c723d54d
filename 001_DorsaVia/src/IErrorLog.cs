/*
 * Receives errors through one IUnknown-based call. AddError takes a property name as a wide string
 * and an EXCEPINFO passed by reference for input only.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)]
    [GuidAttribute("3127CA40-446E-11CE-8135-00AA004BB851")]
    public interface IErrorLog {
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void AddError([In()] [MarshalAs(UnmanagedType.LPWStr)] string pszPropName, [In()] ref stdole.EXCEPINFO pExcepInfo);
    }
}
