/*
 * Hidden but creatable COM helper class whose Output and Enter take the IIO to act on as an
 * explicit argument. It also parses strings, shows property pages, and registers spied objects and
 * locked resources, each registration returning a cookie. It also builds IEEE blocks. Every member
 * is an extern InternalCall forwarded to the COM object.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [GuidAttribute("AFF8D8E2-CE0D-11D3-98BB-00108301CB39")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FCanCreate)]
    public class TallalorUtilsObjectClass : IIOUtils, TallalorUtilsObject {
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1)]
        public virtual extern void Output([In()] [MarshalAs(UnmanagedType.Interface)] IIO pIO, [In()] [MarshalAs(UnmanagedType.Struct)] object OutputString);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(2)]
        public virtual extern void Enter([In()] [MarshalAs(UnmanagedType.Interface)] IIO pIO, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object Input, [In()] [MarshalAs(UnmanagedType.BStr)] string Format);
        
        /// <summary>
        /// Result is in/out, so the callee may replace the array passed in, and Count comes back as
        /// an out value.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(3)]
        public virtual extern void ParseString([In()] [MarshalAs(UnmanagedType.BStr)] string String, [In()] [MarshalAs(UnmanagedType.BStr)] string Delim, out int Count, [In()] [Out()] ref System.Array Result);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(4)]
        public virtual extern void ShowPropertyPageFrame([In()] [MarshalAs(UnmanagedType.IDispatch)] object dispatch, [In()] short page);
        
        /// <summary>
        /// The Cookie returned here is what UnRegisterClassSpy takes to undo the registration, so
        /// it must be kept unchanged.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(5)]
        public virtual extern void RegisterClassSpy([In()] [MarshalAs(UnmanagedType.IUnknown)] object ObjectPointer, [In()] [MarshalAs(UnmanagedType.BStr)] string IdString, out uint Cookie);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(6)]
        public virtual extern void UnRegisterClassSpy([In()] uint Cookie);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        [DispIdAttribute(7)]
        public virtual extern object SpyList();
        
        /// <summary>
        /// Locks by Name and returns a Cookie. UnLockResource and IsResourceLocked take that
        /// cookie, not the name.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(8)]
        public virtual extern void LockResource([In()] [MarshalAs(UnmanagedType.BStr)] string Name, out uint Cookie);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(9)]
        public virtual extern void UnLockResource([In()] uint Cookie);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(10)]
        public virtual extern void IsResourceLocked([In()] uint Cookie, out bool Locked);
        
        /// <summary>
        /// Takes the data as a VARIANT with a block type, a byte order and an optional command
        /// string. It returns an int along with the built block in the out IEEEBlock array.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(11)]
        public virtual extern int CreateIEEEBlock([In()] [MarshalAs(UnmanagedType.Struct)] object DataArray, [In()] IIOUtils_BlockType Type, [In()] IIOUtils_ByteOrder Order, [In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] object CommandStr, out System.Array IEEEBlock);
    }
}
