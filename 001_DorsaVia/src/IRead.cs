namespace DorsaVia {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Default interface of the object returned by Read.
    /// </summary>
    public interface IRead {
        
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispIdAttribute(0)]
        object Data();
        
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [DispIdAttribute(2)]
        void SetBuffer([In()] ref sbyte buffer, [In()] int size);
    }
}
