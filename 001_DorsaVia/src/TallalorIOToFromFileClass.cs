/*
 * Declares a creatable COM class that offers the IIO operations plus file operations such as
 * seeking, rewinding, flushing and an end-of-file test. Every member is extern with InternalCall,
 * so the runtime forwards each call to the COM object registered under the class GUID, and nothing
 * runs in managed code. Public members carry DispIds for late binding, while the explicit
 * IComponent and IIO members let calls made through those interface references reach the same
 * object. Read and Write return helper objects, and events come from the IIOEvents source
 * interface.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ClassInterfaceType.None generates no class interface, so clients reach the object only
    /// through the listed interfaces. The ComSourceInterfaces string is a null-separated list, here
    /// ending in a double null, that names one event interface.
    /// </summary>
    [ComImport()]
    [GuidAttribute("AFF8D8E3-CE0D-11D3-98BB-00108301CB39")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfacesAttribute("DorsaVia.IIOEvents\0\0")]
    public class TallalorIOToFromFileClass : IIOFile, TallalorIOToFromFile, IIOEvents_Event, IComponent, IIO, ILog {
        
        /// <summary>
        /// Hidden from type-library browsers; returns a VARIANT_BOOL answer for a connection-name
        /// string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [DispIdAttribute(101)]
        public virtual extern bool CanHandleConnectionName([In()] [MarshalAs(UnmanagedType.BStr)] string ConnectionName);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(102)]
        public virtual extern void Clear();
        
        /// <summary>
        /// ConnectionName travels as a VARIANT and is optional, so it can be left out entirely
        /// rather than passed as a string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(103)]
        public virtual extern void Connect([In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] object ConnectionName);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(105)]
        public virtual extern void DeviceLock();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(106)]
        public virtual extern void DeviceUnlock();
        
        /// <summary>
        /// Result goes both in and out as a VARIANT, so its type after the call is whatever the COM
        /// side stored. Format takes the value "K" when omitted.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(107)]
        public virtual extern void Enter([In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object Result, [In()] [Optional()] [DefaultParameterValueAttribute("K")] [MarshalAs(UnmanagedType.BStr)] string Format);
        
        /// <summary>
        /// Count and Addresses are out parameters, so nothing is passed in through them and both
        /// come back filled for the given Expression.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [DispIdAttribute(501)]
        public virtual extern void Find([In()] [MarshalAs(UnmanagedType.BStr)] string Expression, out int Count, out System.Array Addresses);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(111)]
        public virtual extern void Output([In()] [MarshalAs(UnmanagedType.Struct)] object OutputString);
        
        /// <summary>
        /// Returns the reader typed as the TallalorReadObject interface, which
        /// TallalorReadObjectClass implements. Write likewise returns a TallalorWriteObject.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(112)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern TallalorReadObject Read();
        
        /// <summary>
        /// Length and Bytes are both in/out, so the callee may change either one. Read Length after
        /// the call rather than relying on the value passed in.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(114)]
        public virtual extern void ReadBytes([In()] [Out()] ref int Length, [In()] [Out()] ref System.Array Bytes);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(120)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Query([In()] [MarshalAs(UnmanagedType.Struct)] object OutputString);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(117)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern TallalorWriteObject Write();
        
        /// <summary>
        /// Length goes by value and Data by reference but marshaled inward only, so the callee
        /// reads the array without handing a new one back.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(118)]
        public virtual extern void WriteBytes([In()] int Length, [In()] ref System.Array Data);
        
        /// <summary>
        /// File-only members start at DispId 201. Seek takes a signed offset and a
        /// FileSeekPosition, and ComAliasName ties that parameter to the type-library enum.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(201)]
        public virtual extern void Seek(int offset, [ComAliasName("DorsaVia.FileSeekPosition")] FileSeekPosition Position);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(202)]
        public virtual extern void Rewind();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(203)]
        public virtual extern void Flush();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        [DispIdAttribute(204)]
        public virtual extern bool FEOF();
        
        /// <summary>
        /// These explicit members carry no DispIdAttribute because the IComponent declaration
        /// supplies DispIds 1 to 6. They only route interface calls to the COM object.
        /// </summary>
        extern string IComponent.ComponentManufacturer {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        extern string IComponent.ComponentDescription {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        extern string IComponent.ComponentVersion {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        extern string IComponent.ComponentProgID {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        extern bool IComponent.LogInterface {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.VariantBool)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        extern string IComponent.InstanceName {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// These repeat the public signatures, so a call through an IIO reference and a direct call
        /// on the class reach the same COM object. The marshaling attributes must match in both
        /// places, or the two paths would marshal differently.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        extern bool IIO.CanHandleConnectionName([In()] [MarshalAs(UnmanagedType.BStr)] string ConnectionName);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void IIO.Clear();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void IIO.Connect([In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] object ConnectionName);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void IIO.DeviceLock();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void IIO.DeviceUnlock();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void IIO.Enter([In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object Result, [In()] [Optional()] [DefaultParameterValueAttribute("K")] [MarshalAs(UnmanagedType.BStr)] string Format);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        extern void IIO.Find([In()] [MarshalAs(UnmanagedType.BStr)] string Expression, out int Count, out System.Array Addresses);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void IIO.Output([In()] [MarshalAs(UnmanagedType.Struct)] object OutputString);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern TallalorReadObject IIO.Read();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void IIO.ReadBytes([In()] [Out()] ref int Length, [In()] [Out()] ref System.Array Bytes);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        extern object IIO.Query([In()] [MarshalAs(UnmanagedType.Struct)] object OutputString);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern TallalorWriteObject IIO.Write();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void IIO.WriteBytes([In()] int Length, [In()] ref System.Array Data);
        
        /// <summary>
        /// ILog entry point: Source and LogMessage cross as BSTRs alongside a LogType value.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void WriteLog([MarshalAs(UnmanagedType.BStr)] string Source, [ComAliasName("DorsaVia.LogType")] LogType Logging, [MarshalAs(UnmanagedType.BStr)] string LogMessage);
    }
}
