/*
 * Dual interface with a single call, NextBlock, at DispId 6. TallalorReadObjectClass implements it
 * alongside its read interfaces.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [GuidAttribute("AFF8D8EB-CE0D-11D3-98BB-00108301CB39")]
    public interface IFields {
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(6)]
        void NextBlock();
    }
}
