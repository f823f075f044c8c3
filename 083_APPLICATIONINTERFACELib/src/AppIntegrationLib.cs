/*
 * Lets managed code call a COM component and receive its events through COM connection points. The
 * provider wraps the component's connection-point container. Each add_ method finds the connection
 * point on first use, then creates a new sink helper, registers it with Advise and keeps it, with
 * its cookie, in a shared list. Each remove_ method finds a helper by delegate equality, calls
 * Unadvise, and releases the connection point once the last helper is gone. Every add and remove
 * locks on the provider instance, and the two COM-imported classes declare extern methods that the
 * runtime forwards to the COM object.
 */
namespace APPLICATIONINTERFACELib {
    
    
    /// <summary>
    /// A hidden sink object: the provider passes one to Advise for each subscribed handler, and the
    /// COM source then calls its methods directly. Each helper the provider creates has only one
    /// delegate field set, so every other callback on that helper does nothing.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _DAppIntegrationEvents_SinkHelper : _DAppIntegrationEvents {
        
        /// <summary>
        /// Written by add_NewPageEvent right after Advise returns; remove_NewPageEvent finds the
        /// helper again by comparing this field with Equals.
        /// </summary>
        public _DAppIntegrationEvents_NewPageEventEventHandler m_NewPageEventDelegate;
        
        public _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler m_ApplicationNotFoundEventDelegate;
        
        public _DAppIntegrationEvents_ApplicationStartedEventEventHandler m_ApplicationStartedEventDelegate;
        
        /// <summary>
        /// Holds the only three-argument handler; SelectionEvent passes its integers to it in the
        /// order received.
        /// </summary>
        public _DAppIntegrationEvents_SelectionEventEventHandler m_SelectionEventDelegate;
        
        /// <summary>
        /// Parameterless handler; both this and the pause/resume handler take no data from the
        /// source.
        /// </summary>
        public _DAppIntegrationEvents_StopReadingEventEventHandler m_StopReadingEventDelegate;
        
        public _DAppIntegrationEvents_ChangedPageEventEventHandler m_ChangedPageEventDelegate;
        
        public _DAppIntegrationEvents_ApplicationActivatedEventEventHandler m_ApplicationActivatedEventDelegate;
        
        public _DAppIntegrationEvents_ApplicationClosedEventEventHandler m_ApplicationClosedEventDelegate;
        
        public _DAppIntegrationEvents_PauseOrResumeReadingEventEventHandler m_PauseOrResumeReadingEventDelegate;
        
        /// <summary>
        /// Cookie returned by Advise for this helper's own registration. It stays zero until the
        /// provider copies it in, and it is handed back to Unadvise when the handler is removed.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Advise runs before the provider stores the delegate, so a callback that arrives in that
        /// gap is dropped by the null check rather than throwing NullReferenceException. The same
        /// happens on helpers registered for a different event.
        /// </summary>
        public void NewPageEvent(int a) {
            if ((this.m_NewPageEventDelegate != null)) {
                this.m_NewPageEventDelegate(a);
            }
        }
        
        /// <summary>
        /// Same forwarding pattern as NewPageEvent; the integer reaches the handler unchanged.
        /// </summary>
        public void ApplicationNotFoundEvent(int a) {
            if ((this.m_ApplicationNotFoundEventDelegate != null)) {
                this.m_ApplicationNotFoundEventDelegate(a);
            }
        }
        
        /// <summary>
        /// The only callback with an object argument; the value is handed to the handler as
        /// received, with no cast or check.
        /// </summary>
        public void ApplicationStartedEvent(object a) {
            if ((this.m_ApplicationStartedEventDelegate != null)) {
                this.m_ApplicationStartedEventDelegate(a);
            }
        }
        
        /// <summary>
        /// Forwards all three integers positionally. Nothing here gives them meaning, so a handler
        /// must rely on their order alone.
        /// </summary>
        public void SelectionEvent(int a, int b, int c) {
            if ((this.m_SelectionEventDelegate != null)) {
                this.m_SelectionEventDelegate(a, b, c);
            }
        }
        
        /// <summary>
        /// With no delegate stored, the call returns with no effect. That is what happens on every
        /// helper created for some other event.
        /// </summary>
        public void StopReadingEvent() {
            if ((this.m_StopReadingEventDelegate != null)) {
                this.m_StopReadingEventDelegate();
            }
        }
        
        public void ChangedPageEvent(int a) {
            if ((this.m_ChangedPageEventDelegate != null)) {
                this.m_ChangedPageEventDelegate(a);
            }
        }
        
        public void ApplicationActivatedEvent(int a) {
            if ((this.m_ApplicationActivatedEventDelegate != null)) {
                this.m_ApplicationActivatedEventDelegate(a);
            }
        }
        
        public void ApplicationClosedEvent(int a) {
            if ((this.m_ApplicationClosedEventDelegate != null)) {
                this.m_ApplicationClosedEventDelegate(a);
            }
        }
        
        public void PauseOrResumeReadingEvent() {
            if ((this.m_PauseOrResumeReadingEventDelegate != null)) {
                this.m_PauseOrResumeReadingEventDelegate();
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly, such as the provider's add_ methods, can create
        /// helpers. The resets restate the field defaults and leave a new helper inert until the
        /// provider fills in one delegate and the cookie.
        /// </summary>
        internal _DAppIntegrationEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_NewPageEventDelegate = null;
            this.m_ApplicationNotFoundEventDelegate = null;
            this.m_ApplicationStartedEventDelegate = null;
            this.m_SelectionEventDelegate = null;
            this.m_StopReadingEventDelegate = null;
            this.m_ChangedPageEventDelegate = null;
            this.m_ApplicationActivatedEventDelegate = null;
            this.m_ApplicationClosedEventDelegate = null;
            this.m_PauseOrResumeReadingEventDelegate = null;
        }
    }
    
    internal sealed partial class _DAppIntegrationEvents_EventProvider : _DAppIntegrationEvents_Event, System.IDisposable {
        
        /// <summary>
        /// The COM object passed to the constructor, viewed as a connection-point container; only
        /// Init reads it, to look up the connection point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Every currently advised helper, in subscription order. It is null before the first add
        /// and again after the last remove, which is why the remove_ methods test it before
        /// looping.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null doubles as the not-yet-initialised flag tested by each add_ method. It is released
        /// and nulled together with the helper list when the last helper is removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Called only from an add_ method, under the provider lock, and only while no connection
        /// point is held. It looks up the connection point for the interface identified by the GUID
        /// built below, then starts an empty helper list.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pICP = null;
            System.Guid m_uuid;
            // Guid(byte[]) needs exactly 16 bytes and reads the first eight in little-endian
            // groups, so the bytes must stay in this order; do not check them against a textual
            // GUID byte by byte.
            byte[] tmpVar = new byte[16];
            tmpVar[0] = ((byte)(201));
            tmpVar[1] = ((byte)(196));
            tmpVar[2] = ((byte)(69));
            tmpVar[3] = ((byte)(164));
            tmpVar[4] = ((byte)(200));
            tmpVar[5] = ((byte)(9));
            tmpVar[6] = ((byte)(209));
            tmpVar[7] = ((byte)(17));
            tmpVar[8] = ((byte)(181));
            tmpVar[9] = ((byte)(210));
            tmpVar[10] = ((byte)(0));
            tmpVar[11] = ((byte)(160));
            tmpVar[12] = ((byte)(36));
            tmpVar[13] = ((byte)(140));
            tmpVar[14] = ((byte)(82));
            tmpVar[15] = ((byte)(236));
            m_uuid = new System.Guid(tmpVar);
            // If the container does not offer this interface, FindConnectionPoint fails and the
            // runtime raises the COM error as an exception. This happens before the list is
            // created, so the provider stays uninitialised and the next add_ call tries again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref m_uuid, out pICP);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pICP));
            // The list is created only after the connection point is found, so a non-null list
            // always comes with a connection point.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each subscription gets its own helper and its own Advise call. Adding the same handler
        /// twice therefore creates two registrations with two cookies, and the handler runs twice
        /// per event.
        /// </summary>
        public void add_NewPageEvent(_DAppIntegrationEvents_NewPageEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            // Locking on this serialises every add_ and remove_ call on the provider, so the lazy
            // Init, the list and the connection point are never changed by two threads at once.
            System.Threading.Monitor.Enter(this);
            try {
                // Null here means either the first subscription or that the last handler was
                // removed and everything released; in both cases Init rebuilds the connection
                // point and the list.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                // Advise gives the helper to the COM source, which may call it at once, before the
                // delegate is stored. If Advise throws, the helper never enters the list and the
                // finally block still releases the lock.
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                // Only the NewPage field is set, which lets remove_NewPageEvent tell this helper
                // apart from helpers for the other eight events in the same list.
                tmp.m_NewPageEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes at most one registration per call: the first helper in list order whose NewPage
        /// delegate equals the argument. Example: handler H added twice gives helpers [h1, h2]; one
        /// remove drops h1 and unadvises its cookie, and H keeps running once per event until a
        /// second remove. A handler never added, or a null argument, matches nothing, and the call
        /// does nothing.
        /// </summary>
        public void remove_NewPageEvent(_DAppIntegrationEvents_NewPageEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                // Null when nothing has been added yet or the last helper is already gone; the
                // method then returns without touching the connection point.
                if ((this.m_aEventSinkHelpers != null)) {
                    // Read before any removal, so cnt == 1 below means the list held only this
                    // helper, whatever event it served. Example: helpers for NewPage and Selection
                    // give cnt 2, so removing the NewPage one keeps the connection point; removing
                    // the Selection one later sees 1 and releases it.
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Delegate Equals compares target and method, so a new delegate built from
                        // the same method on the same instance still matches.
                        if (((tmp.m_NewPageEventDelegate != null) 
                                    && tmp.m_NewPageEventDelegate.Equals(a))) {
                            // The helper leaves the list before Unadvise runs, so an exception
                            // from Unadvise propagates through finally with the helper already
                            // gone from the list.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            // ReleaseComObject drops the runtime wrapper's reference to the
                            // connection point. Nulling both fields returns the provider to its
                            // starting state, so the next add_ call runs Init again.
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // The loop has to stop here. The list has shrunk while cnt has not, so
                            // a later index could run past the end, and after the last removal the
                            // list field is null.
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
        /// Same steps as add_NewPageEvent, except the helper's ApplicationNotFound field is the one
        /// set, so it answers only that callback.
        /// </summary>
        public void add_ApplicationNotFoundEvent(_DAppIntegrationEvents_ApplicationNotFoundEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                tmp.m_ApplicationNotFoundEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only helpers with an ApplicationNotFound delegate are candidates. In a list [NewPage
        /// helper, ApplicationNotFound helper], this call skips the first and removes the second,
        /// and cnt 2 keeps the connection point open.
        /// </summary>
        public void remove_ApplicationNotFoundEvent(_DAppIntegrationEvents_ApplicationNotFoundEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tmp.m_ApplicationNotFoundEventDelegate != null) 
                                    && tmp.m_ApplicationNotFoundEventDelegate.Equals(a))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
        /// Subscribes a handler that receives the object argument; as with every add_, a failure in
        /// Init or Advise leaves the list unchanged.
        /// </summary>
        public void add_ApplicationStartedEvent(_DAppIntegrationEvents_ApplicationStartedEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                tmp.m_ApplicationStartedEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Scans from index 0 upward, so with duplicates the earliest-added helper is unadvised
        /// first.
        /// </summary>
        public void remove_ApplicationStartedEvent(_DAppIntegrationEvents_ApplicationStartedEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tmp.m_ApplicationStartedEventDelegate != null) 
                                    && tmp.m_ApplicationStartedEventDelegate.Equals(a))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
        /// Subscribes the three-integer handler; the sink helper forwards all three values to it.
        /// </summary>
        public void add_SelectionEvent(_DAppIntegrationEvents_SelectionEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                tmp.m_SelectionEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// If the argument was never subscribed to this event, no helper matches, and the list and
        /// connection point stay as they were.
        /// </summary>
        public void remove_SelectionEvent(_DAppIntegrationEvents_SelectionEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tmp.m_SelectionEventDelegate != null) 
                                    && tmp.m_SelectionEventDelegate.Equals(a))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
        /// Advising a helper here keeps the shared connection point alive even when every other
        /// event has no handlers.
        /// </summary>
        public void add_StopReadingEvent(_DAppIntegrationEvents_StopReadingEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                tmp.m_StopReadingEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing a handler that was added to a different event does nothing here, because only
        /// the StopReading field is compared.
        /// </summary>
        public void remove_StopReadingEvent(_DAppIntegrationEvents_StopReadingEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tmp.m_StopReadingEventDelegate != null) 
                                    && tmp.m_StopReadingEventDelegate.Equals(a))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
        /// Shares the lazily found connection point and the list with all other events, so after
        /// the first add_ of any kind, later add_ calls skip Init.
        /// </summary>
        public void add_ChangedPageEvent(_DAppIntegrationEvents_ChangedPageEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                tmp.m_ChangedPageEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// When this removes the last remaining helper, the connection point is released, even if
        /// it was the first subscription made for any event.
        /// </summary>
        public void remove_ChangedPageEvent(_DAppIntegrationEvents_ChangedPageEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tmp.m_ChangedPageEventDelegate != null) 
                                    && tmp.m_ChangedPageEventDelegate.Equals(a))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
        /// The cookie is copied into the helper before the helper enters the list, so any helper a
        /// remove_ call finds already holds its cookie.
        /// </summary>
        public void add_ApplicationActivatedEvent(_DAppIntegrationEvents_ApplicationActivatedEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                tmp.m_ApplicationActivatedEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Returns quietly when the list is null, so calling it after all handlers have been
        /// removed is harmless.
        /// </summary>
        public void remove_ApplicationActivatedEvent(_DAppIntegrationEvents_ApplicationActivatedEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tmp.m_ApplicationActivatedEventDelegate != null) 
                                    && tmp.m_ApplicationActivatedEventDelegate.Equals(a))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
        /// A handler added here runs for every ApplicationClosedEvent callback until a matching
        /// remove_ call unadvises its helper.
        /// </summary>
        public void add_ApplicationClosedEvent(_DAppIntegrationEvents_ApplicationClosedEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                tmp.m_ApplicationClosedEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// With helpers [A, B, C], removing B leaves [A, C]; the break stops the loop before index
        /// 2 is read from the now two-item list.
        /// </summary>
        public void remove_ApplicationClosedEvent(_DAppIntegrationEvents_ApplicationClosedEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tmp.m_ApplicationClosedEventDelegate != null) 
                                    && tmp.m_ApplicationClosedEventDelegate.Equals(a))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
        /// Subscribes a parameterless handler; the sink helper calls it with no arguments.
        /// </summary>
        public void add_PauseOrResumeReadingEvent(_DAppIntegrationEvents_PauseOrResumeReadingEventEventHandler a) {
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            int m_dwCookie = default(int);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmp = new _DAppIntegrationEvents_SinkHelper();
                m_dwCookie = 0;
                this.m_ConnectionPoint.Advise(tmp, out m_dwCookie);
                tmp.m_dwCookie = m_dwCookie;
                tmp.m_PauseOrResumeReadingEventDelegate = a;
                this.m_aEventSinkHelpers.Add(tmp);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Two distinct lambdas with the same body are separate delegates, and Equals fails between
        /// them, so removal needs the same delegate instance or one built from the same method and
        /// target.
        /// </summary>
        public void remove_PauseOrResumeReadingEvent(_DAppIntegrationEvents_PauseOrResumeReadingEventEventHandler a) {
            int cnt = default(int);
            int i = default(int);
            _DAppIntegrationEvents_SinkHelper tmp = default(_DAppIntegrationEvents_SinkHelper);
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    cnt = this.m_aEventSinkHelpers.Count;
                    for (i = 0; (i < cnt); i = (i + 1)) {
                        tmp = ((_DAppIntegrationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tmp.m_PauseOrResumeReadingEventDelegate != null) 
                                    && tmp.m_PauseOrResumeReadingEventDelegate.Equals(a))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
        /// The cast makes the COM object answer for IConnectionPointContainer, and an invalid cast
        /// exception is thrown if it does not. The connection point is not looked up here; that
        /// waits for the first add_ call.
        /// </summary>
        public _DAppIntegrationEvents_EventProvider(object a) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(a));
        }
        
        /// <summary>
        /// Only tells the garbage collector to skip finalization for this instance; advised helpers
        /// and the connection point are left as they are.
        /// </summary>
        public void Dispose() {
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// A ComImport class has no managed bodies: creating it with new asks COM for the class whose
    /// identifier is given in the Guid attribute, and each extern member call goes to that object.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(((short)(0)))]
    [System.Runtime.InteropServices.GuidAttribute("2ECF6981-0CD4-11D1-B5D2-00A0248C52EC")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    public class APPINTEGRATIONOBJEClass : IAppIntegrationObject, APPINTEGRATIONOBJE {
        
        /// <summary>
        /// The string comes back as a BSTR that the interop marshaller converts to a managed
        /// string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetTextChunk(int nChunkNum);
        
        /// <summary>
        /// Three integers go to the COM object as they are; the DispId attribute gives the dispatch
        /// identifier used for this member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern void HighlightText(int nStart, int nLength, int nColor);
        
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void UnhighlightText(int nStart, int nLength);
        
        /// <summary>
        /// The return value is marshalled from the COM result into a managed bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern bool CheckTextDatabase();
        
        /// <summary>
        /// Takes the same first two arguments as HighlightText plus a third integer, passed
        /// unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void ScrollWindow(int nStart, int nLength, int nScrollMode);
        
        /// <summary>
        /// Parameterless call forwarded to the COM object; any COM error is raised as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void ActivateApplication();
        
        /// <summary>
        /// Like ActivateApplication, it takes no arguments and returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern void ReloadTextDatabase();
        
        /// <summary>
        /// Last member of this class; it takes no arguments and is forwarded like the others.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern void DisconnectApplication();
    }

    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(((short)(0)))]
    [System.Runtime.InteropServices.GuidAttribute("E2AFDA03-0989-11D1-B5D2-00A0248C52EC")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(38)))]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("APPLICATIONINTERFACELib._DAppIntegrationEvents\0\0")]
    public partial class AppIntegrationClass : _DAppIntegration, AppIntegration, _DAppIntegrationEvents_Event {
        
        /// <summary>
        /// The class carries a ComSourceInterfaces attribute naming the event interface that the
        /// sink helper implements. The location string is marshalled as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void SetApplicationLocation(int nAppTypeID, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string sLocation);
        
        /// <summary>
        /// The result is marshalled as an IDispatch pointer and arrives as an object, which callers
        /// must cast or use through late binding.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object GetApplicationInstance(int nAppID);
        
        /// <summary>
        /// The returned BSTR becomes a managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetApplicationLocation(int nAppTypeID);
        
        /// <summary>
        /// Takes an integer, a bool and a BSTR-marshalled string, and returns an object wrapping an
        /// IDispatch pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object FindApplication(int nAppType, bool bStartIfNecessary, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string sParentAppLocation);
        
        /// <summary>
        /// Forwards the single integer to the COM object unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void SetLanguage(int nLangID);
    }
}
