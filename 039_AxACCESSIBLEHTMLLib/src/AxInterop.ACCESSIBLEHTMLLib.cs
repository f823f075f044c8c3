/*
 * Hosts a COM ActiveX control inside Windows Forms through AxHost, so .NET code can set its
 * properties, call its methods and receive its events. AxHost creates the COM object from the
 * class id given to the base constructor. AttachInterfaces then casts it to IAccessibleHTMLCtrl
 * and keeps it in ocx, and every wrapped property and method forwards to ocx. CreateSink connects
 * an AxAccessibleHTMLCtrlEventMulticaster to the control's event interface. When the control fires
 * an event, the multicaster wraps the arguments in a small event class and calls the host's
 * internal Raise method, which invokes the subscribed delegates. DetachSink ends that connection.
 */
namespace AxACCESSIBLEHTMLLib {
    
    
    /// <summary>
    /// DefaultEvent makes DocumentComplete the event the designer wires up when the control is
    /// double-clicked, and ClsidAttribute records the same class id that the constructor passes to
    /// AxHost.
    /// </summary>
    [System.ComponentModel.DefaultEvent("DocumentComplete")]
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{6ae7efce-ac72-11d2-a7e1-00104b2ba6dc}")]
    public class AxAccessibleHTMLCtrl : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed COM interface of the hosted control. It stays null until AttachInterfaces
        /// succeeds, and stays null for good if that cast fails, because the failure is swallowed
        /// there.
        /// </summary>
        private ACCESSIBLEHTMLLib.IAccessibleHTMLCtrl ocx;
        
        /// <summary>
        /// Sink object handed to COM in CreateSink. Its methods are what the control calls when it
        /// raises an event.
        /// </summary>
        private AxAccessibleHTMLCtrlEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Holds the live connection from CreateSink so DetachSink can disconnect it. If CreateSink
        /// failed before assigning it, the field is null and the Disconnect call in DetachSink
        /// throws, which is caught there.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The string is the class id AxHost uses to create the COM object. It must match the
        /// ClsidAttribute on the class.
        /// </summary>
        public AxAccessibleHTMLCtrl() : 
                base("6ae7efce-ac72-11d2-a7e1-00104b2ba6dc") {
        }
        
        /// <summary>
        /// DispId 1 ties this property to the control's dispatch member. Hidden serialization keeps
        /// the designer from writing the value into form initialization code, so it must be set at
        /// run time after the control exists.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string HTML {
            get {
                // Each member checks ocx first. While the control is not yet created, or its
                // interface could not be obtained, access throws InvalidActiveXStateException. The
                // exception carries the member name and whether it was a get, set or method call,
                // instead of failing with a NullReferenceException.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HTML", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HTML;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HTML", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HTML = value;
            }
        }
        
        /// <summary>
        /// Same guard-and-forward shape as HTML. The string value is passed to the control
        /// unchanged, and its format is decided by the control, not by this wrapper.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual string HighlightWordBackground {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightWordBackground", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HighlightWordBackground;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightWordBackground", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HighlightWordBackground = value;
            }
        }
        
        /// <summary>
        /// Forwards to the control with no check on the value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string HighlightWordForeground {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightWordForeground", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HighlightWordForeground;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightWordForeground", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HighlightWordForeground = value;
            }
        }
        
        /// <summary>
        /// The int goes to the control as is. This wrapper does no range check, so out-of-range
        /// values are handled, or rejected, by the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int ScrollBars {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScrollBars", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollBars;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScrollBars", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScrollBars = value;
            }
        }
        
        /// <summary>
        /// Plain int pass-through to the control, guarded like every other member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int Border {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Border", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Border;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Border", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Border = value;
            }
        }
        
        /// <summary>
        /// Int pass-through; what each value does is up to the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int ResizeParent {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResizeParent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ResizeParent;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResizeParent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ResizeParent = value;
            }
        }
        
        /// <summary>
        /// Read-only: there is no setter, so assigning it does not compile. The value comes back as
        /// an object, whatever the control returns for the current event.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual object EventData {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EventData", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EventData;
            }
        }
        
        /// <summary>
        /// Browsable(false) also hides this property from the property grid, on top of the hidden
        /// serialization the other properties have.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual string _FramesHTML {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("_FramesHTML", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx._FramesHTML;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("_FramesHTML", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx._FramesHTML = value;
            }
        }
        
        /// <summary>
        /// String pass-through to the control, guarded like the others.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string InitialFocus {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitialFocus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.InitialFocus;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitialFocus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.InitialFocus = value;
            }
        }
        
        /// <summary>
        /// Int pass-through to the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int AutoSpan {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoSpan", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AutoSpan;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoSpan", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AutoSpan = value;
            }
        }
        
        /// <summary>
        /// Same forwarding shape as the word highlight properties above.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string HighlightSentenceForeground {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightSentenceForeground", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HighlightSentenceForeground;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightSentenceForeground", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HighlightSentenceForeground = value;
            }
        }
        
        /// <summary>
        /// Forwards the string to the control unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string HighlightSentenceBackground {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightSentenceBackground", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HighlightSentenceBackground;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightSentenceBackground", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HighlightSentenceBackground = value;
            }
        }
        
        /// <summary>
        /// The short value goes straight to the control. The wrapper does not clamp it to the
        /// bounds that GetZoomRange reports.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short Zoom {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Zoom", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Zoom;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Zoom", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Zoom = value;
            }
        }
        
        /// <summary>
        /// Backing delegate fields for the five events. Each is null while it has no subscribers,
        /// and the Raise methods test for that.
        /// </summary>
        private _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler DocumentCompleteEvent;
        
        private _IAccessibleHTMLCtrlEvents_EventEventHandler EventEvent;
        
        private System.EventHandler SpeechStoppedEvent;
        
        private _IAccessibleHTMLCtrlEvents_EnableBackEventHandler EnableBackEvent;
        
        private _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler EnableForwardEvent;
        
        /// <summary>
        /// Subscription is lock-free. The accessor reads the current delegate, combines the new
        /// handler onto it, and CompareExchange stores the result only if the field still holds
        /// what was read. If it does not, the field's current value comes back and the loop retries
        /// with it. Example: A reads H1, and B adds H2 so the field becomes H1+H2. A's exchange
        /// then returns H1+H2, not H1, so A combines onto H1+H2 and neither handler is lost.
        /// </summary>
        public event _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler DocumentComplete {
            add {
                _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler handler;
                handler = this.DocumentCompleteEvent;
                _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler prevHandler;
                do {
                    prevHandler = handler;
                    _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler newHandler = ((_IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler)(System.Delegate.Combine(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.DocumentCompleteEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
            // Delegate.Remove drops the last occurrence of the handler. If the handler is not
            // subscribed, the list comes back unchanged. Removing the only handler leaves null.
            // The same compare-and-retry loop as add keeps concurrent changes from being lost.
            remove {
                _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler handler;
                handler = this.DocumentCompleteEvent;
                _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler prevHandler;
                do {
                    prevHandler = handler;
                    _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler newHandler = ((_IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler)(System.Delegate.Remove(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.DocumentCompleteEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
        }
        
        /// <summary>
        /// Same lock-free add and remove pattern as DocumentComplete, applied to EventEvent.
        /// </summary>
        public event _IAccessibleHTMLCtrlEvents_EventEventHandler Event {
            add {
                _IAccessibleHTMLCtrlEvents_EventEventHandler handler;
                handler = this.EventEvent;
                _IAccessibleHTMLCtrlEvents_EventEventHandler prevHandler;
                do {
                    prevHandler = handler;
                    _IAccessibleHTMLCtrlEvents_EventEventHandler newHandler = ((_IAccessibleHTMLCtrlEvents_EventEventHandler)(System.Delegate.Combine(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.EventEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
            remove {
                _IAccessibleHTMLCtrlEvents_EventEventHandler handler;
                handler = this.EventEvent;
                _IAccessibleHTMLCtrlEvents_EventEventHandler prevHandler;
                do {
                    prevHandler = handler;
                    _IAccessibleHTMLCtrlEvents_EventEventHandler newHandler = ((_IAccessibleHTMLCtrlEvents_EventEventHandler)(System.Delegate.Remove(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.EventEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
        }
        
        /// <summary>
        /// Uses the stock EventHandler because the control's SpeechStopped callback has no
        /// arguments.
        /// </summary>
        public event System.EventHandler SpeechStopped {
            add {
                System.EventHandler handler;
                handler = this.SpeechStoppedEvent;
                System.EventHandler prevHandler;
                do {
                    prevHandler = handler;
                    System.EventHandler newHandler = ((System.EventHandler)(System.Delegate.Combine(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.SpeechStoppedEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
            remove {
                System.EventHandler handler;
                handler = this.SpeechStoppedEvent;
                System.EventHandler prevHandler;
                do {
                    prevHandler = handler;
                    System.EventHandler newHandler = ((System.EventHandler)(System.Delegate.Remove(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.SpeechStoppedEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
        }
        
        /// <summary>
        /// Same compare-and-retry subscription logic, on EnableBackEvent.
        /// </summary>
        public event _IAccessibleHTMLCtrlEvents_EnableBackEventHandler EnableBack {
            add {
                _IAccessibleHTMLCtrlEvents_EnableBackEventHandler handler;
                handler = this.EnableBackEvent;
                _IAccessibleHTMLCtrlEvents_EnableBackEventHandler prevHandler;
                do {
                    prevHandler = handler;
                    _IAccessibleHTMLCtrlEvents_EnableBackEventHandler newHandler = ((_IAccessibleHTMLCtrlEvents_EnableBackEventHandler)(System.Delegate.Combine(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.EnableBackEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
            remove {
                _IAccessibleHTMLCtrlEvents_EnableBackEventHandler handler;
                handler = this.EnableBackEvent;
                _IAccessibleHTMLCtrlEvents_EnableBackEventHandler prevHandler;
                do {
                    prevHandler = handler;
                    _IAccessibleHTMLCtrlEvents_EnableBackEventHandler newHandler = ((_IAccessibleHTMLCtrlEvents_EnableBackEventHandler)(System.Delegate.Remove(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.EnableBackEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
        }
        
        /// <summary>
        /// Same compare-and-retry subscription logic, on EnableForwardEvent.
        /// </summary>
        public event _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler EnableForward {
            add {
                _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler handler;
                handler = this.EnableForwardEvent;
                _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler prevHandler;
                do {
                    prevHandler = handler;
                    _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler newHandler = ((_IAccessibleHTMLCtrlEvents_EnableForwardEventHandler)(System.Delegate.Combine(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.EnableForwardEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
            remove {
                _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler handler;
                handler = this.EnableForwardEvent;
                _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler prevHandler;
                do {
                    prevHandler = handler;
                    _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler newHandler = ((_IAccessibleHTMLCtrlEvents_EnableForwardEventHandler)(System.Delegate.Remove(prevHandler, value)));
                    handler = System.Threading.Interlocked.CompareExchange(ref this.EnableForwardEvent, newHandler, prevHandler);
                }
                while ((handler != prevHandler));
            }
        }
        
        /// <summary>
        /// A property keyed by name is exposed as a get/set method pair, because C# has no named
        /// indexed properties. Lookup of the name is done entirely by the control.
        /// </summary>
        public virtual object get_Global(string name) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Global", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The value comes back as an object, whatever the COM call returns for that name.
            object retVal = this.ocx.get_Global(name);
            return retVal;
        }
        
        /// <summary>
        /// Setter half of the named pair. The object is passed to the control as is.
        /// </summary>
        public virtual void set_Global(string name, object pVal) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Global", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_Global(name, pVal);
        }
        
        /// <summary>
        /// The argument is typed object and passed to the control unchanged, so any type checking
        /// is left to the control.
        /// </summary>
        public virtual void SetReadingReferee(object newVal) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetReadingReferee", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetReadingReferee(newVal);
        }
        
        /// <summary>
        /// Forwards the object unchanged, like SetReadingReferee.
        /// </summary>
        public virtual void SetInteractiveReferee(object newVal) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetInteractiveReferee", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetInteractiveReferee(newVal);
        }
        
        /// <summary>
        /// Takes no arguments. Progress and completion are reported only by the control, for
        /// example through SpeechStopped, not by a return value.
        /// </summary>
        public virtual void Read() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Read", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Read();
        }
        
        /// <summary>
        /// Per-element value lookup keyed by id, exposed as a get/set pair like Global.
        /// </summary>
        public virtual object get_ElementValue(string id) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_ElementValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object retVal = this.ocx.get_ElementValue(id);
            return retVal;
        }
        
        /// <summary>
        /// Writes the value for the element with the given id through the control.
        /// </summary>
        public virtual void set_ElementValue(string id, object pVal) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_ElementValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_ElementValue(id, pVal);
        }
        
        /// <summary>
        /// Per-frame HTML keyed by frame name, as a get/set pair.
        /// </summary>
        public virtual string get_FrameHTML(string frameName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_FrameHTML", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.get_FrameHTML(frameName);
            return retVal;
        }
        
        /// <summary>
        /// The string is handed to the control, which applies it to the named frame.
        /// </summary>
        public virtual void set_FrameHTML(string frameName, string pVal) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_FrameHTML", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_FrameHTML(frameName, pVal);
        }
        
        /// <summary>
        /// The url goes to the control as given. Completion is signalled through the
        /// DocumentComplete event, not by this call returning.
        /// </summary>
        public virtual void Navigate(string url) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Navigate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Navigate(url);
        }
        
        /// <summary>
        /// Guarded forward with no arguments or result.
        /// </summary>
        public virtual void Span() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Span", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Span();
        }
        
        /// <summary>
        /// Paired with GoBack. Whether moving is possible is reported by the EnableForward and
        /// EnableBack events, so callers can enable their own buttons from those.
        /// </summary>
        public virtual void GoForward() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GoForward", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GoForward();
        }
        
        public virtual void GoBack() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GoBack", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GoBack();
        }
        
        /// <summary>
        /// Guarded forward with no arguments.
        /// </summary>
        public virtual void ReadFromCursor() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadFromCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ReadFromCursor();
        }
        
        /// <summary>
        /// Guarded forward with no arguments.
        /// </summary>
        public virtual void ShutUp() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShutUp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShutUp();
        }
        
        /// <summary>
        /// Guarded forward with no arguments.
        /// </summary>
        public virtual void PrintDoc() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintDoc", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintDoc();
        }
        
        /// <summary>
        /// Both out values are filled by the COM call. If ocx is null, the method throws before
        /// either is assigned, so callers must not use them after that exception.
        /// </summary>
        public virtual void GetZoomRange(out short min, out short max) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetZoomRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetZoomRange(out min, out max);
        }
        
        /// <summary>
        /// Passes both names to the control unchanged.
        /// </summary>
        public virtual void MoveCursorTo(string frameName, string elementName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MoveCursorTo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.MoveCursorTo(frameName, elementName);
        }
        
        /// <summary>
        /// AxHost calls this to hook up events. Any exception is swallowed so the control still
        /// loads, but then no events are ever raised to subscribers. It passes ocx, so it depends
        /// on AttachInterfaces having set it.
        /// </summary>
        protected override void CreateSink() {
            try {
                // The multicaster is created first because the connection below hands this exact
                // object to COM as the event receiver.
                this.eventMulticaster = new AxAccessibleHTMLCtrlEventMulticaster(this);
                // Advises the control's connection point for the _IAccessibleHTMLCtrlEvents
                // interface. The cookie is kept for DetachSink.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ACCESSIBLEHTMLLib._IAccessibleHTMLCtrlEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this to stop events. Errors are swallowed, including the case where the
        /// cookie was never created.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// GetOcx returns the underlying COM object, and the cast asks it for IAccessibleHTMLCtrl.
        /// If that fails, the exception is swallowed, ocx stays null, and every later member throws
        /// InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((ACCESSIBLEHTMLLib.IAccessibleHTMLCtrl)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Called only by the multicaster. The null check skips the call when nobody is subscribed,
        /// and the sender passed in is the host control itself.
        /// </summary>
        internal void RaiseOnDocumentComplete(object sender, _IAccessibleHTMLCtrlEvents_DocumentCompleteEvent e) {
            if ((this.DocumentCompleteEvent != null)) {
                this.DocumentCompleteEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern for the generic named event.
        /// </summary>
        internal void RaiseOnEvent(object sender, _IAccessibleHTMLCtrlEvents_EventEvent e) {
            if ((this.EventEvent != null)) {
                this.EventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Invokes SpeechStopped subscribers with the EventArgs built by the multicaster.
        /// </summary>
        internal void RaiseOnSpeechStopped(object sender, System.EventArgs e) {
            if ((this.SpeechStoppedEvent != null)) {
                this.SpeechStoppedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Passes on the int flag from the control unchanged.
        /// </summary>
        internal void RaiseOnEnableBack(object sender, _IAccessibleHTMLCtrlEvents_EnableBackEvent e) {
            if ((this.EnableBackEvent != null)) {
                this.EnableBackEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Mirror of RaiseOnEnableBack for the forward direction.
        /// </summary>
        internal void RaiseOnEnableForward(object sender, _IAccessibleHTMLCtrlEvents_EnableForwardEvent e) {
            if ((this.EnableForwardEvent != null)) {
                this.EnableForwardEvent(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Argument holder for DocumentComplete. It exposes a public field rather than deriving from
    /// EventArgs.
    /// </summary>
    public class _IAccessibleHTMLCtrlEvents_DocumentCompleteEvent {
        
        public string url;
        
        public _IAccessibleHTMLCtrlEvents_DocumentCompleteEvent(string url) {
            this.url = url;
        }
    }
    
    /// <summary>
    /// Carries the name string the control passed with its generic event.
    /// </summary>
    public class _IAccessibleHTMLCtrlEvents_EventEvent {
        
        public string eventName;
        
        public _IAccessibleHTMLCtrlEvents_EventEvent(string eventName) {
            this.eventName = eventName;
        }
    }
    
    /// <summary>
    /// Holds the int flag exactly as the control sent it. No conversion to bool is done.
    /// </summary>
    public class _IAccessibleHTMLCtrlEvents_EnableBackEvent {
        
        public int enableFlag;
        
        public _IAccessibleHTMLCtrlEvents_EnableBackEvent(int enableFlag) {
            this.enableFlag = enableFlag;
        }
    }
    
    /// <summary>
    /// Same shape as the EnableBack holder.
    /// </summary>
    public class _IAccessibleHTMLCtrlEvents_EnableForwardEvent {
        
        public int enableFlag;
        
        public _IAccessibleHTMLCtrlEvents_EnableForwardEvent(int enableFlag) {
            this.enableFlag = enableFlag;
        }
    }
    
    /// <summary>
    /// ClassInterfaceType.None stops a class interface from being generated, so COM sees only the
    /// implemented event interface when calling the sink.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxAccessibleHTMLCtrlEventMulticaster : ACCESSIBLEHTMLLib._IAccessibleHTMLCtrlEvents {
        
        /// <summary>
        /// The host control that receives every forwarded event and is reported as the sender.
        /// </summary>
        private AxAccessibleHTMLCtrl parent;
        
        public AxAccessibleHTMLCtrlEventMulticaster(AxAccessibleHTMLCtrl parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// Called by COM on the control's event. It wraps the url and passes the parent as sender,
        /// so handlers see the form control rather than this sink.
        /// </summary>
        public virtual void DocumentComplete(string url) {
            _IAccessibleHTMLCtrlEvents_DocumentCompleteEvent e = new _IAccessibleHTMLCtrlEvents_DocumentCompleteEvent(url);
            this.parent.RaiseOnDocumentComplete(this.parent, e);
        }
        
        /// <summary>
        /// Wraps the event name and forwards it through the parent's RaiseOnEvent.
        /// </summary>
        public virtual void Event(string eventName) {
            _IAccessibleHTMLCtrlEvents_EventEvent e = new _IAccessibleHTMLCtrlEvents_EventEvent(eventName);
            this.parent.RaiseOnEvent(this.parent, e);
        }
        
        /// <summary>
        /// The COM event has no arguments, so a fresh empty EventArgs is created for the standard
        /// handler signature.
        /// </summary>
        public virtual void SpeechStopped() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnSpeechStopped(this.parent, e);
        }
        
        /// <summary>
        /// Wraps the flag and forwards it unchanged.
        /// </summary>
        public virtual void EnableBack(int enableFlag) {
            _IAccessibleHTMLCtrlEvents_EnableBackEvent e = new _IAccessibleHTMLCtrlEvents_EnableBackEvent(enableFlag);
            this.parent.RaiseOnEnableBack(this.parent, e);
        }
        
        /// <summary>
        /// Same forwarding as EnableBack, through RaiseOnEnableForward.
        /// </summary>
        public virtual void EnableForward(int enableFlag) {
            _IAccessibleHTMLCtrlEvents_EnableForwardEvent e = new _IAccessibleHTMLCtrlEvents_EnableForwardEvent(enableFlag);
            this.parent.RaiseOnEnableForward(this.parent, e);
        }
    }
    
    /// <summary>
    /// Handler signatures follow the sender-plus-argument pattern, with the argument types above in
    /// place of EventArgs subclasses.
    /// </summary>
    public delegate void _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler(object sender, _IAccessibleHTMLCtrlEvents_DocumentCompleteEvent e);
    
    public delegate void _IAccessibleHTMLCtrlEvents_EnableBackEventHandler(object sender, _IAccessibleHTMLCtrlEvents_EnableBackEvent e);
    
    public delegate void _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler(object sender, _IAccessibleHTMLCtrlEvents_EnableForwardEvent e);
    
    public delegate void _IAccessibleHTMLCtrlEvents_EventEventHandler(object sender, _IAccessibleHTMLCtrlEvents_EventEvent e);
}
