/*
 * Lets a Windows Forms form host an ActiveX control and use it like an ordinary .NET control.
 * AxAppIntegration forwards two properties and five methods to the COM dispatch interface that
 * AttachInterfaces stores in ocx. While ocx is null, each of those members throws
 * InvalidActiveXStateException instead of calling out. Notifications travel the other way:
 * CreateSink subscribes an AxAppIntegrationEventMulticaster to the control's event interface, and
 * each callback is wrapped in an argument object and handed to the host's internal RaiseOn method,
 * which invokes the matching .NET event. CreateSink passes ocx to the connection point, so it
 * relies on AttachInterfaces having set that field first.
 */
namespace AxAPPLICATIONINTERFACELib {
    using System;
    
    
    /// <summary>
    /// DefaultEvent makes NewPageEvent the event a designer wires up by default. The ClsidAttribute
    /// and the constructor's string carry the same class id, which AxHost uses to create the hosted
    /// COM object.
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.ComponentModel.DefaultEventAttribute("NewPageEvent")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{e2afda03-0989-11d1-b5d2-00a0248c52ec}")]
    public class AxAppIntegration : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Dispatch interface of the hosted control. It stays null until AttachInterfaces succeeds,
        /// and every public property and method checks it before forwarding.
        /// </summary>
        private APPLICATIONINTERFACELib._DAppIntegration ocx;
        
        /// <summary>
        /// Sink object handed to the control's connection point. Holding it in this field keeps it
        /// reachable for as long as this host is alive.
        /// </summary>
        private AxAppIntegrationEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Subscription handle returned when the sink is connected; DetachSink disconnects through
        /// it. It stays null if the ConnectionPointCookie constructor in CreateSink threw.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Backing delegates for the nine events, one field per event, where null means no
        /// subscribers. The event accessors below replace these fields atomically, and the RaiseOn
        /// methods read and invoke them.
        /// </summary>
        private _DAppIntegrationEvents_NewPageEventEventHandler NewPageEventEvent;
        private _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler ApplicationNotFoundEventEvent;
        private _DAppIntegrationEvents_ApplicationStartedEventEventHandler ApplicationStartedEventEvent;
        private _DAppIntegrationEvents_SelectionEventEventHandler SelectionEventEvent;
        /// <summary>
        /// This event and PauseOrResumeReadingEvent use plain System.EventHandler because their COM
        /// callbacks take no arguments.
        /// </summary>
        private System.EventHandler StopReadingEventEvent;
        private _DAppIntegrationEvents_ChangedPageEventEventHandler ChangedPageEventEvent;
        private _DAppIntegrationEvents_ApplicationActivatedEventEventHandler ApplicationActivatedEventEvent;
        private _DAppIntegrationEvents_ApplicationClosedEventEventHandler ApplicationClosedEventEvent;
        private System.EventHandler PauseOrResumeReadingEventEvent;
        
        /// <summary>
        /// Only passes the class id to AxHost; nothing here talks to COM, so ocx is still null when
        /// the constructor returns.
        /// </summary>
        public AxAppIntegration() : 
                base("e2afda03-0989-11d1-b5d2-00a0248c52ec") {
        }
        
        /// <summary>
        /// DispId 1 ties the property to its dispatch id on the COM interface. Hidden stops the
        /// designer from writing the value into form code, so the value only ever lives in the
        /// running control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool ActiveAccessibilityInstalled {
            get {
                // Guard that runs before AttachInterfaces has set ocx, or when it failed: the
                // error names the property and marks the access as a get.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ActiveAccessibilityInstalled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Straight pass-through; a COM error raised by the control propagates to the
                // caller, since nothing here catches it.
                return this.ocx.ActiveAccessibilityInstalled;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ActiveAccessibilityInstalled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ActiveAccessibilityInstalled = value;
            }
        }
        
        /// <summary>
        /// Same guard-and-forward pattern on dispatch id 2. No range check is made, so zero or
        /// negative values reach the control exactly as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int StartupTimeout {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StartupTimeout", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.StartupTimeout;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StartupTimeout", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.StartupTimeout = value;
            }
        }
        
        /// <summary>
        /// Adds and removes handlers without a lock. Each accessor builds a new delegate from the
        /// value it read and publishes it only if the field still holds that same value, retrying
        /// otherwise.
        /// </summary>
        public event _DAppIntegrationEvents_NewPageEventEventHandler NewPageEvent {
            add {
                _DAppIntegrationEvents_NewPageEventEventHandler current = this.NewPageEventEvent;
                _DAppIntegrationEvents_NewPageEventEventHandler original;
                // Example: threads A and B both read null and build handlers a and b. A's
                // CompareExchange stores a and returns null, so A stops. B's returns a, which
                // differs from B's original null, so B loops, combines a with b and stores a+b,
                // and neither handler is lost.
                do {
                    original = current;
                    _DAppIntegrationEvents_NewPageEventEventHandler updated = ((_DAppIntegrationEvents_NewPageEventEventHandler)(System.Delegate.Combine(original, value)));
                    // CompareExchange returns the value it found in the field; the loop ends when
                    // that equals original, which means the swap took place. The test is by
                    // reference, not by delegate equality.
                    current = System.Threading.Interlocked.CompareExchange(ref this.NewPageEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                _DAppIntegrationEvents_NewPageEventEventHandler current = this.NewPageEventEvent;
                _DAppIntegrationEvents_NewPageEventEventHandler original;
                do {
                    original = current;
                    // Removing a handler that is not subscribed gives back the original list, so
                    // the exchange stores the same object and the loop ends after one pass.
                    // Removing the last handler leaves the field null.
                    _DAppIntegrationEvents_NewPageEventEventHandler updated = ((_DAppIntegrationEvents_NewPageEventEventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.NewPageEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// Same lock-free accessors as NewPageEvent. The arguments carry the type id that the
        /// control passes in its ApplicationNotFoundEvent callback.
        /// </summary>
        public event _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler ApplicationNotFoundEvent {
            add {
                _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler current = this.ApplicationNotFoundEventEvent;
                _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler updated = ((_DAppIntegrationEvents_ApplicationNotFoundEventEventHandler)(System.Delegate.Combine(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ApplicationNotFoundEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler current = this.ApplicationNotFoundEventEvent;
                _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler updated = ((_DAppIntegrationEvents_ApplicationNotFoundEventEventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ApplicationNotFoundEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// The arguments carry the object passed in the control's ApplicationStartedEvent callback,
        /// exactly as COM delivered it.
        /// </summary>
        public event _DAppIntegrationEvents_ApplicationStartedEventEventHandler ApplicationStartedEvent {
            add {
                _DAppIntegrationEvents_ApplicationStartedEventEventHandler current = this.ApplicationStartedEventEvent;
                _DAppIntegrationEvents_ApplicationStartedEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ApplicationStartedEventEventHandler updated = ((_DAppIntegrationEvents_ApplicationStartedEventEventHandler)(System.Delegate.Combine(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ApplicationStartedEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                _DAppIntegrationEvents_ApplicationStartedEventEventHandler current = this.ApplicationStartedEventEvent;
                _DAppIntegrationEvents_ApplicationStartedEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ApplicationStartedEventEventHandler updated = ((_DAppIntegrationEvents_ApplicationStartedEventEventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ApplicationStartedEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// The arguments carry the three integers from the control's SelectionEvent callback,
        /// unvalidated.
        /// </summary>
        public event _DAppIntegrationEvents_SelectionEventEventHandler SelectionEvent {
            add {
                _DAppIntegrationEvents_SelectionEventEventHandler current = this.SelectionEventEvent;
                _DAppIntegrationEvents_SelectionEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_SelectionEventEventHandler updated = ((_DAppIntegrationEvents_SelectionEventEventHandler)(System.Delegate.Combine(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.SelectionEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                _DAppIntegrationEvents_SelectionEventEventHandler current = this.SelectionEventEvent;
                _DAppIntegrationEvents_SelectionEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_SelectionEventEventHandler updated = ((_DAppIntegrationEvents_SelectionEventEventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.SelectionEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// Handlers receive a fresh, empty EventArgs on each raise, because the callback provides
        /// no data.
        /// </summary>
        public event System.EventHandler StopReadingEvent {
            add {
                System.EventHandler current = this.StopReadingEventEvent;
                System.EventHandler original;
                do {
                    original = current;
                    System.EventHandler updated = ((System.EventHandler)(System.Delegate.Combine(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.StopReadingEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                System.EventHandler current = this.StopReadingEventEvent;
                System.EventHandler original;
                do {
                    original = current;
                    System.EventHandler updated = ((System.EventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.StopReadingEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// The arguments carry the app id from the control's ChangedPageEvent callback.
        /// </summary>
        public event _DAppIntegrationEvents_ChangedPageEventEventHandler ChangedPageEvent {
            add {
                _DAppIntegrationEvents_ChangedPageEventEventHandler current = this.ChangedPageEventEvent;
                _DAppIntegrationEvents_ChangedPageEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ChangedPageEventEventHandler updated = ((_DAppIntegrationEvents_ChangedPageEventEventHandler)(System.Delegate.Combine(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ChangedPageEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                _DAppIntegrationEvents_ChangedPageEventEventHandler current = this.ChangedPageEventEvent;
                _DAppIntegrationEvents_ChangedPageEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ChangedPageEventEventHandler updated = ((_DAppIntegrationEvents_ChangedPageEventEventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ChangedPageEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// The arguments carry the app id from the control's ApplicationActivatedEvent callback.
        /// </summary>
        public event _DAppIntegrationEvents_ApplicationActivatedEventEventHandler ApplicationActivatedEvent {
            add {
                _DAppIntegrationEvents_ApplicationActivatedEventEventHandler current = this.ApplicationActivatedEventEvent;
                _DAppIntegrationEvents_ApplicationActivatedEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ApplicationActivatedEventEventHandler updated = ((_DAppIntegrationEvents_ApplicationActivatedEventEventHandler)(System.Delegate.Combine(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ApplicationActivatedEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                _DAppIntegrationEvents_ApplicationActivatedEventEventHandler current = this.ApplicationActivatedEventEvent;
                _DAppIntegrationEvents_ApplicationActivatedEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ApplicationActivatedEventEventHandler updated = ((_DAppIntegrationEvents_ApplicationActivatedEventEventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ApplicationActivatedEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// The arguments carry the app id from the control's ApplicationClosedEvent callback.
        /// </summary>
        public event _DAppIntegrationEvents_ApplicationClosedEventEventHandler ApplicationClosedEvent {
            add {
                _DAppIntegrationEvents_ApplicationClosedEventEventHandler current = this.ApplicationClosedEventEvent;
                _DAppIntegrationEvents_ApplicationClosedEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ApplicationClosedEventEventHandler updated = ((_DAppIntegrationEvents_ApplicationClosedEventEventHandler)(System.Delegate.Combine(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ApplicationClosedEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                _DAppIntegrationEvents_ApplicationClosedEventEventHandler current = this.ApplicationClosedEventEvent;
                _DAppIntegrationEvents_ApplicationClosedEventEventHandler original;
                do {
                    original = current;
                    _DAppIntegrationEvents_ApplicationClosedEventEventHandler updated = ((_DAppIntegrationEvents_ApplicationClosedEventEventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.ApplicationClosedEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// Takes no data, like StopReadingEvent; the same accessor pattern guards the
        /// PauseOrResumeReadingEventEvent field.
        /// </summary>
        public event System.EventHandler PauseOrResumeReadingEvent {
            add {
                System.EventHandler current = this.PauseOrResumeReadingEventEvent;
                System.EventHandler original;
                do {
                    original = current;
                    System.EventHandler updated = ((System.EventHandler)(System.Delegate.Combine(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.PauseOrResumeReadingEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
            remove {
                System.EventHandler current = this.PauseOrResumeReadingEventEvent;
                System.EventHandler original;
                do {
                    original = current;
                    System.EventHandler updated = ((System.EventHandler)(System.Delegate.Remove(original, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref this.PauseOrResumeReadingEventEvent, updated, original);
                }
                while (((object)(current) != (object)(original)));
            }
        }
        
        /// <summary>
        /// Forwards both values to the control without any check on the id or the string.
        /// </summary>
        public virtual void SetApplicationLocation(int nAppTypeID, string sLocation) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetApplicationLocation", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetApplicationLocation(nAppTypeID, sLocation);
        }
        
        /// <summary>
        /// Returns whatever the control hands back, typed only as object, so callers must cast it
        /// to the interface they expect.
        /// </summary>
        public virtual System.Object GetApplicationInstance(int nAppID) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetApplicationInstance", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            System.Object pRetval = this.ocx.GetApplicationInstance(nAppID);
            return pRetval;
        }
        
        /// <summary>
        /// Reads back a location for a type id, the same kind of key that SetApplicationLocation
        /// takes; the string comes from the control unchanged.
        /// </summary>
        public virtual string GetApplicationLocation(int nAppTypeID) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetApplicationLocation", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string sRetVal = this.ocx.GetApplicationLocation(nAppTypeID);
            return sRetVal;
        }
        
        /// <summary>
        /// Passes the type, the start flag and the parent location through in that order. The
        /// result is the control's return value, typed as object.
        /// </summary>
        public virtual System.Object FindApplication(int nAppType, bool bStartIfNecessary, string sParentAppLocation) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindApplication", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            System.Object pRetval = this.ocx.FindApplication(nAppType, bStartIfNecessary, sParentAppLocation);
            return pRetval;
        }
        
        /// <summary>
        /// Forwards the language id as given; no mapping or validation happens on this side.
        /// </summary>
        public virtual void SetLanguage(int nLangID) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetLanguage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetLanguage(nLangID);
        }
        
        /// <summary>
        /// Creates the sink and subscribes it to the control's event interface. Any exception is
        /// caught and dropped, which leaves cookie null and none of the nine events ever fire,
        /// while properties and methods can still work.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxAppIntegrationEventMulticaster(this);
                // The typeof argument selects the outgoing interface whose connection point
                // receives the sink; the multicaster implements exactly that interface.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(APPLICATIONINTERFACELib._DAppIntegrationEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Ends the subscription made in CreateSink. Because exceptions are caught, neither a
        /// cookie left null by a failed CreateSink nor a disconnect error propagates out of this
        /// method.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Casts AxHost's COM object to the dispatch interface. If GetOcx or the cast throws, ocx
        /// stays null, and each public property and method then throws
        /// InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((APPLICATIONINTERFACELib._DAppIntegration)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Called by the multicaster only. It invokes the subscribers synchronously on the thread
        /// that delivered the COM callback, with the host as sender; with no subscribers the
        /// notification is dropped.
        /// </summary>
        internal void RaiseOnNewPageEvent(object sender, _DAppIntegrationEvents_NewPageEventEvent e) {
            if ((this.NewPageEventEvent != null)) {
                this.NewPageEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern as RaiseOnNewPageEvent: one argument object is shared by every handler in
        /// the chain.
        /// </summary>
        internal void RaiseOnApplicationNotFoundEvent(object sender, _DAppIntegrationEvents_ApplicationNotFoundEventEvent e) {
            if ((this.ApplicationNotFoundEventEvent != null)) {
                this.ApplicationNotFoundEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnApplicationStartedEvent(object sender, _DAppIntegrationEvents_ApplicationStartedEventEvent e) {
            if ((this.ApplicationStartedEventEvent != null)) {
                this.ApplicationStartedEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSelectionEvent(object sender, _DAppIntegrationEvents_SelectionEventEvent e) {
            if ((this.SelectionEventEvent != null)) {
                this.SelectionEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// The EventArgs comes from the multicaster, which creates a new one per callback.
        /// </summary>
        internal void RaiseOnStopReadingEvent(object sender, System.EventArgs e) {
            if ((this.StopReadingEventEvent != null)) {
                this.StopReadingEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnChangedPageEvent(object sender, _DAppIntegrationEvents_ChangedPageEventEvent e) {
            if ((this.ChangedPageEventEvent != null)) {
                this.ChangedPageEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnApplicationActivatedEvent(object sender, _DAppIntegrationEvents_ApplicationActivatedEventEvent e) {
            if ((this.ApplicationActivatedEventEvent != null)) {
                this.ApplicationActivatedEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnApplicationClosedEvent(object sender, _DAppIntegrationEvents_ApplicationClosedEventEvent e) {
            if ((this.ApplicationClosedEventEvent != null)) {
                this.ApplicationClosedEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Last of the nine raisers; each one pairs with exactly one backing field and one
        /// multicaster method.
        /// </summary>
        internal void RaiseOnPauseOrResumeReadingEvent(object sender, System.EventArgs e) {
            if ((this.PauseOrResumeReadingEventEvent != null)) {
                this.PauseOrResumeReadingEventEvent(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Argument object for NewPageEvent. Its field is public and writable, and one instance goes to
    /// every handler, so a later handler sees any change an earlier one made.
    /// </summary>
    public class _DAppIntegrationEvents_NewPageEventEvent {
        public int nAppID;
        
        public _DAppIntegrationEvents_NewPageEventEvent(int nAppID) {
            this.nAppID = nAppID;
        }
    }

    /// <summary>
    /// Holds the type id from the ApplicationNotFoundEvent callback, in the same shared, writable
    /// way.
    /// </summary>
    public class _DAppIntegrationEvents_ApplicationNotFoundEventEvent {
        
        public int nAppTypeID;
        
        public _DAppIntegrationEvents_ApplicationNotFoundEventEvent(int nAppTypeID) {
            this.nAppTypeID = nAppTypeID;
        }
    }

    /// <summary>
    /// Holds the COM object exactly as the callback passed it, which can be null.
    /// </summary>
    public class _DAppIntegrationEvents_ApplicationStartedEventEvent {
        
        public object pAppObject;
        
        public _DAppIntegrationEvents_ApplicationStartedEventEvent(object pAppObject) {
            this.pAppObject = pAppObject;
        }
    }

    /// <summary>
    /// Start and length are stored as received; nothing checks that they are non-negative or
    /// consistent with each other.
    /// </summary>
    public class _DAppIntegrationEvents_SelectionEventEvent {
        
        public int nAppID;
        
        public int nStart;
        
        public int nLength;
        
        public _DAppIntegrationEvents_SelectionEventEvent(int nAppID, int nStart, int nLength) {
            this.nAppID = nAppID;
            this.nStart = nStart;
            this.nLength = nLength;
        }
    }

    /// <summary>
    /// Argument object for ChangedPageEvent, holding the callback's app id.
    /// </summary>
    public class _DAppIntegrationEvents_ChangedPageEventEvent {
        
        public int nAppID;
        
        public _DAppIntegrationEvents_ChangedPageEventEvent(int nAppID) {
            this.nAppID = nAppID;
        }
    }

    /// <summary>
    /// Argument object for ApplicationActivatedEvent, holding the callback's app id.
    /// </summary>
    public class _DAppIntegrationEvents_ApplicationActivatedEventEvent {
        
        public int nAppID;
        
        public _DAppIntegrationEvents_ApplicationActivatedEventEvent(int nAppID) {
            this.nAppID = nAppID;
        }
    }

    /// <summary>
    /// Argument object for ApplicationClosedEvent, holding the callback's app id.
    /// </summary>
    public class _DAppIntegrationEvents_ApplicationClosedEventEvent {
        
        public int nAppID;
        
        public _DAppIntegrationEvents_ApplicationClosedEventEvent(int nAppID) {
            this.nAppID = nAppID;
        }
    }

    /// <summary>
    /// ClassInterfaceType.None exposes only the implemented event interface to COM, so the
    /// control's callbacks reach these methods through that interface. Each method wraps its
    /// arguments and passes them to the matching RaiseOn method on the host.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxAppIntegrationEventMulticaster : APPLICATIONINTERFACELib._DAppIntegrationEvents {
        
        /// <summary>
        /// Host whose events this sink raises; it is set once in the constructor and never
        /// replaced.
        /// </summary>
        private AxAppIntegration parent;
        
        public AxAppIntegrationEventMulticaster(AxAppIntegration parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// Wraps the app id and raises the host's NewPageEvent, with the host rather than the sink
        /// as sender.
        /// </summary>
        public virtual void NewPageEvent(int nAppID) {
            AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_NewPageEventEvent e = new AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_NewPageEventEvent(nAppID);
            this.parent.RaiseOnNewPageEvent(parent, e);
        }
        
        /// <summary>
        /// Forwards the type id to the host's ApplicationNotFoundEvent subscribers.
        /// </summary>
        public virtual void ApplicationNotFoundEvent(int nAppTypeID) {
            AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationNotFoundEventEvent e = new AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationNotFoundEventEvent(nAppTypeID);
            this.parent.RaiseOnApplicationNotFoundEvent(parent, e);
        }
        
        /// <summary>
        /// Passes the COM object through without casting or inspecting it.
        /// </summary>
        public virtual void ApplicationStartedEvent(object pAppObject) {
            AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationStartedEventEvent e = new AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationStartedEventEvent(pAppObject);
            this.parent.RaiseOnApplicationStartedEvent(parent, e);
        }
        
        /// <summary>
        /// Keeps the argument order nAppID, nStart, nLength when packing the values for the host.
        /// </summary>
        public virtual void SelectionEvent(int nAppID, int nStart, int nLength) {
            AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_SelectionEventEvent e = new AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_SelectionEventEvent(nAppID, nStart, nLength);
            this.parent.RaiseOnSelectionEvent(parent, e);
        }
        
        /// <summary>
        /// A new EventArgs is created per callback, even though it carries no data.
        /// </summary>
        public virtual void StopReadingEvent() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnStopReadingEvent(parent, e);
        }
        
        /// <summary>
        /// Forwards the app id to the host's ChangedPageEvent subscribers.
        /// </summary>
        public virtual void ChangedPageEvent(int nAppID) {
            AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ChangedPageEventEvent e = new AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ChangedPageEventEvent(nAppID);
            this.parent.RaiseOnChangedPageEvent(parent, e);
        }
        
        /// <summary>
        /// Forwards the app id to the host's ApplicationActivatedEvent subscribers.
        /// </summary>
        public virtual void ApplicationActivatedEvent(int nAppID) {
            AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationActivatedEventEvent e = new AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationActivatedEventEvent(nAppID);
            this.parent.RaiseOnApplicationActivatedEvent(parent, e);
        }
        
        /// <summary>
        /// Forwards the app id to the host's ApplicationClosedEvent subscribers.
        /// </summary>
        public virtual void ApplicationClosedEvent(int nAppID) {
            AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationClosedEventEvent e = new AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationClosedEventEvent(nAppID);
            this.parent.RaiseOnApplicationClosedEvent(parent, e);
        }
        
        /// <summary>
        /// Same shape as StopReadingEvent, routed to the PauseOrResumeReadingEvent subscribers.
        /// </summary>
        public virtual void PauseOrResumeReadingEvent() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnPauseOrResumeReadingEvent(parent, e);
        }
    }

    /// <summary>
    /// Handler shapes for the events that carry data. There are seven delegates here, because
    /// StopReadingEvent and PauseOrResumeReadingEvent use System.EventHandler instead.
    /// </summary>
    public delegate void _DAppIntegrationEvents_ApplicationActivatedEventEventHandler(object sender, AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationActivatedEventEvent e);

    public delegate void _DAppIntegrationEvents_ApplicationClosedEventEventHandler(object sender, AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationClosedEventEvent e);

    public delegate void _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler(object sender, AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationNotFoundEventEvent e);

    public delegate void _DAppIntegrationEvents_ApplicationStartedEventEventHandler(object sender, AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ApplicationStartedEventEvent e);

    public delegate void _DAppIntegrationEvents_ChangedPageEventEventHandler(object sender, AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_ChangedPageEventEvent e);

    public delegate void _DAppIntegrationEvents_NewPageEventEventHandler(object sender, AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_NewPageEventEvent e);

    public delegate void _DAppIntegrationEvents_SelectionEventEventHandler(object sender, AxAPPLICATIONINTERFACELib._DAppIntegrationEvents_SelectionEventEvent e);
}
