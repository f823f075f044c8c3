/*
 * Hosts an ActiveX control, named by its class id, in a Windows Forms AxHost so managed code can
 * place it on a form and call it. AttachInterfaces stores the control's COM interface in ocx. The
 * three public methods forward to that interface and throw InvalidActiveXStateException while it
 * is null. CreateSink connects an event sink to the control's event interface and keeps the
 * cookie, which DetachSink later uses to disconnect it.
 */
namespace AxCHMINDEXLib {

    [System.Windows.Forms.AxHost.ClsidAttribute("{5df41371-9097-4c71-9ccf-c58e8ad17f84}")]
    [System.ComponentModel.DesignTimeVisible(true)]
    public class AxCHMIndexCtrl : System.Windows.Forms.AxHost {

        private CHMINDEXLib.ICHMIndexCtrl ocx;

        private AxCHMIndexCtrlEventMulticaster eventMulticaster;

        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Passes the same class id as the attribute; AxHost uses it to create the underlying
        /// control.
        /// </summary>
        public AxCHMIndexCtrl() : 
                base("5df41371-9097-4c71-9ccf-c58e8ad17f84") {
        }

        public virtual void IndexCHMFile(string chmFile, string outputIndex) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IndexCHMFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.IndexCHMFile(chmFile, outputIndex);
        }

        public virtual CHMINDEXLib.CHMPages SearchCHMFile(string chmFile, string searchSpec) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchCHMFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's CHMPages result as it comes back, without wrapping it.
            CHMINDEXLib.CHMPages pRet = this.ocx.SearchCHMFile(chmFile, searchSpec);
            return pRet;
        }

        public virtual void EnsureIndexExists(string chmFile) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnsureIndexExists", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnsureIndexExists(chmFile);
        }

        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxCHMIndexCtrlEventMulticaster(this);
                // The cookie is the only handle to this connection, so DetachSink depends on it
                // being stored here.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(CHMINDEXLib._ICHMIndexCtrlEvents));
            }
            catch (System.Exception ) {
            }
        }

        protected override void DetachSink() {
            try {
                // If CreateSink failed before setting the cookie, this call throws and the
                // exception is caught.
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }

        protected override void AttachInterfaces() {
            try {
                // If the cast fails, the exception is caught and ocx stays null, so every later
                // method call throws InvalidActiveXStateException.
                this.ocx = ((CHMINDEXLib.ICHMIndexCtrl)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
    }

    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxCHMIndexCtrlEventMulticaster : CHMINDEXLib._ICHMIndexCtrlEvents {

        /// <summary>
        /// The owning host passed in at construction.
        /// </summary>
        private AxCHMIndexCtrl parent;

        public AxCHMIndexCtrlEventMulticaster(AxCHMIndexCtrl parent) {
            this.parent = parent;
        }
    }
}
