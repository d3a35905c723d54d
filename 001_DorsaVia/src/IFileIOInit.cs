/*
 * Hidden, restricted IUnknown interface that scripting clients cannot reach. SetFile passes
 * FileData by reference, so the callee receives the address of an int.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [GuidAttribute("AFF8D8FB-CE0D-11D3-98BB-00108301CB39")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FRestricted | TypeLibTypeFlags.FHidden)]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IFileIOInit {
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void SetFile([In()] ref int FileData);
    }
}
