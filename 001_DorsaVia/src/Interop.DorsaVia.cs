/*
 * Declares the COM interop contracts for an IO component. IIO is a dual interface for connecting,
 * locking the device and moving text or byte data. IIOFile repeats those members and adds file
 * positioning. IIOEvents and the matching delegates describe the events the component raises. The
 * runtime lays out each imported interface's vtable from its own declared members in declaration
 * order, which is why member order matters throughout.
 */
namespace DorsaVia
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// On this dual interface, late-bound callers reach members by DispId and early-bound callers
    /// by vtable slot. Slots follow declaration order, not DispId order (107 is followed by 501,
    /// then 111), so inserting or reordering members shifts every later slot.
    /// </summary>
    [ComImport()]
    [Guid("AFF8D8EE-CE0D-11D3-98BB-00108301CB39")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IIO : IComponent
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(101)]
        bool CanHandleConnectionName([In, MarshalAs(UnmanagedType.BStr)] string ConnectionName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(102)]
        void Clear();
        /// <summary>
        /// ConnectionName is optional and travels as a VARIANT, so callers may omit it or pass any
        /// value type the component accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(103)]
        void Connect([In, Optional, MarshalAs(UnmanagedType.Struct)] object ConnectionName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(105)]
        void DeviceLock();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(106)]
        void DeviceUnlock();
        /// <summary>
        /// Result goes to the component and comes back by reference as a VARIANT. When Format is
        /// omitted, the declared default string is sent.
        /// </summary>
        [DispId(107)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Enter([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Result, [In, MarshalAs(UnmanagedType.BStr)] string Format = "K");
        /// <summary>
        /// Count and Addresses are out-only: the component fills both, and Addresses comes back as
        /// a SAFEARRAY.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(501)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void Find([In, MarshalAs(UnmanagedType.BStr)] string Expression, out int Count, out Array Addresses);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(111)]
        void Output([In, MarshalAs(UnmanagedType.Struct)] object OutputString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(112)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TallalorReadObject Read();
        /// <summary>
        /// Length and Bytes both travel in and out, so the component can report how many bytes it
        /// actually read and hand back a different array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(114)]
        void ReadBytes([In, Out] ref int Length, [In, Out] ref Array Bytes);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(120)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Query([In, MarshalAs(UnmanagedType.Struct)] object OutputString);
        [DispId(117)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TallalorWriteObject Write();
        /// <summary>
        /// Data is passed by reference but marked In only, so changes the component makes to it are
        /// not copied back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(118)]
        void WriteBytes([In] int Length, [In] ref Array Data);
    }

    /// <summary>
    /// An imported interface's vtable holds only its own declared members. Every IIO member is
    /// therefore repeated here first, in the same order, with the file members after them. Removing
    /// or reordering the repeats breaks early-bound calls.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("AFF8D8FA-CE0D-11D3-98BB-00108301CB39")]
    public interface IIOFile : IIO
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(101)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        bool CanHandleConnectionName([In, MarshalAs(UnmanagedType.BStr)] string ConnectionName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(102)]
        void Clear();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(103)]
        void Connect([In, Optional, MarshalAs(UnmanagedType.Struct)] object ConnectionName);
        [DispId(105)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DeviceLock();
        [DispId(106)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DeviceUnlock();
        [DispId(107)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Enter([MarshalAs(UnmanagedType.Struct), In, Out] ref object Result, [MarshalAs(UnmanagedType.BStr), In] string Format = "K");
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(501)]
        void Find([MarshalAs(UnmanagedType.BStr), In] string Expression, out int Count, out Array Addresses);
        [DispId(111)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Output([In, MarshalAs(UnmanagedType.Struct)] object OutputString);
        [DispId(112)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TallalorReadObject Read();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(114)]
        void ReadBytes([In, Out] ref int Length, [In, Out] ref Array Bytes);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(120)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Query([In, MarshalAs(UnmanagedType.Struct)] object OutputString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(117)]
        TallalorWriteObject Write();
        [DispId(118)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void WriteBytes([In] int Length, [In] ref Array Data);
        /// <summary>
        /// The ComAliasName tag ties Position to the enum of that name in the type library, so the
        /// value maps to that library's enum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(201)]
        void Seek(int offset, [ComAliasName("DorsaVia.FileSeekPosition")] FileSeekPosition Position);
        [DispId(202)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Rewind();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(203)]
        void Flush();
        [DispId(204)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool FEOF();
    }

    /// <summary>
    /// Each delegate mirrors the parameters of the IIOEvents method with the same suffix, so a
    /// handler receives exactly the values that event carries. ComVisible(false) keeps these
    /// delegates out of COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void IIOEvents_BusInterruptEventHandler([MarshalAs(UnmanagedType.BStr)] string Source, int Interrupt, [MarshalAs(UnmanagedType.Struct)] object Secondary);

    [ComVisible(false)]
    public delegate void IIOEvents_ErrorEventHandler([MarshalAs(UnmanagedType.BStr)] string Source, [MarshalAs(UnmanagedType.BStr)] string ErrorMessage, int ErrorCode, [MarshalAs(UnmanagedType.BStr)] string Location);

    [ComVisible(false)]
    public delegate void IIOEvents_SRQEventHandler([MarshalAs(UnmanagedType.BStr)] string Source, byte StatusByte);

    [ComVisible(false)]
    public delegate void IIOEvents_TraceEventHandler([MarshalAs(UnmanagedType.BStr)] string Source, [MarshalAs(UnmanagedType.BStr)] string Message);

    /// <summary>
    /// Dispatch-only source interface (InterfaceIsIDispatch), so events are matched by DispId
    /// rather than by vtable position; DispIds 1 to 4 must stay as they are.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    [Guid("AFF8D8F4-CE0D-11D3-98BB-00108301CB39")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IIOEvents
    {
        /// <summary>
        /// The status byte is passed as a single unsigned byte, so the handler gets all eight bits
        /// unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void SRQ([MarshalAs(UnmanagedType.BStr)] string Source, byte StatusByte);
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Error([MarshalAs(UnmanagedType.BStr)] string Source, [MarshalAs(UnmanagedType.BStr)] string ErrorMessage, int ErrorCode, [MarshalAs(UnmanagedType.BStr)] string Location);
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Trace([MarshalAs(UnmanagedType.BStr)] string Source, [MarshalAs(UnmanagedType.BStr)] string Message);
        /// <summary>
        /// Secondary arrives as a VARIANT, so its runtime type depends on what the component sends
        /// with each interrupt.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BusInterrupt([MarshalAs(UnmanagedType.BStr)] string Source, int Interrupt, [MarshalAs(UnmanagedType.Struct)] object Secondary);
    }
}
