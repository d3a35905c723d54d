/*
 * Enumerates IIO objects through the usual COM enumerator pattern over IUnknown. Next hands out an
 * IIO through a single out parameter plus the count actually fetched, Skip advances, Reset
 * restarts and Clone returns another enumerator.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)]
    [GuidAttribute("AFF8D8F6-CE0D-11D3-98BB-00108301CB39")]
    public interface IEnumIO {
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Next([In()] int celt, [MarshalAs(UnmanagedType.Interface)] out IIO rgelt, out int pceltFetched);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Skip([In()] int celt);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Reset();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Clone([MarshalAs(UnmanagedType.Interface)] out IEnumIO rgelt);
    }
}
