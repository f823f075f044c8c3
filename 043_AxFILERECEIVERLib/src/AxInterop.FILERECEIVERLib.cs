/*
 * Hosts an ActiveX control in Windows Forms. AxFileReceiverCtrl gets the control's interface when
 * the host attaches, passes AcceptImages calls on to it, and subscribes a multicaster to the
 * control's COM event interface. When the control fires OpenRequest, the multicaster packs
 * fileName and deleteWhenDone into an event object and raises the wrapper's own OpenRequest event,
 * with the wrapper as sender. AcceptImages works only after AttachInterfaces has set the interface
 * field.
 */
namespace AxFILERECEIVERLib {
    [System.ComponentModel.DefaultEvent("OpenRequest")]
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{c51d9daf-0802-4405-80bb-b64d9259f85d}")]
    public class AxFileReceiverCtrl : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Stays null if the cast in AttachInterfaces fails, because that exception is swallowed;
        /// AcceptImages then throws InvalidActiveXStateException.
        /// </summary>
        private FILERECEIVERLib.IFileReceiverCtrl ocx;
        
        private AxFileReceiverCtrlEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Set by CreateSink and disconnected by DetachSink; any exception while disconnecting,
        /// including one from a cookie that was never set, is swallowed.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        public AxFileReceiverCtrl() : 
                base("c51d9daf-0802-4405-80bb-b64d9259f85d") {
        }
        
        public event _IFileReceiverCtrlEvents_OpenRequestEventHandler OpenRequest;
        
        public virtual void AcceptImages(string executableName, bool acceptBW, bool acceptGray, bool acceptRGB) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AcceptImages", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AcceptImages(executableName, acceptBW, acceptGray, acceptRGB);
        }
        
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxFileReceiverCtrlEventMulticaster(this);
                // Registers the multicaster at the control's connection point for the event
                // interface, so the control's events reach the multicaster's OpenRequest; a
                // failure here leaves the wrapper without events.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(FILERECEIVERLib._IFileReceiverCtrlEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((FILERECEIVERLib.IFileReceiverCtrl)(this.GetOcx()));
            }
            catch (System.Exception  ) {
            }
        }
        
        internal void RaiseOnOpenRequest(object sender, _IFileReceiverCtrlEvents_OpenRequestEvent e) {
            // With no subscribers, the request is dropped.
            if ((this.OpenRequest != null)) {
                this.OpenRequest(sender, e);
            }
        }
    }
    
    public class _IFileReceiverCtrlEvents_OpenRequestEvent {
        
        public string fileName;
        
        public bool deleteWhenDone;
        
        public _IFileReceiverCtrlEvents_OpenRequestEvent(string fileName, bool deleteWhenDone) {
            this.fileName = fileName;
            this.deleteWhenDone = deleteWhenDone;
        }
    }
    
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxFileReceiverCtrlEventMulticaster : FILERECEIVERLib._IFileReceiverCtrlEvents {
        
        private AxFileReceiverCtrl parent;
        
        public AxFileReceiverCtrlEventMulticaster(AxFileReceiverCtrl parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// The control calls this through the connection point.
        /// </summary>
        public virtual void OpenRequest(string fileName, bool deleteWhenDone) {
            _IFileReceiverCtrlEvents_OpenRequestEvent e = new _IFileReceiverCtrlEvents_OpenRequestEvent(fileName, deleteWhenDone);
            this.parent.RaiseOnOpenRequest(this.parent, e);
        }
    }
    
    public delegate void _IFileReceiverCtrlEvents_OpenRequestEventHandler(object sender, _IFileReceiverCtrlEvents_OpenRequestEvent e);
}
