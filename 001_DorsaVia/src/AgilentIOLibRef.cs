/*
 * Declares COM interop wrappers for an instrument I/O library, along with the plumbing that links
 * its COM event interface to .NET delegates. The four coclass types hold only extern InternalCall
 * members, so every call is carried out by the COM object that the runtime creates from the class
 * Guid. Events flow through IIOEvents_EventProvider. The first handler added finds the IIOEvents
 * connection point and caches it. Each added handler gets its own IIOEvents_SinkHelper, which is
 * registered with Advise and keyed by the cookie that Advise returns. The COM side then calls the
 * sink, and the sink forwards the call to its one delegate. Removing the last sink of any event
 * kind releases the connection point, and a later add finds it again.
 */
namespace DorsaVia {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Collections;


    /// <summary>
    /// A ComImport coclass whose extern members have no managed body. The numbers in the DispId
    /// attributes are the dispatch ids used for late-bound calls.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FCanCreate)]
[Guid("AFF8D8E4-CE0D-11D3-98BB-00108301CB39")]
[ClassInterface(ClassInterfaceType.None)]
public class TallalorIOFileInitClass : IInitialize, TallalorIOFileInit, IFileIOInit {
    
    [DispId(1)]
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern  void Close();
    /// <summary>
    /// UnmanagedType.Struct on an object parameter marshals it as a VARIANT, so pVal can come back
    /// holding any variant-compatible value.
    /// </summary>
    [DispId(2)]
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern  void InitializationProperties([Out, MarshalAs(UnmanagedType.Struct)] out object pVal);
    [DispId(3)]
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern  void Initialize();
    /// <summary>
    /// Both property-bag methods pass IPropertyBag as a raw interface pointer. Loading reads the
    /// settings from the bag, and saving writes them to it.
    /// </summary>
    [DispId(4)]
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern  void LoadPropertyBag([In, MarshalAs(UnmanagedType.Interface)] IPropertyBag pPropBag);
    [DispId(5)]
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern  void SavePropertyBag([In, MarshalAs(UnmanagedType.Interface)] IPropertyBag pPropBag);
    /// <summary>
    /// Unlike the other members, SetFile carries no DispId attribute. FileData is passed by
    /// reference, so the COM side receives a pointer to the caller's int.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern  void SetFile([In] ref int FileData);
}

/// <summary>
/// The manager class is its own IEnumIO. It exposes Next, Skip, Reset and Clone beside the
/// address-based ConnectToInstrument, which returns an IIO for a single connection.
/// </summary>
[ComImport()]
[Guid("AFF8D8E1-CE0D-11D3-98BB-00108301CB39")]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ClassInterface(ClassInterfaceType.None)]
public class TallalorIOManagerClass : IIOManager, TallalorIOManager, IEnumIO {

    [DispId(801)]
    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern  IIO ConnectToInstrument([In, MarshalAs(UnmanagedType.BStr)] string IOAddress);
    /// <summary>
    /// The enumerator comes back through an out parameter rather than as a return value, and it is
    /// typed as IEnumIO.
    /// </summary>
    [DispId(803)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void FindSpecifiedInstrumentsIEnum([In, MarshalAs(UnmanagedType.BStr)] string Expression, [Out, MarshalAs(UnmanagedType.Interface)] out IEnumIO ppIEnumIO);
    /// <summary>
    /// Next has a single IIO out slot, and pceltFetched reports how many items were actually
    /// returned for the requested celt.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern  void Next([In] int celt, [Out, MarshalAs(UnmanagedType.Interface)] out IIO rgelt, out int pceltFetched);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Skip([In] int celt);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Reset();
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Clone([Out, MarshalAs(UnmanagedType.Interface)] out IEnumIO rgelt);
}

/// <summary>
/// ComSourceInterfaces names IIOEvents, listed with double null termination, as the outgoing event
/// interface. Handlers are attached through IIOEvents_Event, which IIOEvents_EventProvider
/// implements.
/// </summary>
[ComImport()]
[Guid("AFF8D8E5-CE0D-11D3-98BB-00108301CB39")]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ClassInterface(ClassInterfaceType.None)]
[ComSourceInterfaces("DorsaVia.IIOEvents\0\0")]
public class TallalorIOServerClass : IIO, TallalorIOServer, IIOEvents_Event, IComponent, ILog {

    /// <summary>
    /// FHidden marks the method hidden, so scripting browsers do not list it. It is
    /// still callable.
    /// </summary>
    [DispId(101)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  bool CanHandleConnectionName([In, MarshalAs(UnmanagedType.BStr)] string ConnectionName);
    [DispId(102)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Clear();
    [DispId(103)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Connect([In, Optional, MarshalAs(UnmanagedType.Struct)] object ConnectionName);
    [DispId(105)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void DeviceLock();
    [DispId(106)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void DeviceUnlock();
    /// <summary>
    /// Result is a VARIANT passed in both directions, so the callee can replace it. C# callers that
    /// omit Format get "K" from the default value.
    /// </summary>
    [DispId(107)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Enter([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Result, [In, MarshalAs(UnmanagedType.BStr)] string Format = "K");
    /// <summary>
    /// Addresses is a System.Array with no MarshalAs, so it crosses as a SAFEARRAY. Count and
    /// Addresses are both filled by the callee.
    /// </summary>
    [DispId(501)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Find([In, MarshalAs(UnmanagedType.BStr)] string Expression, out int Count, out Array Addresses);
    /// <summary>
    /// OutputString is a VARIANT, so strings and other variant-compatible values are all accepted.
    /// </summary>
    [DispId(111)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Output([In, MarshalAs(UnmanagedType.Struct)] object OutputString);
    [DispId(112)]
    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern  TallalorReadObject Read();
    /// <summary>
    /// Length and Bytes are both ref and in/out, so the callee can change the requested length and
    /// replace the array.
    /// </summary>
    [DispId(114)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void ReadBytes([In, Out] ref int Length, [In, Out] ref Array Bytes);
    /// <summary>
    /// Query takes a VARIANT and returns one. Its DispId is 120, even though it appears between 114
    /// and 117.
    /// </summary>
    [DispId(120)]
    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Struct)]
public virtual extern  object Query([In, MarshalAs(UnmanagedType.Struct)] object OutputString);
    [DispId(117)]
    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern  TallalorWriteObject Write();
    /// <summary>
    /// Length is passed by value, while the Data array is passed by reference.
    /// </summary>
    [DispId(118)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void WriteBytes([In] int Length, [In] ref Array Data);

    /// <summary>
    /// These IComponent members are explicit interface implementations. They can be reached only
    /// through an IComponent reference, not through a TallalorIOServerClass variable.
    /// </summary>
    extern string DorsaVia.IComponent.ComponentManufacturer { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

    extern string DorsaVia.IComponent.ComponentDescription { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

    extern string DorsaVia.IComponent.ComponentVersion { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

    extern string DorsaVia.IComponent.ComponentProgID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

    /// <summary>
    /// InstanceName is the only string property here with a setter. The remaining strings are
    /// read-only.
    /// </summary>
    extern string DorsaVia.IComponent.InstanceName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

    extern bool DorsaVia.IComponent.LogInterface { [MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall)] set; }

    /// <summary>
    /// Logging is a LogType enum that ComAliasName ties to the type-library alias DorsaVia.LogType.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void WriteLog([MarshalAs(UnmanagedType.BStr)] string Source, [ComAliasName("DorsaVia.LogType")] LogType Logging, [MarshalAs(UnmanagedType.BStr)] string LogMessage);
}

/// <summary>
/// A COM collection class. Add takes any VARIANT, and enumeration goes through GetEnumerator.
/// </summary>
[ComImport()]
[Guid("AFF8D8E6-CE0D-11D3-98BB-00108301CB39")]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ClassInterface(ClassInterfaceType.None)]
public class TallalorIOServersClass : IIOs, TallalorIOServers, IEnumerable {

    [DispId(2)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern  void Add([In, MarshalAs(UnmanagedType.Struct)] object IIO);
    /// <summary>
    /// DispId -4 is the standard COM enumerator id, so this is what foreach and script For Each
    /// use. FRestricted marks the member restricted.
    /// </summary>
    [DispId(-4)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
public virtual extern  IEnumerator GetEnumerator();
}

/// <summary>
/// The managed object handed to Advise. The COM source calls its IIOEvents methods, and each method
/// forwards the call only when that event's delegate is set.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
public sealed class IIOEvents_SinkHelper : IIOEvents {
    
    /// <summary>
    /// The provider's add methods set one of the four delegate fields on each sink they create. The
    /// other three stay null, so that sink ignores callbacks for the other events.
    /// </summary>
    public IIOEvents_BusInterruptEventHandler m_BusInterruptDelegate;
    public IIOEvents_TraceEventHandler m_TraceDelegate;
    public IIOEvents_ErrorEventHandler m_ErrorDelegate;
    public IIOEvents_SRQEventHandler m_SRQDelegate;
    /// <summary>
    /// The cookie returned by Advise. The remove methods pass it to Unadvise to detach exactly this
    /// sink.
    /// </summary>
    public int m_dwCookie;
    
    /// <summary>
    /// The null check matters because every advised sink receives every event kind, but only a sink
    /// created by add_BusInterrupt has this delegate.
    /// </summary>
    public void BusInterrupt(string Source, int Interrupt, object Secondary) {
        if ((m_BusInterruptDelegate != null)) {
            m_BusInterruptDelegate(Source, Interrupt, Secondary);
        }
    }
    
    public void Trace(string Source, string Message) {
        if ((m_TraceDelegate != null)) {
            m_TraceDelegate(Source, Message);
        }
    }
    
    public void Error(string Source, string ErrorMessage, int ErrorCode, string Location) {
        if ((m_ErrorDelegate != null)) {
            m_ErrorDelegate(Source, ErrorMessage, ErrorCode, Location);
        }
    }
    
    public void SRQ(string Source, byte StatusByte) {
        if ((m_SRQDelegate != null)) {
            m_SRQDelegate(Source, StatusByte);
        }
    }

    /// <summary>
    /// Internal, so only this assembly creates sinks. The delegate fields stay null until an add
    /// method fills them after Advise.
    /// </summary>
    internal IIOEvents_SinkHelper() {
        m_dwCookie = 0;
        m_BusInterruptDelegate = null;
        m_TraceDelegate = null;
        m_ErrorDelegate = null;
        m_SRQDelegate = null;
    }
}

internal sealed partial class IIOEvents_EventProvider : IIOEvents_Event, IDisposable {
    
    /// <summary>
    /// Cast from the object given to the constructor. For a COM object the cast performs
    /// QueryInterface, and it throws InvalidCastException if the interface is absent.
    /// </summary>
    private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
    
    /// <summary>
    /// One list shared by all four event kinds. It is null before the first add and again after the
    /// last sink is removed.
    /// </summary>
    private System.Collections.ArrayList m_aEventSinkHelpers;
    
    /// <summary>
    /// A null value means not yet found, or already released. Each add method tests it to decide
    /// whether to call Init.
    /// </summary>
    private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Called only from the add methods, under the Monitor lock, whenever the connection point is
    /// null.
    /// </summary>
    private void Init() {
        Guid eventsGuid = typeof(IIOEvents).GUID;
        // Finds the connection point for the IIOEvents event interface. The point is kept so each
        // added handler can Advise on it without another lookup.
        m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out m_ConnectionPoint);
        // A fresh list is created each time, because the release path sets the list to null
        // together with the connection point.
        m_aEventSinkHelpers = new System.Collections.ArrayList();
    }
    
    /// <summary>
    /// Holds the lock on this object while it lazily initializes, advises a new sink, records the
    /// cookie and the delegate, and appends the sink. Adding the same handler twice gives two
    /// sinks, so the handler fires twice.
    /// </summary>
    public void add_BusInterrupt(IIOEvents_BusInterruptEventHandler handler) {
        System.Threading.Monitor.Enter(this);
        try {
            if ((m_ConnectionPoint == null)) {
                Init();
            }
            IIOEvents_SinkHelper sinkHelper = new IIOEvents_SinkHelper();
            int cookie = 0;
            // Advise runs before the delegate is assigned. A callback arriving in between finds a
            // null delegate and is dropped. If Advise throws, the sink is never added to the list.
            m_ConnectionPoint.Advise(sinkHelper, out cookie);
            sinkHelper.m_dwCookie = cookie;
            sinkHelper.m_BusInterruptDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }
        finally {
            // In finally, so the lock is released even when Init or Advise throws.
            System.Threading.Monitor.Exit(this);
        }
    }
    
    /// <summary>
    /// Removes only the first sink whose BusInterrupt delegate equals the handler. A handler added
    /// twice has to be removed twice.
    /// </summary>
    public void remove_BusInterrupt(IIOEvents_BusInterruptEventHandler handler) {
        System.Threading.Monitor.Enter(this);
        try {
            // Count is read once, as 0 while no handler is registered and the list is null. The loop
            // returns right after its only RemoveAt, so the index never passes the shrunken list.
            int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
            int index = 0;
            if ((count > 0)) {
                do  {
                    IIOEvents_SinkHelper sinkHelper = ((IIOEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    if (((sinkHelper.m_BusInterruptDelegate != null) 
                                && sinkHelper.m_BusInterruptDelegate.Equals(handler))) {
                        // The sink leaves the list before Unadvise is called. Its cookie is still
                        // held in the local sinkHelper.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // count was read before RemoveAt and covers sinks of every event kind. For
                        // example, with one Trace sink and one SRQ sink (count 2), removing Trace
                        // keeps the connection point; removing SRQ next (count 1) releases it.
                        if ((count <= 1)) {
                            // Drops the runtime wrapper's reference to the connection point. The
                            // next add then calls Init and finds it again.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        return;
                    }
                    index = (index + 1);
                }
                while ((index < count));
            }
            // If no sink matches, or the list is empty or null, nothing changes. Removing an unknown
            // handler does nothing.
            return;
        }
        finally {
            System.Threading.Monitor.Exit(this);
        }
    }
    
    /// <summary>
    /// Same steps as add_BusInterrupt, but it fills m_TraceDelegate, so only Trace callbacks reach
    /// this handler.
    /// </summary>
    public void add_Trace(IIOEvents_TraceEventHandler handler) {
        System.Threading.Monitor.Enter(this);
        try {
            if ((m_ConnectionPoint == null)) {
                Init();
            }
            IIOEvents_SinkHelper sinkHelper = new IIOEvents_SinkHelper();
            int cookie = 0;
            m_ConnectionPoint.Advise(sinkHelper, out cookie);
            sinkHelper.m_dwCookie = cookie;
            sinkHelper.m_TraceDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }
        finally {
            System.Threading.Monitor.Exit(this);
        }
    }
    
    /// <summary>
    /// Same matching and release rules as remove_BusInterrupt, applied to the Trace delegate.
    /// </summary>
    public void remove_Trace(IIOEvents_TraceEventHandler handler) {
        System.Threading.Monitor.Enter(this);
        try {
            int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
            int index = 0;
            if ((count > 0)) {
                do  {
                    IIOEvents_SinkHelper sinkHelper = ((IIOEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    if (((sinkHelper.m_TraceDelegate != null) 
                                && sinkHelper.m_TraceDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if ((count <= 1)) {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        return;
                    }
                    index = (index + 1);
                }
                while ((index < count));
            }
            return;
        }
        finally {
            System.Threading.Monitor.Exit(this);
        }
    }
    
    /// <summary>
    /// Same steps as add_BusInterrupt, but it fills m_ErrorDelegate.
    /// </summary>
    public void add_Error(IIOEvents_ErrorEventHandler handler) {
        System.Threading.Monitor.Enter(this);
        try {
            if ((m_ConnectionPoint == null)) {
                Init();
            }
            IIOEvents_SinkHelper sinkHelper = new IIOEvents_SinkHelper();
            int cookie = 0;
            m_ConnectionPoint.Advise(sinkHelper, out cookie);
            sinkHelper.m_dwCookie = cookie;
            sinkHelper.m_ErrorDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }
        finally {
            System.Threading.Monitor.Exit(this);
        }
    }
    
    /// <summary>
    /// Same matching and release rules as remove_BusInterrupt, applied to the Error delegate.
    /// </summary>
    public void remove_Error(IIOEvents_ErrorEventHandler handler) {
        System.Threading.Monitor.Enter(this);
        try {
            int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
            int index = 0;
            if ((count > 0)) {
                do  {
                    IIOEvents_SinkHelper sinkHelper = ((IIOEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    if (((sinkHelper.m_ErrorDelegate != null) 
                                && sinkHelper.m_ErrorDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if ((count <= 1)) {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        return;
                    }
                    index = (index + 1);
                }
                while ((index < count));
            }
            return;
        }
        finally {
            System.Threading.Monitor.Exit(this);
        }
    }
    
    /// <summary>
    /// Same steps as add_BusInterrupt, but it fills m_SRQDelegate, which receives the source and
    /// the status byte.
    /// </summary>
    public void add_SRQ(IIOEvents_SRQEventHandler handler) {
        System.Threading.Monitor.Enter(this);
        try {
            if ((m_ConnectionPoint == null)) {
                Init();
            }
            IIOEvents_SinkHelper sinkHelper = new IIOEvents_SinkHelper();
            int cookie = 0;
            m_ConnectionPoint.Advise(sinkHelper, out cookie);
            sinkHelper.m_dwCookie = cookie;
            sinkHelper.m_SRQDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }
        finally {
            System.Threading.Monitor.Exit(this);
        }
    }
    
    /// <summary>
    /// Same matching and release rules as remove_BusInterrupt, applied to the SRQ delegate.
    /// </summary>
    public void remove_SRQ(IIOEvents_SRQEventHandler handler) {
        System.Threading.Monitor.Enter(this);
        try {
            int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
            int index = 0;
            if ((count > 0)) {
                do  {
                    IIOEvents_SinkHelper sinkHelper = ((IIOEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    if (((sinkHelper.m_SRQDelegate != null) 
                                && sinkHelper.m_SRQDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if ((count <= 1)) {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        return;
                    }
                    index = (index + 1);
                }
                while ((index < count));
            }
            return;
        }
        finally {
            System.Threading.Monitor.Exit(this);
        }
    }

    /// <summary>
    /// Only stores the container. No connection point is looked up until the first handler is
    /// added.
    /// </summary>
    public IIOEvents_EventProvider(object container) {
        m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(container));
    }
    
    /// <summary>
    /// Runs Finalize directly, then calls SuppressFinalize so the garbage collector does not run it
    /// a second time.
    /// </summary>
    public void Dispose() {
        Finalize();
        System.GC.SuppressFinalize(this);
    }
}
}
