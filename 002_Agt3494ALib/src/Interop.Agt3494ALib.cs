/*
 * Declares the managed view of two COM components and the plumbing for one component's events.
 * Calls on Agt3494AClass and CAgtLocaleUSClass go to extern members that the runtime forwards to
 * the COM object, using the DispIds and marshaling attributes declared here to pass strings as
 * BSTRs and values as VARIANTs. Events flow the other way. On the first subscription,
 * __Agt3494A_EventProvider finds the component's connection point for __Agt3494A and advises one
 * __Agt3494A_SinkHelper per handler, and each helper forwards OnSRQ or OnDisconnect to its stored
 * delegate. Unsubscribing the last handler unadvises it and releases the connection point, so the
 * next subscription looks it up again.
 */
namespace Agt3494ALib {
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System;
using System.Security.Permissions;
using System.Runtime.Versioning;
using DorsaVia;
using AGTLOCALELib;
    

    /// <summary>
    /// Element type for block transfers, passed to WriteIEEEBlock and ReadIEEEBlock; the GUID ties
    /// the enum to its type-library definition.
    /// </summary>
    [Guid("64068D23-072F-11D4-98C2-00108301CB39")]
    public enum IOControl_BlockType {
        
        /// <summary>
        /// Values start at 1, so default(IOControl_BlockType), which is 0, matches no declared
        /// member.
        /// </summary>
        IOControl_Byte = 1,
        
        IOControl_Short = 2,
        
        IOControl_Long = 3,

        IOControl_Float = 4,
        
        IOControl_Double = 5,
    }

    /// <summary>
    /// Byte order of the data in block transfers; as with the block type, 0 is not a declared
    /// value.
    /// </summary>
    [Guid("64068D22-072F-11D4-98C2-00108301CB39")]
    public enum IOControl_ByteOrder {
        
        IOControl_BigEndian = 1,
        
        IOControl_LittleEndian = 2,

    }
    
    /// <summary>
    /// _Agt3494A Interface
    /// </summary>
    [Guid("64068D21-072F-11D4-98C2-00108301CB39")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    public interface _Agt3494A {
        
        /// <summary>
        /// The DispId identifies each member for late-bound IDispatch calls and must match the
        /// component's type library. Format is optional and defaults to "K"; both it and result are
        /// passed by reference, so the component can write back into them.
        /// </summary>
        [DispId(1610809351)]
        void Enter(
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object result, 
            [In, Out, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("K")] ref string Format);
        
        [DispId(1610809352)]
        void Output([In, MarshalAs(UnmanagedType.BStr)] string OutputString);
        
        [DispId(1610809353)]
        void Disconnect();
        
        [DispId(1610809354)]
        void ShowConnectDialog();
        
        /// <summary>
        /// ioobj is optional and passed by reference, so after the call the variable can hold a
        /// different DorsaVia.IIO object than the one passed in.
        /// </summary>
        [DispId(1610809355)]
        void ShowInstrumentCommDialog(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref DorsaVia.IIO ioobj);
        
        /// <summary>
        /// The VARIANT result marshals to object, so the caller must cast it to whatever type the
        /// component returns.
        /// </summary>
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ReadBytes([In] int NumberBytes);
        
        /// <summary>
        /// Bytes is passed by reference, so the array variable can be replaced by the callee.
        /// </summary>
        [DispId(1610809357)]
        void WriteBytes([In, Out] ref Array Bytes);
        
        [DispId(1610809361)]
        void Connect([In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string Address);
        
        /// <summary>
        /// -552 is the standard DISPID_ABOUTBOX dispatch id, which containers use to find an About
        /// box.
        /// </summary>
        [DispId(-552)]
        void About();
        
        /// <summary>
        /// The result comes back as a bare IDispatch object, so it can only be used through late
        /// binding or a cast to a known interface.
        /// </summary>
        [DispId(1610809363)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object FindInstrumentAddresses([In, MarshalAs(UnmanagedType.BStr)] string Expression);
        
        /// <summary>
        /// OutDataSize is passed by reference, unlike OutByteOrder, so its value can change during
        /// the call and should be read back afterwards.
        /// </summary>
        [DispId(1610809365)]
        void WriteIEEEBlock(
            [In, MarshalAs(UnmanagedType.BStr)] string command, 
            [In, MarshalAs(UnmanagedType.Struct)] object OutArray, 
            [In] IOControl_ByteOrder OutByteOrder, 
            [In, Out] ref IOControl_BlockType OutDataSize);
        
        /// <summary>
        /// ResultArray is in/out, so the array the caller gets is whatever the variable holds after
        /// the call returns.
        /// </summary>
        [DispId(1610809366)]
        void ReadIEEEBlock(
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArray, 
            [In] IOControl_ByteOrder InstrumentByteOrder, 
            [In] IOControl_BlockType InstrumentDataSize);
    }
    
    /// <summary>
    /// __Agt3494A Interface
    /// </summary>
    [ComImport()]
    [Guid("64068D24-072F-11D4-98C2-00108301CB39")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __Agt3494A {
        
        /// <summary>
        /// InterfaceIsIDispatch makes this a dispatch-only source interface, so the component
        /// raises these events through IDispatch by DispId.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnSRQ([In] short StatusRegister);
        
        /// <summary>
        /// The component raises events by these DispIds, so 1 and 2 must match its source interface
        /// for the right method to be invoked.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnDisconnect([In, MarshalAs(UnmanagedType.BStr)] string Address);
    }
    
    /// <summary>
    /// Delegate declaration
    /// </summary>
    [ComVisible(false)]
    public delegate void __Agt3494A_OnDisconnectEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Address);
    
    /// <summary>
    /// Delegate declaration
    /// </summary>
    [ComVisible(false)]
    public delegate void __Agt3494A_OnSRQEventHandler([In] short StatusRegister);
    
    /// <summary>
    /// __Agt3494A_SinkHelper Class
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __Agt3494A_SinkHelper : __Agt3494A {
        
        /// <summary>
        /// Fields
        /// </summary>
        public __Agt3494A_OnDisconnectEventHandler m_OnDisconnectDelegate;
        
        /// <summary>
        /// Each helper made by the event provider gets only one of the two delegates set, so it
        /// answers to a single event.
        /// </summary>
        public __Agt3494A_OnSRQEventHandler m_OnSRQDelegate;
        
        /// <summary>
        /// Cookie returned by Advise; remove_ passes it to Unadvise to detach exactly this helper.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// __Agt3494A_SinkHelper Constructor
        /// </summary>
        internal __Agt3494A_SinkHelper() {
            // A fresh helper has no handler, so events reaching it before add_ stores one do
            // nothing.
            m_dwCookie = 0;
            m_OnDisconnectDelegate = null;
            m_OnSRQDelegate = null;
        }
        
        /// <summary>
        /// Implementation of __Agt3494A.OnDisconnect
        /// </summary>
        public void OnDisconnect(string address) {
            // Events for which this helper holds no delegate, such as OnDisconnect on a helper
            // made by add_OnSRQ, are dropped here.
            if ((m_OnDisconnectDelegate != null)) {
                m_OnDisconnectDelegate(address);
                return;
            }
        }
        
        /// <summary>
        /// Implementation of __Agt3494A.OnSRQ
        /// </summary>
        public void OnSRQ(short statusRegister) {
            // Same null check as OnDisconnect: an SRQ reaching a helper without an SRQ delegate is
            // ignored.
            if ((m_OnSRQDelegate != null)) {
                m_OnSRQDelegate(statusRegister);
                return;
            }
        }
    }
    
    /// <summary>
    /// __Agt3494A_EventProvider Class
    /// </summary>
    internal sealed partial class __Agt3494A_EventProvider : __Agt3494A_Event, IDisposable {
        
        /// <summary>
        /// Fields
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Every live sink helper in subscription order; remove_ scans it for the first helper
        /// whose delegate equals the handler.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null until the first add_ and again after the last handler is removed; add_ uses that
        /// null to decide whether to call Init.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// __Agt3494A_EventProvider Constructor
        /// </summary>
        public __Agt3494A_EventProvider(object connectionPointContainer) {
            // The cast throws InvalidCastException at construction if the object is not a
            // connection point container; the connection point itself is looked up later, in Init.
            m_ConnectionPointContainer = ((UCOMIConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Init method
        /// </summary>
        private void Init() {
            // The GUID comes from the Guid attribute on __Agt3494A, so the container is asked for
            // that event interface's connection point.
            Guid eventsInterfaceId = typeof(__Agt3494A).GUID;
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsInterfaceId, out m_ConnectionPoint);
            // The sink list is created together with the connection point, so it is null whenever
            // m_ConnectionPoint is null, and the remove_ methods then count no sinks.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Implementation of __Agt3494A_Event.OnDisconnect
        /// </summary>
        public void add_OnDisconnect(__Agt3494A_OnDisconnectEventHandler handler) {
            // Locking on this serializes every add_ and remove_ on one provider, so the null check
            // and Init cannot run twice at once.
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Each subscription gets its own helper and cookie, so adding the same handler
                // twice advises twice and needs two removes.
                __Agt3494A_SinkHelper sinkHelper = new __Agt3494A_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                // Advise has already run at this point, so an event delivered before the next line
                // stores the delegate reaches a helper with no handler.
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnDisconnectDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Implementation of __Agt3494A_Event.OnDisconnect
        /// </summary>
        public void remove_OnDisconnect(__Agt3494A_OnDisconnectEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // A null list means no subscriptions since the last release, giving count 0 and
                // skipping the loop; a handler that matches no helper also leaves everything
                // unchanged.
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                int index = 0;
                if ((index < count)) {
                    for (
                        ; (index < count); 
                        index = (index + 1)) {
                        __Agt3494A_SinkHelper sinkHelper = ((__Agt3494A_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Only OnDisconnect helpers can match, and the first one equal to handler
                        // is removed; delegate equality compares both target and method.
                        if (((sinkHelper.m_OnDisconnectDelegate != null) 
                                    && sinkHelper.m_OnDisconnectDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count was taken before RemoveAt, so count > 1 means helpers remain
                            // and the connection point stays. With 2 helpers, removing one leaves
                            // 1 and breaks here; with 1 helper, removal falls through to the
                            // release.
                            if ((count > 1)) {
                                break;
                            }
                            // The last helper is gone, so the connection point is released and
                            // both fields go back to null; the next add_ then calls Init again.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Implementation of __Agt3494A_Event.OnSRQ
        /// </summary>
        public void add_OnSRQ(__Agt3494A_OnSRQEventHandler handler) {
            // Same steps as add_OnDisconnect, but the helper stores an OnSRQ delegate; both events
            // share one connection point and one helper list.
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                __Agt3494A_SinkHelper sinkHelper = new __Agt3494A_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnSRQDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Implementation of __Agt3494A_Event.OnSRQ
        /// </summary>
        public void remove_OnSRQ(__Agt3494A_OnSRQEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                int index = 0;
                if ((index < count)) {
                    for (
                        ; (index < count); 
                        index = (index + 1)) {
                        __Agt3494A_SinkHelper sinkHelper = ((__Agt3494A_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Only helpers holding an OnSRQ delegate can match here, so OnDisconnect
                        // subscriptions are never removed by this method.
                        if (((sinkHelper.m_OnSRQDelegate != null) 
                                    && sinkHelper.m_OnSRQDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count includes every helper, not just OnSRQ ones, so an outstanding
                            // OnDisconnect subscription keeps the connection point alive.
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Runs the finalization logic directly, then SuppressFinalize stops the garbage collector
        /// from running the finalizer a second time.
        /// </summary>
        public void Dispose() {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Coclass for a locale resource object. With ClassInterfaceType.None no class interface is
    /// generated, so callers reach it through the interfaces it lists.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("1C98F169-068A-11D4-98C2-00108301CB39")]
    public class CAgtLocaleUSClass : _CAgtLocaleUS, 
        CAgtLocaleUS, 
        AGTLOCALELib.IAgtResource {

        #region '_CAgtLocaleUS Members'
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime gives these extern methods no managed body; the
        /// runtime routes each call to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FontName();
        
        [
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern int FontSize();
        
        [
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern int CodePage();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string LoadResString(
            [In] int IDString);
        
        /// <summary>
        /// Returns the picture as stdole.IPictureDisp; ComAliasName records the type-library name
        /// of that return type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        public virtual extern stdole.IPictureDisp LoadResPicture(
            [In] int IDGrapic, 
            [In] int Format);
        
        /// <summary>
        /// The VARIANT result arrives as object, so its runtime type depends on what the component
        /// returns for the given IDData and Format.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object LoadResData(
            [In] int IDData, 
            [In] int Format);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Mask(
            [In] int IDMask);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Language();
        
        [
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern int CountryCode();
        
        [
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern short PrimaryLanguageID();
        
        [
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern short SecondaryLanguageID();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Version();
        
        /// <summary>
        /// SpecialName marks get_HelpfileName as a property accessor rather than a plain method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_HelpfileName();
        #endregion
    }

    /// <summary>
    /// ComSourceInterfaces takes a null-separated list ending in a double null, and here it names
    /// only __Agt3494A as the outgoing event interface. FControl marks the coclass as a control in
    /// its type library.
    /// </summary>
    [
        ComImport(), 
        TypeLibType(TypeLibTypeFlags.FControl), 
        ClassInterface(ClassInterfaceType.None), 
        ComSourceInterfaces("Agt3494ALib.__Agt3494A\0\0"), 
        Guid("1C98F162-068A-11D4-98C2-00108301CB39")
    ]
    public class Agt3494AClass : _Agt3494A, 
        Agt3494A, 
        __Agt3494A_Event {

        #region '_Agt3494A Members'
        /// <summary>
        /// These DispIds repeat those on _Agt3494A, so late-bound and direct calls reach the same
        /// members; Format still defaults to "K" here.
        /// </summary>
        [
            DispId(1610809351), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void Enter(
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object result, 
            [In, Out, Optional, DefaultParameterValue("K"), MarshalAs(UnmanagedType.BStr)] ref string Format);
        
        [
            DispId(1610809352), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void Output(
            [In, MarshalAs(UnmanagedType.BStr)] string OutputString);
        
        [
            DispId(1610809353), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void Disconnect();
        
        [
            DispId(1610809354), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void ShowConnectDialog();
        
        [
            DispId(1610809355), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void ShowInstrumentCommDialog(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref DorsaVia.IIO ioobj);
        
        [
            DispId(1610809356), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ReadBytes(
            [In] int NumberBytes);
        
        [
            DispId(1610809357), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void WriteBytes(
            [In, Out] ref Array Bytes);
        
        [
            DispId(1610809361), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void Connect(
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string Address);
        
        /// <summary>
        /// -552 again maps About to the standard about-box dispatch id.
        /// </summary>
        [
            DispId(-552), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void About();
        
        [
            DispId(1610809363), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object FindInstrumentAddresses(
            [In, MarshalAs(UnmanagedType.BStr)] string Expression);
        
        /// <summary>
        /// The signature mirrors _Agt3494A exactly, including OutDataSize by reference, so calls
        /// through the class and through the interface marshal the same way.
        /// </summary>
        [
            DispId(1610809365), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void WriteIEEEBlock(
            [In, MarshalAs(UnmanagedType.BStr)] string command, 
            [In, MarshalAs(UnmanagedType.Struct)] object OutArray, 
            [In] IOControl_ByteOrder OutByteOrder, 
            [In, Out] ref IOControl_BlockType OutDataSize);
        
        [
            DispId(1610809366), 
            MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)
        ]
        public virtual extern void ReadIEEEBlock(
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArray, 
            [In] IOControl_ByteOrder InstrumentByteOrder, 
            [In] IOControl_BlockType InstrumentDataSize);
        #endregion
    }
}
