/*
 * Wraps a COM page-splitting control so Windows Forms code can host it as a control.
 * AxRTFPageSplitter forwards each property and method straight to the control interface held in
 * ocx, and a separate sink object relays the control's page callbacks back as a .NET event. AxHost
 * calls AttachInterfaces to fill ocx, CreateSink to register the sink with the control's
 * connection point, and DetachSink to disconnect it. Each forwarding member throws
 * InvalidActiveXStateException while ocx is null, so nothing reaches the control before it is
 * attached. A callback goes from the multicaster into a _DRTFPageSplitterEvents_PageExtractedEvent
 * and then to subscribers through RaiseOnPageExtracted, with the wrapper as sender.
 */
namespace AxRTFPAGESPLITTERLib {
    using System;
    using System.Windows.Forms;
    using System.ComponentModel;
    using System.Drawing.Design;
    using System.ComponentModel.Design;
    using System.ComponentModel.Design.Serialization;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The ClsidAttribute repeats the class id given to the base constructor, so the two strings
    /// name the same COM class. DefaultEvent makes PageExtracted the event the designer wires up on
    /// double-click.
    /// </summary>
    [DefaultEvent("PageExtracted"), DesignTimeVisible(true), System.Windows.Forms.AxHost.ClsidAttribute("{d0c90c4d-499c-4229-8465-0324548ca26f}")]
    public class AxRTFPageSplitter : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed reference to the hosted control. It stays null until AttachInterfaces casts the
        /// result of GetOcx successfully, and every forwarding member checks it first.
        /// </summary>
        private RTFPAGESPLITTERLib._DRTFPageSplitter ocx;
        
        /// <summary>
        /// Sink object that CreateSink registers with the control's connection point. It holds a
        /// back reference to this wrapper so it can raise PageExtracted.
        /// </summary>
        private AxRTFPageSplitterEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Connection handle kept from CreateSink so that DetachSink can undo the registration. It
        /// is still null if CreateSink failed before the cookie was built.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Passes the class id to AxHost, which creates the control from it. No member is usable
        /// until the control exists and AttachInterfaces has run.
        /// </summary>
        public AxRTFPageSplitter() : 
                base("d0c90c4d-499c-4229-8465-0324548ca26f") {
        }
        
        /// <summary>
        /// Hidden serialization keeps the designer from writing this value into form code, where
        /// reading it before the control exists would throw. DispId 1 is the dispatch id the
        /// property has on the control.
        /// </summary>
        [DispId(1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double PageWidth {
            get {
                // Example: reading PageWidth on a form whose control has not been created leaves
                // ocx null. This line then throws with the name PageWidth and kind PropertyGet
                // instead of reaching the control.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageWidth;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageWidth = value;
            }
        }
        
        /// <summary>
        /// Same guarded pass-through as PageWidth, with dispatch id 2. The wrapper does not check
        /// that the value is positive or in any range.
        /// </summary>
        [DispId(2), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double PageHeight {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageHeight;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageHeight = value;
            }
        }
        
        /// <summary>
        /// Typed as object because the control exposes it as a variant. The wrapper itself does not
        /// inspect or convert the value in either direction.
        /// </summary>
        [DispId(7), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object LogicalPageNumbers {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LogicalPageNumbers", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LogicalPageNumbers;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LogicalPageNumbers", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LogicalPageNumbers = value;
            }
        }
        
        [DispId(8), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object IDPositions {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IDPositions", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IDPositions;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IDPositions", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.IDPositions = value;
            }
        }
        
        /// <summary>
        /// Same object pass-through as LogicalPageNumbers. Any structure the value has is defined
        /// by the control, not here.
        /// </summary>
        [DispId(11), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object LinkSources {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkSources", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LinkSources;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkSources", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LinkSources = value;
            }
        }
        
        [DispId(12), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object LinkTargets {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkTargets", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LinkTargets;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkTargets", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LinkTargets = value;
            }
        }
        
        [DispId(13), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object Notes {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Notes", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Notes;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Notes", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Notes = value;
            }
        }
        
        /// <summary>
        /// The boolean options from here on follow one pattern. The setter goes straight to the
        /// control and the getter reads back the control's current value, so the wrapper keeps no
        /// copy of its own.
        /// </summary>
        [DispId(14), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DAISYCompatibleHTMLExport {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DAISYCompatibleHTMLExport", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DAISYCompatibleHTMLExport;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DAISYCompatibleHTMLExport", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DAISYCompatibleHTMLExport = value;
            }
        }
        
        [DispId(15), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool MaintainNIMASData {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MaintainNIMASData", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MaintainNIMASData;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MaintainNIMASData", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MaintainNIMASData = value;
            }
        }
        
        [DispId(16), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool KeepUnusedLinkTargets {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeepUnusedLinkTargets", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.KeepUnusedLinkTargets;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeepUnusedLinkTargets", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.KeepUnusedLinkTargets = value;
            }
        }

        [DispId(17), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool KeepRTFBookmarks {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeepRTFBookmarks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.KeepRTFBookmarks;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeepRTFBookmarks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.KeepRTFBookmarks = value;
            }
        }
        
        /// <summary>
        /// Raised only by RaiseOnPageExtracted when the sink receives a callback. Handlers see the
        /// wrapper as sender.
        /// </summary>
        public event _DRTFPageSplitterEvents_PageExtractedEventHandler PageExtracted;

        /// <summary>
        /// All four paginate methods share this shape: check ocx, forward the arguments unchanged
        /// and return the control's result as an object. The wrapper never reads the three flags.
        /// PageExtracted handlers can run only if CreateSink connected the sink.
        /// </summary>
        public virtual object PaginateRTF(string rtf, bool returnStringCollection, bool firePageEvents, bool returnFileNames) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaginateRTF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object result;
            result = this.ocx.PaginateRTF(rtf, returnStringCollection, firePageEvents, returnFileNames);
            return result;
        }
        
        /// <summary>
        /// Takes a file name instead of text. The path is handed to the control as given, with no
        /// check here that the file exists.
        /// </summary>
        public virtual object PaginateRTFFile(string fileName, bool returnStringCollection, bool firePageEvents, bool returnFileNames) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaginateRTFFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object result;
            result = this.ocx.PaginateRTFFile(fileName, returnStringCollection, firePageEvents, returnFileNames);
            return result;
        }
        
        /// <summary>
        /// Same forwarding as PaginateRTF, with the HTML text passed unchanged.
        /// </summary>
        public virtual object PaginateHTML(string html, bool returnStringCollection, bool firePageEvents, bool returnFileNames) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaginateHTML", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object result;
            result = this.ocx.PaginateHTML(html, returnStringCollection, firePageEvents, returnFileNames);
            return result;
        }
        
        public virtual object PaginateHTMLFile(string fileName, bool returnStringCollection, bool firePageEvents, bool returnFileNames) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaginateHTMLFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object result;
            result = this.ocx.PaginateHTMLFile(fileName, returnStringCollection, firePageEvents, returnFileNames);
            return result;
        }
        
        /// <summary>
        /// Returns the control's string result directly. Both flags are passed through, so whether
        /// input and result hold text or paths is left to the control.
        /// </summary>
        public virtual string HTMLToRTF(string input, bool inputIsFileName, bool returnFileName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HTMLToRTF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string result;
            result = this.ocx.HTMLToRTF(input, inputIsFileName, returnFileName);
            return result;
        }
        
        /// <summary>
        /// Mirror of HTMLToRTF, with the same null check and the same pass-through of both flags.
        /// </summary>
        public virtual string RTFToHTML(string input, bool inputIsFileName, bool returnFileName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RTFToHTML", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string result;
            result = this.ocx.RTFToHTML(input, inputIsFileName, returnFileName);
            return result;
        }
        
        /// <summary>
        /// AxHost calls this to hook up events. It reads ocx, so it relies on AttachInterfaces
        /// having set it. Any exception is caught, which leaves the control usable but means
        /// PageExtracted is never raised.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxRTFPageSplitterEventMulticaster(this);
                // Registers the multicaster for the _DRTFPageSplitterEvents interface. The cookie
                // is stored because DetachSink needs it to undo the registration.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(RTFPAGESPLITTERLib._DRTFPageSplitterEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this to stop events. If cookie is null because CreateSink failed, the
        /// exception from Disconnect is caught, so teardown continues.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// If the cast below fails, the exception is caught and ocx stays null. Every later
        /// property or method call then throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((RTFPAGESPLITTERLib._DRTFPageSplitter)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Entry point used by the multicaster. It is internal, so only code in this assembly can
        /// raise the event.
        /// </summary>
        internal void RaiseOnPageExtracted(object sender, _DRTFPageSplitterEvents_PageExtractedEvent e) {
            // With no subscribers the callback is dropped. The null check avoids invoking an event
            // that has no delegate.
            if (this.PageExtracted != null) this.PageExtracted(sender, e);
        }
    }

    /// <summary>
    /// Carries one callback's arguments as public fields: the page number and the rtf text, exactly
    /// as the control supplied them.
    /// </summary>
    public class _DRTFPageSplitterEvents_PageExtractedEvent {
        public int pageNumber;
        public string rtf;
        public _DRTFPageSplitterEvents_PageExtractedEvent(int pageNumber, string rtf) {
            this.pageNumber = pageNumber;
            this.rtf = rtf;
        }
    }
    /// <summary>
    /// ClassInterfaceType.None means COM sees only the _DRTFPageSplitterEvents interface this class
    /// implements, which is what the connection point calls into.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxRTFPageSplitterEventMulticaster : RTFPAGESPLITTERLib._DRTFPageSplitterEvents {
        
        private AxRTFPageSplitter parent;
        
        /// <summary>
        /// The parent is fixed at construction. CreateSink passes the wrapper that owns this sink.
        /// </summary>
        public AxRTFPageSplitterEventMulticaster( AxRTFPageSplitter parent) {
            this.parent = parent;
        }

        /// <summary>
        /// Called by the control for each page callback. Example: a call with pageNumber 3 and some
        /// rtf text becomes an event object holding 3 and that text. Handlers receive it with the
        /// wrapper as sender, not this sink.
        /// </summary>
        public virtual void PageExtracted(int pageNumber, string rtf) {
            _DRTFPageSplitterEvents_PageExtractedEvent e = new _DRTFPageSplitterEvents_PageExtractedEvent(pageNumber, rtf);
            parent.RaiseOnPageExtracted(parent, e);
        }
    }

    /// <summary>
    /// Handler signature for PageExtracted. Sender is the AxRTFPageSplitter that the multicaster
    /// passes in.
    /// </summary>
    public delegate void _DRTFPageSplitterEvents_PageExtractedEventHandler(object sender, _DRTFPageSplitterEvents_PageExtractedEvent e);
}
