/*
 * Creatable COM class behind the TallalorWriteObject interface that Write returns; each member
 * forwards to the COM object.
 */
namespace DorsaVia {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [GuidAttribute("AFF8D8E0-CE0D-11D3-98BB-00108301CB39")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class TallalorWriteObjectClass : IWrite, TallalorWriteObject {
        
        /// <summary>
        /// DispId 0 makes Command the default member, and Flush is true when omitted.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(0)]
        public virtual extern void Command([In()] [MarshalAs(UnmanagedType.BStr)] string CommandString, [In()] [Optional()] [DefaultParameterValueAttribute(true)] [MarshalAs(UnmanagedType.VariantBool)] bool Flush);
        
        /// <summary>
        /// EndText is an optional VARIANT, so Send can be called with no argument.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(2)]
        public virtual extern void Send([In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] object EndText);
        
        /// <summary>
        /// Hidden; hands the writer an IIO to act through.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [DispIdAttribute(5)]
        public virtual extern void IO([In()] [MarshalAs(UnmanagedType.Interface)] IIO newVal);
    }
}
