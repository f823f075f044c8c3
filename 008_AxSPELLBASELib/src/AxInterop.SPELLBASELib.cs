/*
 * Wraps an ActiveX control as a Windows Forms control so managed code can call it through
 * AxSpellBase. Every property and method first checks the ocx field and throws
 * InvalidActiveXStateException when it is null; otherwise it forwards the call to the COM
 * interface with the arguments unchanged. The AxHost base drives the lifecycle. AttachInterfaces
 * fills ocx from GetOcx, CreateSink registers an AxSpellBaseEventMulticaster on the control's
 * event connection point using ocx as the source, and DetachSink disconnects it. Until
 * AttachInterfaces has succeeded, every forwarding member throws.
 */
namespace AxSPELLBASELib {


    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{34e7e898-26ff-4d45-826c-0a04a650b806}")]
    public class AxSpellBase : System.Windows.Forms.AxHost {
        /// <summary>
        /// Typed COM interface of the hosted control. It is null after construction and stays null
        /// if the cast in AttachInterfaces throws. Every member's guard tests this field.
        /// </summary>
        private SPELLBASELib._DSpellBase ocx;

        /// <summary>
        /// Event sink object; CreateSink builds a fresh one each time it runs and ties it to this
        /// wrapper.
        /// </summary>
        private AxSpellBaseEventMulticaster eventMulticaster;

        /// <summary>
        /// Handle for the connection-point registration, kept so DetachSink can undo it.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// AxHost stores the class ID and creates the COM object from it later, so ocx is still
        /// null right after construction.
        /// </summary>
        public AxSpellBase() : 
                base("34e7e898-26ff-4d45-826c-0a04a650b806") {
        }

        /// <summary>
        /// Hidden stops the Forms designer from writing these properties into generated code, where
        /// reading them before the control exists would throw.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual int Count {
            get {
                // A null ocx means the ActiveX control has not been created or attached yet. The
                // exception names the member and whether it was a get, a set or a method call.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Count", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Count;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Count", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is forwarded as is; no range check is made on this side, so any limits
                // are left to the COM control.
                this.ocx.Count = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual int misspellingCount {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("misspellingCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.misspellingCount;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("misspellingCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.misspellingCount = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual int wordCount {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("wordCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.wordCount;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("wordCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // As with the other setters, a negative or zero value passes through unchecked.
                this.ocx.wordCount = value;
            }
        }

        
        public virtual void Clear() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Clear", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Clear();
        }

        
        /// <summary>
        /// A null string and negative page or position values are not rejected here; they go
        /// straight to the COM call.
        /// </summary>
        public virtual void AddMisspelling(string misspelling, int pageNumber, int charPosition) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddMisspelling", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AddMisspelling(misspelling, pageNumber, charPosition);
        }

        
        /// <summary>
        /// Returns the COM result untyped, so callers must cast it themselves.
        /// </summary>
        public virtual object GetFirstMisspelling() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetFirstMisspelling", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object retVal = this.ocx.GetFirstMisspelling();
            return retVal;
        }

        
        /// <summary>
        /// The wrapper keeps no cursor or position of its own, so whatever sequence this follows is
        /// held inside the COM control.
        /// </summary>
        public virtual object GetNextMisspelling() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetNextMisspelling", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object retVal = this.ocx.GetNextMisspelling();
            return retVal;
        }

        
        /// <summary>
        /// The page number is forwarded unchecked, as it is in InsertPage and RemovePage.
        /// </summary>
        public virtual void ClearPage(int pageNumber) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClearPage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ClearPage(pageNumber);
        }

        
        public virtual void InsertPage(int pageNumber) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertPage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InsertPage(pageNumber);
        }

        
        public virtual void RemovePage(int pageNumber) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RemovePage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RemovePage(pageNumber);
        }

        
        /// <summary>
        /// The string is passed through unchanged and the result comes back as an untyped object.
        /// </summary>
        public virtual object GetMisspelling(string misspelling) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMisspelling", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object retVal = this.ocx.GetMisspelling(misspelling);
            return retVal;
        }

        
        /// <summary>
        /// The wordCount parameter hides the wordCount property inside this method. The value goes
        /// to the COM call, not to the property setter.
        /// </summary>
        public virtual void SetPageWordCount(int pageNumber, int wordCount) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetPageWordCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetPageWordCount(pageNumber, wordCount);
        }

        
        public virtual void DeleteMisspelling(string misspelling) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteMisspelling", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DeleteMisspelling(misspelling);
        }

        
        /// <summary>
        /// Matches AddMisspelling on this side, with an extra tag integer forwarded unchanged.
        /// </summary>
        public virtual void AddMisspellingEx(string misspelling, int pageNumber, int charPosition, int tag) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddMisspellingEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AddMisspellingEx(misspelling, pageNumber, charPosition, tag);
        }

        
        /// <summary>
        /// The int comes straight from the COM call, and this wrapper caches nothing.
        /// </summary>
        public virtual int GetPageWordCount(int pageNumber) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPageWordCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetPageWordCount(pageNumber);
            return retVal;
        }

        
        public virtual int GetPageMisspellingCount(int pageNumber) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPageMisspellingCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetPageMisspellingCount(pageNumber);
            return retVal;
        }

        
        /// <summary>
        /// Adds a lang integer after the tag; both are forwarded as given.
        /// </summary>
        public virtual void AddMisspellingLang(string misspelling, int pageNumber, int charPosition, int tag, int lang) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddMisspellingLang", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AddMisspellingLang(misspelling, pageNumber, charPosition, tag, lang);
        }

        
        /// <summary>
        /// Takes the same lang integer as AddMisspellingLang, forwarded unchanged.
        /// </summary>
        public virtual void DeleteMisspellingLang(string misspelling, int lang) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteMisspellingLang", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DeleteMisspellingLang(misspelling, lang);
        }

        /// <summary>
        /// Needs ocx set first, because ocx is passed as the event source. Any exception, such as
        /// one from a null ocx or a missing connection point, is caught and ignored, so hosting
        /// carries on and cookie keeps its earlier value.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxSpellBaseEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(SPELLBASELib._DSpellBaseEvents));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Disconnects the registration made in CreateSink. If CreateSink never set cookie, the
        /// resulting exception is caught and ignored as well.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// AxHost calls this once the COM object exists, and the cast produces the typed interface
        /// every member uses. If the cast throws, the assignment never happens and the exception is
        /// discarded, so later calls hit the null guard.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((SPELLBASELib._DSpellBase)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }

    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated for COM. The control can reach
    /// this object only through the _DSpellBaseEvents interface it implements.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxSpellBaseEventMulticaster : SPELLBASELib._DSpellBaseEvents {

        /// <summary>
        /// Back-reference to the wrapper that created this sink in CreateSink.
        /// </summary>
        private AxSpellBase parent;

        public AxSpellBaseEventMulticaster(AxSpellBase parent) {
            this.parent = parent;
        }
    }
}
