/*
 * Hosts a COM ActiveX control, identified by the class ID in its attributes and constructor, as a
 * Windows Forms control. Each public method first checks that the typed COM interface reference
 * exists. It then passes its arguments unchanged to the same-named interface method and returns
 * that result as-is. The reference is set in AttachInterfaces, which the AxHost base calls after
 * it creates the underlying control. Until that succeeds, every method throws
 * InvalidActiveXStateException. No other state is kept, so the meaning of each int or string
 * result is defined by the control itself.
 */
namespace AxGATEKEEPERLib {
    
    
    /// <summary>
    /// DesignTimeVisible lets the designer show the control, and the Clsid attribute names the COM
    /// class that AxHost instantiates; it must stay identical to the string passed to the base
    /// constructor.
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{e26686d0-de69-11d5-8735-000086403433}")]
    public class AxGatekeeperControl : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed view of the hosted control, null until AttachInterfaces casts GetOcx()
        /// successfully; it is the only state the wrappers read.
        /// </summary>
        private GATEKEEPERLib.IGatekeeperControl ocx;

        /// <summary>
        /// AxHost uses this class ID string to create the COM object when the control is created,
        /// so construction alone does not set ocx.
        /// </summary>
        public AxGatekeeperControl() : 
                base("e26686d0-de69-11d5-8735-000086403433") {
        }

        public virtual string GetProductName() {
            // This guard repeats in every wrapper. A call made before the control exists, or after
            // the cast in AttachInterfaces failed, raises InvalidActiveXStateException naming the
            // method and MethodInvoke instead of a NullReferenceException.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetProductName", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The string comes straight from the control and is neither trimmed nor checked here.
            string returnValue = this.ocx.GetProductName();
            return returnValue;
        }
        
        /// <summary>
        /// This overload takes no product name, while GetKeyCountEx further down takes one; the two
        /// reach different interface methods.
        /// </summary>
        public virtual int GetKeyCount() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetKeyCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.GetKeyCount();
            return returnValue;
        }
        
        /// <summary>
        /// sProductName and nCount go through without range checks, so zero, negative or oversized
        /// counts, and null or empty names, reach the control unchanged.
        /// </summary>
        public virtual int TakeKeyFromFloppy(string sProductName, int nCount) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TakeKeyFromFloppy", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.TakeKeyFromFloppy(sProductName, nCount);
            return returnValue;
        }
        
        /// <summary>
        /// Same argument shape as TakeKeyFromFloppy; the only difference is which interface method
        /// receives the call.
        /// </summary>
        public virtual int MoveKeyToFloppy(string sProductName, int nCount) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MoveKeyToFloppy", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.MoveKeyToFloppy(sProductName, nCount);
            return returnValue;
        }
        
        public virtual int GetMaxKeyCount() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMaxKeyCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.GetMaxKeyCount();
            return returnValue;
        }
        
        /// <summary>
        /// A null or empty sProductName is not rejected here; any handling of it happens inside the
        /// control.
        /// </summary>
        public virtual int GetInstalledKeyCount(string sProductName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetInstalledKeyCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.GetInstalledKeyCount(sProductName);
            return returnValue;
        }
        
        /// <summary>
        /// The int is returned exactly as produced, with no mapping to an enum or bool, so callers
        /// must compare it against values the control defines.
        /// </summary>
        public virtual int CheckFloppyDriveStatus() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CheckFloppyDriveStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.CheckFloppyDriveStatus();
            return returnValue;
        }
        
        public virtual int GetMagicNumber() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMagicNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.GetMagicNumber();
            return returnValue;
        }
        
        /// <summary>
        /// The only precondition this wrapper checks is that the control is attached; there is no
        /// confirmation step before the call is forwarded.
        /// </summary>
        public virtual int DestroyInstalledKeys(string sProductName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DestroyInstalledKeys", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.DestroyInstalledKeys(sProductName);
            return returnValue;
        }
        
        /// <summary>
        /// Dates and times travel as separate strings that this wrapper neither parses nor
        /// validates. A format the control does not expect passes through unchanged.
        /// </summary>
        public virtual int SaveCheckedOutNetLicense(string sUserName, int nLicType, string sOutDate, string sOutTime, string sExpDate, string sExpTime) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveCheckedOutNetLicense", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.SaveCheckedOutNetLicense(sUserName, nLicType, sOutDate, sOutTime, sExpDate, sExpTime);
            return returnValue;
        }
        
        /// <summary>
        /// The returned string is not split or parsed here; callers interpret its layout
        /// themselves.
        /// </summary>
        public virtual string GetCheckedOutNetLicense() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCheckedOutNetLicense", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue = this.ocx.GetCheckedOutNetLicense();
            return returnValue;
        }
        
        public virtual int RemoveCheckedOutNetLicense() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RemoveCheckedOutNetLicense", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.RemoveCheckedOutNetLicense();
            return returnValue;
        }
        
        /// <summary>
        /// Like the other yes/no-style queries below, this returns the raw int rather than a bool,
        /// so nonzero values are not normalized.
        /// </summary>
        public virtual int ServerLicensesValid() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ServerLicensesValid", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.ServerLicensesValid();
            return returnValue;
        }
        
        public virtual int ExpireCheckedOutNetLicense() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExpireCheckedOutNetLicense", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.ExpireCheckedOutNetLicense();
            return returnValue;
        }
        
        public virtual int IsCheckedOutNetLicenseExpired() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsCheckedOutNetLicenseExpired", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.IsCheckedOutNetLicenseExpired();
            return returnValue;
        }
        
        public virtual int ClientCCExists() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClientCCExists", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.ClientCCExists();
            return returnValue;
        }
        
        public virtual int ClientCCValid() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClientCCValid", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.ClientCCValid();
            return returnValue;
        }
        
        public virtual string GetClientCC() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetClientCC", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue = this.ocx.GetClientCC();
            return returnValue;
        }
        
        /// <summary>
        /// sNewData is forwarded as given; ClearClientCC is a separate call, and passing an empty
        /// string here is not turned into it.
        /// </summary>
        public virtual int SetClientCC(string sNewData) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetClientCC", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.SetClientCC(sNewData);
            return returnValue;
        }
        
        public virtual int ClearClientCC() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClearClientCC", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.ClearClientCC();
            return returnValue;
        }
        
        /// <summary>
        /// Seven of the eight parameters are strings, so swapping two of them still compiles and
        /// reaches the control in the wrong order. The positional order must match the interface
        /// exactly.
        /// </summary>
        public virtual string GenerateReturnCode(string sSystemCode, string sUserName, int nLicType, string sOutDate, string sOutTime, string sExpDate, string sExpTime, string sTermCode) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GenerateReturnCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue = this.ocx.GenerateReturnCode(sSystemCode, sUserName, nLicType, sOutDate, sOutTime, sExpDate, sExpTime, sTermCode);
            return returnValue;
        }
        
        /// <summary>
        /// ValidateLTGCode and ValidateReturnCode each take one code string and hand back the
        /// control's string result unparsed.
        /// </summary>
        public virtual string ValidateLTGCode(string sInCode) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ValidateLTGCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue = this.ocx.ValidateLTGCode(sInCode);
            return returnValue;
        }
        
        public virtual string ValidateReturnCode(string sInCode) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ValidateReturnCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue = this.ocx.ValidateReturnCode(sInCode);
            return returnValue;
        }
        
        /// <summary>
        /// This has the same arguments as SaveCheckedOutNetLicense plus sTermCode at the end; both
        /// remain callable and forward to different interface methods.
        /// </summary>
        public virtual int SaveCheckedOutNetLicenseEx(string sUserName, int nLicType, string sOutDate, string sOutTime, string sExpDate, string sExpTime, string sTermCode) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveCheckedOutNetLicenseEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.SaveCheckedOutNetLicenseEx(sUserName, nLicType, sOutDate, sOutTime, sExpDate, sExpTime, sTermCode);
            return returnValue;
        }
        
        /// <summary>
        /// This is the product-specific form of GetKeyCount, and GetMaxKeyCountEx below pairs with
        /// GetMaxKeyCount in the same way.
        /// </summary>
        public virtual int GetKeyCountEx(string sProductName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetKeyCountEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.GetKeyCountEx(sProductName);
            return returnValue;
        }
        
        public virtual int GetMaxKeyCountEx(string sProductName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMaxKeyCountEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.GetMaxKeyCountEx(sProductName);
            return returnValue;
        }
        
        public virtual string GetLDC() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetLDC", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue = this.ocx.GetLDC();
            return returnValue;
        }
        
        /// <summary>
        /// This returns nothing, so the wrapper reports no result or status to the caller.
        /// </summary>
        public virtual void SaveLDC(string strLDC) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveLDC", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SaveLDC(strLDC);
        }
        
        /// <summary>
        /// It mirrors TakeKeyFromFloppy in argument order and lack of validation, but calls a
        /// distinct interface method.
        /// </summary>
        public virtual int TakeStandaloneKeyFromFloppy(string sProductName, int nCount) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TakeStandaloneKeyFromFloppy", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.TakeStandaloneKeyFromFloppy(sProductName, nCount);
            return returnValue;
        }
        
        /// <summary>
        /// sEncryptedKeyInfo is passed through untouched; no decoding happens in this class.
        /// </summary>
        public virtual int GetKeyCountFromKeyInfoEx(string sProductName, string sEncryptedKeyInfo) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetKeyCountFromKeyInfoEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.GetKeyCountFromKeyInfoEx(sProductName, sEncryptedKeyInfo);
            return returnValue;
        }
        
        public virtual int GetMaxKeyCountFromKeyInfoEx(string sProductName, string sEncryptedKeyInfo) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMaxKeyCountFromKeyInfoEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue = this.ocx.GetMaxKeyCountFromKeyInfoEx(sProductName, sEncryptedKeyInfo);
            return returnValue;
        }
        
        /// <summary>
        /// The AxHost base calls this once the underlying control exists. Any exception from GetOcx
        /// or from the cast is caught and discarded, leaving ocx null, so the failure surfaces at
        /// the first wrapper call as InvalidActiveXStateException rather than here.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // GetOcx returns the raw COM object, and the cast to IGatekeeperControl gives the
                // typed interface that every wrapper method uses.
                this.ocx = ((GATEKEEPERLib.IGatekeeperControl)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }
}
