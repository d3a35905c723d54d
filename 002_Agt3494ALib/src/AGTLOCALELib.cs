namespace AGTLOCALELib {
using System.Runtime.InteropServices;
    

    /// <summary>
    /// The locale resource that CAgtLocaleUSClass provides; its members are declared on
    /// _CAgtLocaleUS.
    /// </summary>
    public interface IAgtResource {
    }

    /// <summary>
    /// Default interface of CAgtLocaleUSClass, with the members the class declares.
    /// </summary>
    public interface _CAgtLocaleUS {
        
        [return: MarshalAs(UnmanagedType.BStr)]
        string FontName();
        
        int FontSize();
        
        int CodePage();
        
        [return: MarshalAs(UnmanagedType.BStr)]
        string LoadResString([In] int IDString);
        
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.IPictureDisp LoadResPicture([In] int IDGrapic, [In] int Format);
        
        [return: MarshalAs(UnmanagedType.Struct)]
        object LoadResData([In] int IDData, [In] int Format);
        
        [return: MarshalAs(UnmanagedType.BStr)]
        string Mask([In] int IDMask);
        
        [return: MarshalAs(UnmanagedType.BStr)]
        string Language();
        
        int CountryCode();
        
        short PrimaryLanguageID();
        
        short SecondaryLanguageID();
        
        [return: MarshalAs(UnmanagedType.BStr)]
        string Version();
        
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_HelpfileName();
    }

    /// <summary>
    /// Coclass interface of CAgtLocaleUSClass.
    /// </summary>
    public interface CAgtLocaleUS : _CAgtLocaleUS {
    }
}
