namespace DorsaVia {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Default interface of TallalorIOFileInitClass.
    /// </summary>
    public interface IInitialize {
        
        [DispIdAttribute(1)]
        void Close();
        
        [DispIdAttribute(2)]
        void InitializationProperties([Out, MarshalAs(UnmanagedType.Struct)] out object pVal);
        
        [DispIdAttribute(3)]
        void Initialize();
        
        [DispIdAttribute(4)]
        void LoadPropertyBag([In, MarshalAs(UnmanagedType.Interface)] IPropertyBag pPropBag);
        
        [DispIdAttribute(5)]
        void SavePropertyBag([In, MarshalAs(UnmanagedType.Interface)] IPropertyBag pPropBag);
    }
    
    /// <summary>
    /// The property bag handed to LoadPropertyBag and SavePropertyBag.
    /// </summary>
    public interface IPropertyBag {
    }
}
