namespace Agt3494ALib {
using System.Runtime.InteropServices;
    

    /// <summary>
    /// Coclass interface of Agt3494AClass: its default interface and its events.
    /// </summary>
    public interface Agt3494A : _Agt3494A, __Agt3494A_Event {
    }

    /// <summary>
    /// Event interface of Agt3494AClass. Handlers are added and removed through the add_ and
    /// remove_ methods of __Agt3494A_EventProvider, which the attribute names.
    /// </summary>
    [ComEventInterface(typeof(__Agt3494A), typeof(__Agt3494A_EventProvider))]
    [ComVisible(false)]
    public interface __Agt3494A_Event {
    }

    internal sealed partial class __Agt3494A_EventProvider {

        /// <summary>
        /// Called by Dispose: unadvises every sink still in the list and releases the connection
        /// point, as the remove_ methods do for the last sink.
        /// </summary>
        private void Finalize() {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint != null)) {
                    foreach (__Agt3494A_SinkHelper sinkHelper in m_aEventSinkHelpers) {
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
