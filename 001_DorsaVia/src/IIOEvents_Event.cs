namespace DorsaVia {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Event interface of the classes that source IIOEvents. Handlers are added and removed through
    /// the add_ and remove_ methods of IIOEvents_EventProvider, which the attribute names.
    /// </summary>
    [ComEventInterface(typeof(IIOEvents), typeof(IIOEvents_EventProvider))]
    [ComVisible(false)]
    public interface IIOEvents_Event {
    }
    
    internal sealed partial class IIOEvents_EventProvider {
        
        /// <summary>
        /// Called by Dispose: unadvises every sink still in the list and releases the connection
        /// point, as the remove_ methods do for the last sink.
        /// </summary>
        private void Finalize() {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint != null)) {
                    foreach (IIOEvents_SinkHelper sinkHelper in m_aEventSinkHelpers) {
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
