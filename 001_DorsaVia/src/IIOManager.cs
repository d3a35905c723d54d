/*
 * Declares the manager interface, whose two members take a BSTR string and give back either an IIO
 * directly or an IEnumIO enumerator.
 */
namespace DorsaVia {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Default interface of TallalorIOManagerClass.
    /// </summary>
    public interface IIOManager {
        
        [DispIdAttribute(801)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IIO ConnectToInstrument([In, MarshalAs(UnmanagedType.BStr)] string IOAddress);
        
        /// <summary>
        /// The enumerator comes back through an out parameter instead of the return value, and
        /// DispId 803 must stay as declared for late-bound calls.
        /// </summary>
        [DispIdAttribute(803)]
        void FindSpecifiedInstrumentsIEnum([In, MarshalAs(UnmanagedType.BStr)] string Expression, [Out, MarshalAs(UnmanagedType.Interface)] out IEnumIO ppIEnumIO);
    }
}
