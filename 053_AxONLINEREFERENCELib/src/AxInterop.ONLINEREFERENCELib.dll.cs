/*
 * Hosts a COM control, identified by its class id, as a Windows Forms control. It exposes one
 * read-only property and relays four COM events as .NET events. AttachInterfaces casts the hosted
 * object to IOnlineReferenceCtrl and stores it in ocx, and CreateSink depends on that field.
 * CreateSink then connects an AxOnlineReferenceCtrlEventMulticaster to the control's event
 * interface. Each COM callback on the multicaster builds an argument object and passes it to a
 * Raise method, which calls the subscribed handlers with the wrapper as sender. DetachSink
 * disconnects that connection.
 */
namespace AxONLINEREFERENCELib {
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Security.Permissions;
    using System;
    using System.ComponentModel.Design;
    using System.Windows.Forms;
    using System.Drawing.Design;

    [System.Windows.Forms.AxHost.ClsidAttribute("{7e180733-f905-47c6-b731-cb67e4d3000f}")]
    [DesignTimeVisibleAttribute(true)]
    [DefaultEvent("SearchDone")]
    public class AxOnlineReferenceCtrl : System.Windows.Forms.AxHost {
        /// <summary>
        /// Holds the control's interface, set only by AttachInterfaces; stays null before that or
        /// when the cast fails.
        /// </summary>
        private ONLINEREFERENCELib.IOnlineReferenceCtrl ocx;

        /// <summary>
        /// Receives the COM event calls; this field keeps it referenced while the connection is
        /// live.
        /// </summary>
        private AxOnlineReferenceCtrlEventMulticaster eventMulticaster;

        /// <summary>
        /// Connection handle that DetachSink disconnects; remains null if CreateSink failed, and
        /// the resulting exception in DetachSink is swallowed.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Passes the same class id as the ClsidAttribute, so AxHost creates that COM object.
        /// </summary>
        public AxOnlineReferenceCtrl() : 
                base("7e180733-f905-47c6-b731-cb67e4d3000f") {
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1)]
        [BrowsableAttribute(false)]
        public virtual ONLINEREFERENCELib.ReferenceSites ReferenceSites {
            get {
                // Before interfaces are attached, or after a failed cast, reading the property
                // raises the standard AxHost invalid-state exception instead of a null
                // dereference.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReferenceSites", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ReferenceSites;
            }
        }

        public event _IOnlineReferenceCtrlEvents_SearchDoneEventHandler SearchDone;

        public event _IOnlineReferenceCtrlEvents_GotArticleEventHandler GotArticle;

        public event _IOnlineReferenceCtrlEvents_ProgressEventHandler Progress;

        public event _IOnlineReferenceCtrlEvents_RequestLoginEventHandler RequestLogin;

        /// <summary>
        /// Any failure is swallowed, so the control still works but none of the four events will
        /// ever be raised.
        /// </summary>
        protected override void CreateSink() {
            try {
                eventMulticaster = new AxOnlineReferenceCtrlEventMulticaster(this);
                cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, eventMulticaster, typeof(ONLINEREFERENCELib._IOnlineReferenceCtrlEvents));
            }
            catch (System.Exception) {
            }
        }

        protected override void DetachSink() {
            try {
                cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// A failed cast is swallowed and leaves ocx null, which later makes ReferenceSites throw.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((ONLINEREFERENCELib.IOnlineReferenceCtrl)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Does nothing when no handler is subscribed; the multicaster calls this with the wrapper,
        /// not the COM object, as sender.
        /// </summary>
        internal void RaiseOnSearchDone(object sender, _IOnlineReferenceCtrlEvents_SearchDoneEvent e) {
            if ((this.SearchDone != null)) {
                this.SearchDone(sender, e);
            }
        }

        internal void RaiseOnGotArticle(object sender, _IOnlineReferenceCtrlEvents_GotArticleEvent e) {
            if ((this.GotArticle != null)) {
                this.GotArticle(sender, e);
            }
        }

        internal void RaiseOnProgress(object sender, _IOnlineReferenceCtrlEvents_ProgressEvent e) {
            if ((this.Progress != null)) {
                this.Progress(sender, e);
            }
        }

        internal void RaiseOnRequestLogin(object sender, _IOnlineReferenceCtrlEvents_RequestLoginEvent e) {
            if ((this.RequestLogin != null)) {
                this.RequestLogin(sender, e);
            }
        }
    }

    public class _IOnlineReferenceCtrlEvents_SearchDoneEvent {

        public ONLINEREFERENCELib.ReferenceSite site;

        public ONLINEREFERENCELib.article article;

        /// <summary>
        /// The error code and message are passed on from the COM callback unchanged; this code
        /// gives them no meaning.
        /// </summary>
        public int err;

        public string errMsg;

        public  _IOnlineReferenceCtrlEvents_SearchDoneEvent(ONLINEREFERENCELib.ReferenceSite site, ONLINEREFERENCELib.article article, int err, string errMsg) {
            this.site = site;
            this.article = article;
            this.err = err;
            this.errMsg = errMsg;
        }
    }

    public class _IOnlineReferenceCtrlEvents_GotArticleEvent {

        public ONLINEREFERENCELib.ReferenceSite site;

        public ONLINEREFERENCELib.article article;

        public int err;

        public string errMsg;

        public  _IOnlineReferenceCtrlEvents_GotArticleEvent(ONLINEREFERENCELib.ReferenceSite site, ONLINEREFERENCELib.article article, int err, string errMsg) {
            this.site = site;
            this.article = article;
            this.err = err;
            this.errMsg = errMsg;
        }
    }

    public class _IOnlineReferenceCtrlEvents_ProgressEvent {

        public ONLINEREFERENCELib.ReferenceSite site;

        /// <summary>
        /// The count comes straight from the COM Progress callback; nothing here checks or scales
        /// it.
        /// </summary>
        public int downloaded;

        public  _IOnlineReferenceCtrlEvents_ProgressEvent(ONLINEREFERENCELib.ReferenceSite site, int downloaded) {
            this.site = site;
            this.downloaded = downloaded;
        }
    }

    /// <summary>
    /// Unlike the other argument classes, handlers write to this one: the multicaster reads
    /// userName, password and cancel back after the handlers return.
    /// </summary>
    public class _IOnlineReferenceCtrlEvents_RequestLoginEvent {

        public ONLINEREFERENCELib.ReferenceSite site;

        public int requestCount;

        public string userName;

        public string password;

        /// <summary>
        /// Left unset by the constructor, so it reads false, and both strings read null, unless a
        /// handler assigns them.
        /// </summary>
        public bool cancel;

        public  _IOnlineReferenceCtrlEvents_RequestLoginEvent(ONLINEREFERENCELib.ReferenceSite site, int requestCount) {
            this.site = site;
            this.requestCount = requestCount;
        }
    }

    /// <summary>
    /// With ClassInterfaceType.None, COM sees only the implemented event interface, which the
    /// connection point needs.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxOnlineReferenceCtrlEventMulticaster : ONLINEREFERENCELib._IOnlineReferenceCtrlEvents {

        private AxOnlineReferenceCtrl parent;

        public  AxOnlineReferenceCtrlEventMulticaster(AxOnlineReferenceCtrl parent) {
            this.parent = parent;
        }

        public virtual void SearchDone(ONLINEREFERENCELib.ReferenceSite site, ONLINEREFERENCELib.article article, int err, string errMsg) {
            _IOnlineReferenceCtrlEvents_SearchDoneEvent e = new _IOnlineReferenceCtrlEvents_SearchDoneEvent(site, article, err, errMsg);
            parent.RaiseOnSearchDone(parent, e);
        }

        public virtual void GotArticle(ONLINEREFERENCELib.ReferenceSite site, ONLINEREFERENCELib.article article, int err, string errMsg) {
            _IOnlineReferenceCtrlEvents_GotArticleEvent e = new _IOnlineReferenceCtrlEvents_GotArticleEvent(site, article, err, errMsg);
            parent.RaiseOnGotArticle(parent, e);
        }

        public virtual void Progress(ONLINEREFERENCELib.ReferenceSite site, int downloaded) {
            _IOnlineReferenceCtrlEvents_ProgressEvent e = new _IOnlineReferenceCtrlEvents_ProgressEvent(site, downloaded);
            parent.RaiseOnProgress(parent, e);
        }

        /// <summary>
        /// The out values are copied from e after every handler has run, so with several handlers
        /// the last assignment wins. With none subscribed, the control receives null, null and
        /// false.
        /// </summary>
        public virtual void RequestLogin(ONLINEREFERENCELib.ReferenceSite site, int requestCount, out string userName, out string password, out bool cancel) {
            _IOnlineReferenceCtrlEvents_RequestLoginEvent e = new _IOnlineReferenceCtrlEvents_RequestLoginEvent(site, requestCount);
            parent.RaiseOnRequestLogin(parent, e);
            userName = e.userName;
            password = e.password;
            cancel = e.cancel;
        }
    }

    /// <summary>
    /// Each delegate takes the wrapper as sender and the matching argument object, which carries
    /// the COM callback's parameters.
    /// </summary>
    public delegate void _IOnlineReferenceCtrlEvents_SearchDoneEventHandler(object sender, _IOnlineReferenceCtrlEvents_SearchDoneEvent e);

    public delegate void _IOnlineReferenceCtrlEvents_GotArticleEventHandler(object sender, _IOnlineReferenceCtrlEvents_GotArticleEvent e);

    public delegate void _IOnlineReferenceCtrlEvents_ProgressEventHandler(object sender, _IOnlineReferenceCtrlEvents_ProgressEvent e);

    public delegate void _IOnlineReferenceCtrlEvents_RequestLoginEventHandler(object sender, _IOnlineReferenceCtrlEvents_RequestLoginEvent e);
}
