/*
 * Hosts a COM ActiveX registration control on a Windows Forms surface and exposes its properties,
 * methods and one event to .NET callers. Through AxHost, AttachInterfaces stores the control's
 * interface in the ocx field. Every public property and method of AxRegistrationClient first
 * checks that field and throws InvalidActiveXStateException while it is null; otherwise it passes
 * its arguments and results straight through. For events, CreateSink registers an
 * AxRegistrationClientEventMulticaster as the COM connection-point sink. Its WebProgress callback
 * packs the three arguments into a _IRegistrationClientEvents_WebProgressEvent and passes it to
 * RaiseOnWebProgress, which invokes the delegates attached through the WebProgress event.
 */
namespace AxRegClient {
    using Microsoft.VisualC;
    using System.ComponentModel;
    using System.Drawing.Design;
    using System;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ClsidAttribute tells AxHost which COM class to create, and the constructor passes the same
    /// identifier string to the base class, so the two must stay identical. DefaultEvent makes
    /// WebProgress the handler the designer creates on double-click.
    /// </summary>
    [DefaultEvent("WebProgress")]
    [AxHost.ClsidAttribute("{fb9d84f1-4e21-11d6-a313-00600896052a}")]
    [DesignTimeVisible(true)]
    public class AxRegistrationClient : AxHost {
        
        /// <summary>
        /// Null until AttachInterfaces succeeds. Every forwarding member reads it, so it decides
        /// whether a call reaches the control or throws.
        /// </summary>
        private RegClient.IRegistrationClient ocx;
        
        /// <summary>
        /// Kept alive for as long as the connection is open, so the COM sink object stays
        /// referenced while the control can still call it.
        /// </summary>
        private AxRegistrationClientEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Written by CreateSink and read by DetachSink. It stays null if sink creation failed.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        public AxRegistrationClient() : 
                base("fb9d84f1-4e21-11d6-a313-00600896052a") {
        }
        
        /// <summary>
        /// The DispId values mirror the COM dispatch identifiers. Hidden together with
        /// Browsable(false) keeps the designer from showing or serializing a value that exists only
        /// inside the live COM object.
        /// </summary>
        [DispId(3)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual RegClient.Product Product {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Product", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Product;
            }
        }
        
        /// <summary>
        /// Unlike the other properties, this one is browsable but hidden from serialization. The
        /// property grid can show it, but it is never written into designer code, so it must be set
        /// at run time.
        /// </summary>
        [DispId(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string FileName {
            // If the control has not been attached, reading this throws rather than returning
            // null.
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FileName;
            }
            // The value is not cached here, so nothing is kept if the control is not yet attached:
            // the set throws instead.
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FileName = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
        [Browsable(false)]
        public virtual RegClient.Login Login {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Login", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Login;
            }
        }
        
        [Browsable(false)]
        [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual RegClient.Contact Contact {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Contact", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Contact;
            }
        }
        
        [DispId(15)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual RegClient.ADMIN_VALUE IsUserAdministrator {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("IsUserAdministrator", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IsUserAdministrator;
            }
        }
        
        /// <summary>
        /// Backing delegate for the WebProgress event. Null means no handlers, which
        /// RaiseOnWebProgress checks before invoking.
        /// </summary>
        private _IRegistrationClientEvents_WebProgressEventHandler WebProgressEvent;
        
        public event _IRegistrationClientEvents_WebProgressEventHandler WebProgress {
            // Lock-free add: the loop combines the handler with a snapshot of the field and swaps
            // it in only if the field still equals that snapshot. If another thread replaced the
            // field in between, CompareExchange returns the newer value and the loop retries with
            // it, so concurrent adds are never lost.
            add {
                _IRegistrationClientEvents_WebProgressEventHandler d;
				_IRegistrationClientEvents_WebProgressEventHandler WebProgress = this.WebProgressEvent;
                do {
					d = WebProgress;
                    _IRegistrationClientEvents_WebProgressEventHandler WebProgress2 = (_IRegistrationClientEvents_WebProgressEventHandler)System.Delegate.Combine(d, value);
                    WebProgress = System.Threading.Interlocked.CompareExchange(ref this.WebProgressEvent, WebProgress2, d);
				}
                while (((object)WebProgress != (object)d));
            }
            // Same compare-and-swap loop as add, but with Delegate.Remove. Removing a handler that
            // was never added leaves the list unchanged, and removing the last one leaves the
            // field null.
            remove {
                _IRegistrationClientEvents_WebProgressEventHandler d;
				_IRegistrationClientEvents_WebProgressEventHandler WebProgress = this.WebProgressEvent;
                do {
					d = WebProgress;
                    _IRegistrationClientEvents_WebProgressEventHandler WebProgress2 = (_IRegistrationClientEvents_WebProgressEventHandler)System.Delegate.Remove(d, value);
                    WebProgress = System.Threading.Interlocked.CompareExchange(ref this.WebProgressEvent, WebProgress2, d);
				}
                while (((object)WebProgress != (object)d));
            }
        }
        
        /// <summary>
        /// Like the other forwarding methods, the integer comes straight from the control, and its
        /// meaning is defined there.
        /// </summary>
        public virtual int get_IsRegistered(RegClient.PRODUCTCODE pc, string bstrVersion) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_IsRegistered", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.get_IsRegistered(pc, bstrVersion);
            return result;
        }
        
        public virtual string get_MachineCode(RegClient.PRODUCTCODE pc) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_MachineCode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string result = this.ocx.get_MachineCode(pc);
            return result;
        }
        
        public virtual int VerifySerialNumber(string serialNumber) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("VerifySerialNumber", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.VerifySerialNumber(serialNumber);
            return result;
        }
        
        public virtual void SubmitRegistration() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SubmitRegistration", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SubmitRegistration();
            return;
        }
        
        public virtual void SubmitLogin() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SubmitLogin", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SubmitLogin();
            return;
        }
        
        public virtual void SubmitContact() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SubmitContact", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SubmitContact();
            return;
        }
        
        public virtual void SubmitProduct() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SubmitProduct", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SubmitProduct();
            return;
        }
        
        /// <summary>
        /// The four arguments go to the control in the same order. Nothing here validates or trims
        /// the strings.
        /// </summary>
        public virtual int AssignRegistrationCode(RegClient.PRODUCTCODE pc, string bstrVersion, string bstrSN, string bstrNumber) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AssignRegistrationCode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.AssignRegistrationCode(pc, bstrVersion, bstrSN, bstrNumber);
            return result;
        }
        
        public virtual int get_IsEnabled(RegClient.PRODUCTCODE pc, string bstrVersion, RegClient.FEATURECODE lFeature) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_IsEnabled", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.get_IsEnabled(pc, bstrVersion, lFeature);
            return result;
        }
        
        public virtual int VerifySerialNumberEx(string serialNumber, RegClient.PRODUCTCODE pc, string bstrVersion, RegClient.VERSIONOPERATOR vOp) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("VerifySerialNumberEx", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.VerifySerialNumberEx(serialNumber, pc, bstrVersion, vOp);
            return result;
        }
        
        /// <summary>
        /// The control writes its status into the caller's lStatus variable through the ref
        /// parameter rather than returning a value.
        /// </summary>
        public virtual void AssignExtensionCode(RegClient.PRODUCTCODE pc, string bstrVersion, string bstrSN, string bstrNumber, ref int lStatus) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AssignExtensionCode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AssignExtensionCode(pc, bstrVersion, bstrSN, bstrNumber, ref lStatus);
            return;
        }
        
        public virtual int get_IsTrialExtended(RegClient.PRODUCTCODE pc, string bstrVersion) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_IsTrialExtended", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.get_IsTrialExtended(pc, bstrVersion);
            return result;
        }
        
        /// <summary>
        /// Only a version and serial number are passed; no product code is supplied to the control
        /// for this call.
        /// </summary>
        public virtual int ActivateFloppy(string bstrVersion, string bstrSN) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ActivateFloppy", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.ActivateFloppy(bstrVersion, bstrSN);
            return result;
        }
        
        public virtual int get_IsFeatureEnabledBySN(string bstrSN, RegClient.FEATURECODE lFeature) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_IsFeatureEnabledBySN", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.get_IsFeatureEnabledBySN(bstrSN, lFeature);
            return result;
        }
        
        /// <summary>
        /// AxHost calls this to connect the event sink. The multicaster must exist before the
        /// cookie, because the cookie registers that object with the control's connection point for
        /// the _IRegistrationClientEvents interface.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxRegistrationClientEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(RegClient._IRegistrationClientEvents));
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// Closes the connection opened by CreateSink. If cookie is null because CreateSink failed,
        /// the resulting exception is caught here, so teardown continues quietly.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// Casts the object AxHost created to the expected interface. If the cast or GetOcx throws,
        /// the exception is swallowed and ocx stays null, so every later property or method call
        /// raises InvalidActiveXStateException instead.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((RegClient.IRegistrationClient)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// Entry point used by the multicaster. Sender is the AxRegistrationClient control, not the
        /// sink object, so handlers see the form control. With no subscribers it does nothing.
        /// </summary>
        internal void RaiseOnWebProgress(object sender, _IRegistrationClientEvents_WebProgressEvent e) {
            if ((this.WebProgressEvent != null)) {
                this.WebProgressEvent(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Plain carrier for the WebProgress callback arguments. It uses public fields rather than
    /// properties and copies the three values exactly as the control supplied them.
    /// </summary>
    public class _IRegistrationClientEvents_WebProgressEvent {
        
        public RegClient.STATUS sts;
        
        public string text;
        
        public int lReason;
        
        public _IRegistrationClientEvents_WebProgressEvent(RegClient.STATUS sts, string text, int lReason) {
            this.sts = sts;
            this.text = text;
            this.lReason = lReason;
        }
    }
    
    /// <summary>
    /// ClassInterfaceType.None means COM sees only the implemented _IRegistrationClientEvents
    /// interface, which is what the connection point expects from a sink.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class AxRegistrationClientEventMulticaster : RegClient._IRegistrationClientEvents {
        
        /// <summary>
        /// Back-reference to the owning control, set once in the constructor. Every callback is
        /// routed to it.
        /// </summary>
        private AxRegistrationClient parent;
        
        public AxRegistrationClientEventMulticaster(AxRegistrationClient parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// Called by the COM control. A new event object is built for each callback, so handlers
        /// never share one instance between calls.
        /// </summary>
        public virtual void WebProgress(RegClient.STATUS sts, string text, int lReason) {
            _IRegistrationClientEvents_WebProgressEvent e = new _IRegistrationClientEvents_WebProgressEvent(sts, text, lReason);
            this.parent.RaiseOnWebProgress(this.parent, e);
        }
    }
    
    /// <summary>
    /// Signature for WebProgress handlers: the sender is the hosting control and e holds the
    /// status, text and reason from the callback.
    /// </summary>
    public delegate void _IRegistrationClientEvents_WebProgressEventHandler(object sender, _IRegistrationClientEvents_WebProgressEvent e);
}
