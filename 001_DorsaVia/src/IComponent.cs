/*
 * Declares a dual COM interface, callable both through its vtable and through IDispatch by the
 * numbered DispIds, that describes a component and controls its logging. Four string properties
 * can only be read, while LogInterface and InstanceName can also be set. Strings cross as BSTRs
 * and the flag as a VARIANT_BOOL, and the runtime converts both to .NET types.
 * TallalorIOToFromFileClass implements it explicitly.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [GuidAttribute("AFF8D8FC-CE0D-11D3-98BB-00108301CB39")]
    public interface IComponent {
        
        [DispIdAttribute(1)]
        string ComponentManufacturer {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispIdAttribute(2)]
        string ComponentDescription {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispId(2)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispIdAttribute(3)]
        string ComponentVersion {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispId(3)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispIdAttribute(4)]
        string ComponentProgID {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// The getter and setter share DispId 5, because automation keys a property's get and put
        /// on one dispatch id. This is the only boolean here, and it travels as VARIANT_BOOL, where
        /// true is -1 and false is 0.
        /// </summary>
        [DispIdAttribute(5)]
        bool LogInterface {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.VariantBool)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispId(5)]
            [param: In()]
            set;
        }
        
        [DispIdAttribute(6)]
        string InstanceName {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispId(6)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispId(6)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
    }
}
