/*
 * Connects .NET delegates to the outgoing events of a COM object, and declares the COM class whose
 * methods raise those events. The provider wraps an object that implements
 * IConnectionPointContainer. On the first handler added, it looks up one connection point, and
 * every later add or remove goes through that same connection point and one shared list of sink
 * helpers. Each add creates a new sink that holds exactly one delegate and registers it with
 * Advise. Each remove finds the matching sink, calls Unadvise, and releases the connection point
 * once the last sink is gone, so the next add looks it up again.
 */
namespace ElbeNix {
    
    
    /// <summary>
    ///Helper class to provide an implementation of the .NET event model for COM event interfaces. Supports .NET delegates as event handlers.
    ///</summary>
    internal sealed partial class __Garrenia_EventProvider : __Garrenia_Event, System.IDisposable {
        
        /// <summary>
        /// The COM object passed to the constructor, cast to IConnectionPointContainer; Init
        /// queries it each time the connection point has to be looked up again.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One entry per registered handler, across all seven events. It is null before the first
        /// add and again after the last remove, and remove methods treat null as having no
        /// subscriptions.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// The shared connection point for every event here. Add methods use null to mean that Init
        /// must run before Advise can be called.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point and starts an empty sink list. Callers run it only while
        /// holding the lock and only when m_ConnectionPoint is null, so an existing list is never
        /// replaced while it still holds registered sinks.
        /// </summary>
        private void Init() {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // The interface ID passed to FindConnectionPoint, built from a 16-byte array in the
            // Guid byte-array constructor's layout.
            global::System.Guid tmp = new global::System.Guid(new byte[] {
                        168,
                        105,
                        245,
                        137,
                        121,
                        63,
                        102,
                        74,
                        141,
                        198,
                        246,
                        47,
                        77,
                        207,
                        195,
                        223});
            // The interface ID is passed by reference as the ComTypes signature requires, and the
            // found connection point comes back through the out parameter.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out pConnectionPoint);
            this.m_ConnectionPoint = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pConnectionPoint));
            // The list starts empty each time, because the previous list was set to null when the
            // last sink was removed.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        ///Adds a new event handler to the event.
        ///</summary>
        public void add_OrderReceived(__Garrenia_OrderReceivedEventHandler handler) {
            // Locks on this instance, so every add and remove for all seven events runs one at a
            // time against the shared fields.
            System.Threading.Monitor.Enter(this);
            try {
                // Lazy setup. The first add ever, or the first add after the last handler was
                // removed, finds the connection point and creates the list.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Every handler gets its own sink object, even when the same delegate is added
                // twice, so each one has its own cookie.
                __Garrenia_SinkHelper eventSink = new __Garrenia_SinkHelper();
                int cookie = 0;
                // Advise registers the sink with the COM object and returns a cookie. The cookie
                // is stored on the sink because Unadvise needs it to disconnect exactly this sink.
                this.m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_OrderReceivedDelegate = handler;
                // The sink goes into the list only after Advise has returned, so a failed Advise
                // leaves no entry behind.
                this.m_aEventSinkHelpers.Add(eventSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes an existing event handler to the event.
        ///</summary>
        public void remove_OrderReceived(__Garrenia_OrderReceivedEventHandler handler) {
            // Takes the same lock as every add method, so the list and the connection point cannot
            // change during the search.
            System.Threading.Monitor.Enter(this);
            try {
                // A null list means nothing is registered, so the call does nothing. The same
                // holds when no sink matches the handler.
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count is read before any removal. Comparing it with 1 afterwards
                    // therefore tests whether the sink being removed was the only one.
                    int numHelpers = this.m_aEventSinkHelpers.Count;
                    for (int helperIndex = 0; (helperIndex < numHelpers); helperIndex = (helperIndex + 1)) {
                        __Garrenia_SinkHelper eventSink = ((__Garrenia_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                        // Sinks created for other events have a null field here and are skipped.
                        // Delegate Equals matches the same target and method, so an equal delegate
                        // instance also removes the sink.
                        if (((eventSink.m_OrderReceivedDelegate != null) 
                                    && ((eventSink.m_OrderReceivedDelegate.Equals(handler) == true) || (eventSink.m_OrderReceivedDelegate.Equals(handler) == true)))) {
                            // Removing during the loop is harmless because the loop breaks
                            // straight after this match, so no index is visited after the shift.
                            this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                            this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            // Example: with three sinks registered, numHelpers is 3 and the
                            // connection point is kept. With one sink, numHelpers is 1, so the
                            // connection point is released and both fields are set to null, which
                            // makes the next add call Init again.
                            if ((numHelpers == 1)) {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Only the first matching sink is removed. A handler added twice needs
                            // two remove calls.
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
        ///Adds a new event handler to the event.
        ///</summary>
        public void add_OrderInventoryReceived(__Garrenia_OrderInventoryReceivedEventHandler handler) {
            // Same locking and lazy setup as add_OrderReceived; this sink fills only the
            // OrderInventoryReceived delegate field.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __Garrenia_SinkHelper eventSink = new __Garrenia_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                // Only this field is set on the new sink, which is how
                // remove_OrderInventoryReceived tells its sinks apart from those of other events.
                eventSink.m_OrderInventoryReceivedDelegate = handler;
                this.m_aEventSinkHelpers.Add(eventSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes an existing event handler to the event.
        ///</summary>
        public void remove_OrderInventoryReceived(__Garrenia_OrderInventoryReceivedEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // The list and connection point are shared with the other six events, so removing
                // the last sink of any event releases the connection point for all of them.
                if ((this.m_aEventSinkHelpers != null)) {
                    int numHelpers = this.m_aEventSinkHelpers.Count;
                    for (int helperIndex = 0; (helperIndex < numHelpers); helperIndex = (helperIndex + 1)) {
                        __Garrenia_SinkHelper eventSink = ((__Garrenia_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                        if (((eventSink.m_OrderInventoryReceivedDelegate != null) 
                                    && ((eventSink.m_OrderInventoryReceivedDelegate.Equals(handler) == true) || (eventSink.m_OrderInventoryReceivedDelegate.Equals(handler) == true)))) {
                            this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                            this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            // Example: one OrderInventoryReceived sink and one ComOK sink give
                            // numHelpers 2, so removing this handler keeps the connection point
                            // for the ComOK sink.
                            if ((numHelpers == 1)) {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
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
        ///Adds a new event handler to the event.
        ///</summary>
        public void add_InventoryReceived(__Garrenia_InventoryReceivedEventHandler handler) {
            // Same pattern as the other add methods; the sink fills only its InventoryReceived
            // delegate.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __Garrenia_SinkHelper eventSink = new __Garrenia_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_InventoryReceivedDelegate = handler;
                this.m_aEventSinkHelpers.Add(eventSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes an existing event handler to the event.
        ///</summary>
        public void remove_InventoryReceived(__Garrenia_InventoryReceivedEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int numHelpers = this.m_aEventSinkHelpers.Count;
                    for (int helperIndex = 0; (helperIndex < numHelpers); helperIndex = (helperIndex + 1)) {
                        __Garrenia_SinkHelper eventSink = ((__Garrenia_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                        // The null check skips sinks from other events before Equals is called, so
                        // it never runs on a null field.
                        if (((eventSink.m_InventoryReceivedDelegate != null) 
                                    && ((eventSink.m_InventoryReceivedDelegate.Equals(handler) == true) || (eventSink.m_InventoryReceivedDelegate.Equals(handler) == true)))) {
                            this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                            this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            if ((numHelpers == 1)) {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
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
        ///Adds a new event handler to the event.
        ///</summary>
        public void add_TicketReceived(__Garrenia_TicketReceivedEventHandler handler) {
            // Same pattern; the sink fills only its TicketReceived delegate.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __Garrenia_SinkHelper eventSink = new __Garrenia_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_TicketReceivedDelegate = handler;
                this.m_aEventSinkHelpers.Add(eventSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes an existing event handler to the event.
        ///</summary>
        public void remove_TicketReceived(__Garrenia_TicketReceivedEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int numHelpers = this.m_aEventSinkHelpers.Count;
                    for (int helperIndex = 0; (helperIndex < numHelpers); helperIndex = (helperIndex + 1)) {
                        __Garrenia_SinkHelper eventSink = ((__Garrenia_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                        // Matches only sinks whose TicketReceived delegate is set and equal to the
                        // given handler.
                        if (((eventSink.m_TicketReceivedDelegate != null) 
                                    && ((eventSink.m_TicketReceivedDelegate.Equals(handler) == true) || (eventSink.m_TicketReceivedDelegate.Equals(handler) == true)))) {
                            this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                            this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            if ((numHelpers == 1)) {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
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
        ///Adds a new event handler to the event.
        ///</summary>
        public void add_ItemReceived(__Garrenia_ItemReceivedEventHandler handler) {
            // Same pattern; the sink fills only its ItemReceived delegate.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __Garrenia_SinkHelper eventSink = new __Garrenia_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_ItemReceivedDelegate = handler;
                this.m_aEventSinkHelpers.Add(eventSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes an existing event handler to the event.
        ///</summary>
        public void remove_ItemReceived(__Garrenia_ItemReceivedEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int numHelpers = this.m_aEventSinkHelpers.Count;
                    for (int helperIndex = 0; (helperIndex < numHelpers); helperIndex = (helperIndex + 1)) {
                        __Garrenia_SinkHelper eventSink = ((__Garrenia_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                        if (((eventSink.m_ItemReceivedDelegate != null) 
                                    && ((eventSink.m_ItemReceivedDelegate.Equals(handler) == true) || (eventSink.m_ItemReceivedDelegate.Equals(handler) == true)))) {
                            this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                            this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            // The release happens after Unadvise, so the last sink is disconnected
                            // before the connection point is let go.
                            if ((numHelpers == 1)) {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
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
        ///Adds a new event handler to the event.
        ///</summary>
        public void add_ComError(__Garrenia_ComErrorEventHandler handler) {
            // Same pattern; the sink fills only its ComError delegate.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __Garrenia_SinkHelper eventSink = new __Garrenia_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_ComErrorDelegate = handler;
                this.m_aEventSinkHelpers.Add(eventSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes an existing event handler to the event.
        ///</summary>
        public void remove_ComError(__Garrenia_ComErrorEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int numHelpers = this.m_aEventSinkHelpers.Count;
                    for (int helperIndex = 0; (helperIndex < numHelpers); helperIndex = (helperIndex + 1)) {
                        __Garrenia_SinkHelper eventSink = ((__Garrenia_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                        if (((eventSink.m_ComErrorDelegate != null) 
                                    && ((eventSink.m_ComErrorDelegate.Equals(handler) == true) || (eventSink.m_ComErrorDelegate.Equals(handler) == true)))) {
                            this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                            this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            // Uses the count read before removal; see the worked example in
                            // remove_OrderReceived.
                            if ((numHelpers == 1)) {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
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
        ///Adds a new event handler to the event.
        ///</summary>
        public void add_ComOK(__Garrenia_ComOKEventHandler handler) {
            // Same pattern; the sink fills only its ComOK delegate.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __Garrenia_SinkHelper eventSink = new __Garrenia_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_ComOKDelegate = handler;
                this.m_aEventSinkHelpers.Add(eventSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes an existing event handler to the event.
        ///</summary>
        public void remove_ComOK(__Garrenia_ComOKEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int numHelpers = this.m_aEventSinkHelpers.Count;
                    for (int helperIndex = 0; (helperIndex < numHelpers); helperIndex = (helperIndex + 1)) {
                        __Garrenia_SinkHelper eventSink = ((__Garrenia_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                        if (((eventSink.m_ComOKDelegate != null) 
                                    && ((eventSink.m_ComOKDelegate.Equals(handler) == true) || (eventSink.m_ComOKDelegate.Equals(handler) == true)))) {
                            this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                            this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            // When this was the only sink, the fields are set to null so that
                            // later removes return at once and a later add runs Init again.
                            if ((numHelpers == 1)) {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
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
        /// Saves only the container. No connection point is looked up until the first handler is
        /// added.
        /// </summary>
        public __Garrenia_EventProvider(object connectionPointContainer) {
            // The cast throws InvalidCastException when the object does not implement
            // IConnectionPointContainer.
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        public void Dispose() {
            // Looks up the non-public instance Finalize method declared on object and invokes it
            // on this instance through reflection.
            typeof(object).GetMethod("Finalize", global::System.Reflection.BindingFlags.Instance | global::System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Tells the garbage collector not to call the finalizer again for this instance.
            System.GC.SuppressFinalize(this);
        }
    }
}
namespace ElbeNix {
    
    
    /// <summary>
    /// ComImport with InternalCall extern methods means the runtime routes each call to the
    /// underlying COM object. ComSourceInterfaces names the source interface whose events the class
    /// exposes, and ClassInterfaceType.None means no extra class interface is generated.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("ElbeNix.__CEventoBas\0\0")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.GuidAttribute("5465002C-6C37-47E2-BF38-086D86294527")]
    public class CEventoBasClass : _CEventoBas, CEventoBas, __CEventoBas_Event {

        /// <summary>
        /// The DispIds increase by one per method in declaration order, from this one to
        /// Raise_ComOK.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Raise_OrderReceived([global::System.Runtime.InteropServices.InAttribute()] int plu_code, [global::System.Runtime.InteropServices.InAttribute()] int plu_order, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string plu_name);
        
        /// <summary>
        /// Takes three integers and no string; its parameter list differs from Raise_OrderReceived
        /// only in the third argument.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Raise_OrderInventoryReceived([global::System.Runtime.InteropServices.InAttribute()] int plu_code, [global::System.Runtime.InteropServices.InAttribute()] int plu_order, [global::System.Runtime.InteropServices.InAttribute()] int plu_inventory);
        
        /// <summary>
        /// Has the same parameter types as Raise_OrderReceived: two integers and a string
        /// marshalled as a BSTR.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Raise_InventoryReceived([global::System.Runtime.InteropServices.InAttribute()] int plu_code, [global::System.Runtime.InteropServices.InAttribute()] int plu_order, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string plu_name);
        
        /// <summary>
        /// Cancel is marked In and Out and passed by reference, so the value the caller supplies
        /// goes to the COM object and can come back changed.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Raise_TicketReceived([global::System.Runtime.InteropServices.InAttribute()] int NTicket, [global::System.Runtime.InteropServices.InAttribute()] int nSection, [global::System.Runtime.InteropServices.InAttribute()] int NScale, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OutAttribute()] ref int Cancel);
        
        /// <summary>
        /// Passes two plain integers with no marshalling attributes beyond In.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Raise_ItemReceived([global::System.Runtime.InteropServices.InAttribute()] int TotalID, [global::System.Runtime.InteropServices.InAttribute()] int lData);
        
        /// <summary>
        /// Passes a single integer error code.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Raise_ComError([global::System.Runtime.InteropServices.InAttribute()] int Error_Code);
        
        /// <summary>
        /// Takes no arguments and has the last DispId in the sequence.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Raise_ComOK();
    }
}
