/*
 * Declares COM interop contracts for an I/O component library: a hidden dual helper interface
 * whose methods take an IIO, two enums that parameterise its block builder, an enumerable IIOs
 * collection, and IIORS232, which extends IIO with serial-port settings and interrupt handling.
 * Nothing here is implemented in managed code; instances come from the COM runtime and calls go
 * through either the vtable or IDispatch using the listed dispatch ids. Because these are
 * ComImport interfaces, the order of members in each declaration fixes the vtable slot order, so
 * reordering members breaks early-bound calls.
 */
namespace DorsaVia
{
    using System;
    using System.Runtime.InteropServices;
    using System.Collections;
    
    
    /// <summary>
    /// FHidden keeps the interface out of type-library browsers, and FDual with FDispatchable makes
    /// it callable both early-bound and by name through IDispatch.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("AFF8D8F9-CE0D-11D3-98BB-00108301CB39")]
    public interface IIOUtils
    {
        [DispId(1)]
        void Output([MarshalAs(UnmanagedType.Interface), In] IIO pIO, [MarshalAs(UnmanagedType.Struct), In] object OutputString);
        [DispId(2)]
        void Enter([MarshalAs(UnmanagedType.Interface), In] IIO pIO, [MarshalAs(UnmanagedType.Struct), In, Out] ref object Input, [MarshalAs(UnmanagedType.BStr), In] string Format);
        /// <summary>
        /// Result is an [In, Out] ref Array, so the caller supplies an array the component can
        /// replace or fill, while Count comes back separately through the out parameter.
        /// </summary>
        [DispId(3)]
        void ParseString([MarshalAs(UnmanagedType.BStr), In] string String, [MarshalAs(UnmanagedType.BStr), In] string Delim, out int Count, [In, Out] ref Array Result);
        [DispId(4)]
        void ShowPropertyPageFrame([MarshalAs(UnmanagedType.IDispatch), In] object dispatch, [In] short page);
        [DispId(5)]
        void RegisterClassSpy([MarshalAs(UnmanagedType.IUnknown), In] object ObjectPointer, [MarshalAs(UnmanagedType.BStr), In] string IdString, [Out] out uint Cookie);
        [DispId(6)]
        void UnRegisterClassSpy([In] uint Cookie);
        [return: MarshalAs(UnmanagedType.IUnknown)]
        [DispId(7)]
        object SpyList();
        [DispId(8)]
        void LockResource([MarshalAs(UnmanagedType.BStr), In] string Name, [Out] out uint Cookie);
        [DispId(9)]
        void UnLockResource([In] uint Cookie);
        [DispId(10)]
        void IsResourceLocked([In] uint Cookie, [Out] out bool Locked);
        /// <summary>
        /// CommandStr is [Optional], so C# callers may omit it and the marshaler passes a
        /// missing-value VARIANT; the block itself comes back in the out IEEEBlock array alongside
        /// the int return.
        /// </summary>
        [DispId(11)]
        int CreateIEEEBlock([MarshalAs(UnmanagedType.Struct), In] object DataArray, [In] IIOUtils_BlockType Type, [In] IIOUtils_ByteOrder Order, [MarshalAs(UnmanagedType.Struct), In, Optional] object CommandStr, [Out] out Array IEEEBlock);
    }
    
    /// <summary>
    /// Members start at 1 with no zero member, so default(IIOUtils_BlockType) is 0 and is not a
    /// named value; the same holds for IIOUtils_ByteOrder.
    /// </summary>
    public enum IIOUtils_BlockType
    {
        IIOUtils_Byte = 1,
        
        IIOUtils_Short = 2,
        
        IIOUtils_Long = 3,
        
        IIOUtils_Float = 4,
        
        IIOUtils_Double = 5,
    }
    
    public enum IIOUtils_ByteOrder
    {
        IIOUtils_BigEndian = 1,
        
        IIOUtils_LittleEndian = 2,
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("AFF8D8F7-CE0D-11D3-98BB-00108301CB39")]
    public interface IIOs : IEnumerable
    {
        [DispId(2)]
        void Add([MarshalAs(UnmanagedType.Struct), In] object IIO);
        /// <summary>
        /// Dispatch id -4 is the standard DISPID_NEWENUM, and FRestricted hides it from scripting
        /// clients; the custom marshaler turns the COM IEnumVARIANT into a managed IEnumerator, and
        /// the new modifier makes foreach over IIOs use this member rather than the inherited one.
        /// </summary>
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("AFF8D8F0-CE0D-11D3-98BB-00108301CB39")]
    public interface IIORS232 : IIO
    {
        /// <summary>
        /// Every member down to WriteTerminator redeclares an IIO member with new, because COM
        /// interop does not inherit base vtable slots; they must stay first and in IIO's order so
        /// the serial-specific members that follow land in the correct slots.
        /// </summary>
        [DispId(1)]
        new string ComponentManufacturer { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(2)]
        new string ComponentDescription { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(3)]
        new string ComponentVersion { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(4)]
        new string ComponentProgID { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(5)]
        new bool LogInterface { get; [param: In] set; }
        
        [DispId(6)]
        new string InstanceName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(101)]
        new bool CanHandleConnectionName([MarshalAs(UnmanagedType.BStr), In] string ConnectionName);
        [DispId(102)]
        new void Clear();
        [DispId(103)]
        new void Connect([MarshalAs(UnmanagedType.Struct), In, Optional] object ConnectionName);
        [DispId(104)]
        new string ConnectionName { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(105)]
        new void DeviceLock();
        [DispId(106)]
        new void DeviceUnlock();
        /// <summary>
        /// The "K" default is applied only by C# callers compiling against this declaration; other
        /// COM clients supply their own format string.
        /// </summary>
        [DispId(107)]
        new void Enter([MarshalAs(UnmanagedType.Struct), In, Out] ref object Result, [MarshalAs(UnmanagedType.BStr), In] string Format = "K");
        /// <summary>
        /// FNonBrowsable hides Find from browsers; its dispatch id 0x1f5 (501) lies outside the
        /// 101–120 range of its neighbours, but only declaration order affects the vtable.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(0x1f5)]
        new void Find([MarshalAs(UnmanagedType.BStr), In] string Expression, out int Count, out Array Addresses);
        [DispId(109)]
        new TallalorIOFileInit Initialize { [return: MarshalAs(UnmanagedType.Interface)] get; }
        
        [DispId(110)]
        new string IOType { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(0x6f)]
        new void Output([MarshalAs(UnmanagedType.Struct), In] object OutputString);
        [DispId(0x70)]
        [return: MarshalAs(UnmanagedType.Interface)]
        new TallalorReadObject Read();
        [DispId(0x71)]
        new int BufferSize { get; [param: In] set; }
        
        /// <summary>
        /// Both Length and Bytes are [In, Out] by reference, so the component may change either the
        /// count or the array the caller passed in.
        /// </summary>
        [DispId(0x72)]
        new void ReadBytes([In, Out] ref int Length, [In, Out] ref Array Bytes);
        [DispId(0x73)]
        new short ReadTerminator { get; [param: In] set; }
        
        [DispId(120)]
        [return: MarshalAs(UnmanagedType.Struct)]
        new object Query([MarshalAs(UnmanagedType.Struct), In] object OutputString);
        [DispId(0x74)]
        new int Timeout { get; [param: In] set; }
        
        [DispId(0x75)]
        [return: MarshalAs(UnmanagedType.Interface)]
        new TallalorWriteObject Write();
        /// <summary>
        /// Length goes in by value while Data is passed by ref but marked [In], so changes the
        /// component makes to the array are not marshalled back.
        /// </summary>
        [DispId(0x76)]
        new void WriteBytes([In] int Length, [In] ref Array Data);
        [DispId(0x77)]
        new short WriteTerminator { get; [param: In] set; }
        
        /// <summary>
        /// ComAliasName records the type-library alias for each enum-typed member so tools can map
        /// the value back to the original COM typedef.
        /// </summary>
        [DispId(0xc9), ComAliasName("DorsaVia.RS232BaudRate")]
        RS232BaudRate BaudRate { [return: ComAliasName("DorsaVia.RS232BaudRate")] get; [param: In, ComAliasName("DorsaVia.RS232BaudRate")] set; }
        
        [DispId(0xca)]
        void Break();
        [ComAliasName("DorsaVia.RS232CharacterSize"), DispId(0xcb)]
        RS232CharacterSize CharacterSize { [return: ComAliasName("DorsaVia.RS232CharacterSize")] get; [param: In, ComAliasName("DorsaVia.RS232CharacterSize")] set; }
        
        [DispId(0xcc)]
        short COMPort { get; [param: In] set; }
        
        [DispId(0xcd)]
        void DisableInterrupt([In, ComAliasName("DorsaVia.IOEventMechanism")] IOEventMechanism Mechanism, [ComAliasName("DorsaVia.RS232Interrupt"), In] RS232Interrupt Interrupt, [In, MarshalAs(UnmanagedType.Struct), Optional] object RS232SecondaryValue);
        [DispId(0xce)]
        void DiscardInterrupts();
        [DispId(0xcf)]
        bool DTR { get; [param: In] set; }
        
        [ComAliasName("DorsaVia.RS232Duplex"), DispId(0xd0)]
        RS232Duplex Duplex { [return: ComAliasName("DorsaVia.RS232Duplex")] get; [param: In, ComAliasName("DorsaVia.RS232Duplex")] set; }
        
        [DispId(0xd1)]
        void EnableInterrupt([ComAliasName("DorsaVia.IOEventMechanism"), In] IOEventMechanism Mechanism, [ComAliasName("DorsaVia.RS232Interrupt"), In] RS232Interrupt Interrupt, [In, MarshalAs(UnmanagedType.Struct), Optional] object RS232SecondaryValue);
        [DispId(210), ComAliasName("DorsaVia.RS232HandShake")]
        RS232HandShake HandShake { [return: ComAliasName("DorsaVia.RS232HandShake")] get; [param: In, ComAliasName("DorsaVia.RS232HandShake")] set; }
        
        [DispId(0xd3)]
        int ModemStatusLines([In, ComAliasName("DorsaVia.RS232ModemStatusLines")] RS232ModemStatusLines Request);
        /// <summary>
        /// RS232Control carries dispatch id 0xd9 yet sits between 0xd3 and 0xd4; its position here,
        /// not its id, determines its vtable slot, so it must not be moved.
        /// </summary>
        [DispId(0xd9)]
        void RS232Control([In] int Request, [In] int Value);
        [DispId(0xd4)]
        int RS232Status([ComAliasName("DorsaVia.RS232IOStatus"), In] RS232IOStatus Request);
        [ComAliasName("DorsaVia.RS232Parity"), DispId(0xd5)]
        RS232Parity Parity { [return: ComAliasName("DorsaVia.RS232Parity")] get; [param: In, ComAliasName("DorsaVia.RS232Parity")] set; }
        
        [DispId(0xd6)]
        bool RTS { get; [param: In] set; }
        
        [ComAliasName("DorsaVia.RS232StopBits"), DispId(0xd7)]
        RS232StopBits StopBits { [return: ComAliasName("DorsaVia.RS232StopBits")] get; [param: In, ComAliasName("DorsaVia.RS232StopBits")] set; }
        
        /// <summary>
        /// Timeout is sent in while the raised interrupt and its optional secondary value both come
        /// back through out parameters.
        /// </summary>
        [DispId(0xd8)]
        void WaitOnInterrupt([In] int Timeout, [ComAliasName("DorsaVia.RS232Interrupt")] out RS232Interrupt Interrupt, [Out, MarshalAs(UnmanagedType.Struct)] out object RS232SecondaryValue);
        /// <summary>
        /// Both accessors are marked FNonBrowsable, so the property stays callable but is hidden
        /// from object browsers.
        /// </summary>
        [DispId(218)]
        int IntraCharTimeout { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] get; [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [param: In] set; }
    }
}
