/*
 * Creatable COM class behind the TallalorReadObject interface that Read returns; every member is
 * an extern call into the COM object.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [GuidAttribute("AFF8D8DF-CE0D-11D3-98BB-00108301CB39")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class TallalorReadObjectClass : IRead, TallalorReadObject, IFields {
        
        /// <summary>
        /// DispId 0 makes Data the default member, so late-bound callers that ask for the object's
        /// value get Data.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispIdAttribute(0)]
        public virtual extern object Data();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [DispIdAttribute(2)]
        public virtual extern void SetBuffer([In()] ref sbyte buffer, [In()] int size);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void NextBlock();
    }
}
