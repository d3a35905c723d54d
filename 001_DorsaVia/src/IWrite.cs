/*
 * Declares the interface of the object that Write returns: it sends command text and takes an IIO
 * through a hidden member.
 */
namespace DorsaVia {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Default interface of the object returned by Write.
    /// </summary>
    public interface IWrite {
        
        /// <summary>
        /// Flush is marshaled as a VARIANT_BOOL and defaults to true when a caller leaves it out.
        /// </summary>
        [DispIdAttribute(0)]
        void Command([In()] [MarshalAs(UnmanagedType.BStr)] string CommandString, [In()] [Optional()] [DefaultParameterValueAttribute(true)] [MarshalAs(UnmanagedType.VariantBool)] bool Flush);
        
        [DispIdAttribute(2)]
        void Send([In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] object EndText);
        
        /// <summary>
        /// FHidden keeps this member out of type browsers.
        /// </summary>
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [DispIdAttribute(5)]
        void IO([In()] [MarshalAs(UnmanagedType.Interface)] IIO newVal);
    }
}
