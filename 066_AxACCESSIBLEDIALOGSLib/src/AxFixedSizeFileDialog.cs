/*
 * Wraps a second ActiveX control in an AxHost, exposing file-dialog style properties and two
 * methods, ShowOpen and ShowSave. The lifecycle is the same as for the other wrapper: the
 * constructor passes the class id, AxHost creates the object and calls AttachInterfaces to store
 * IFixedSizeFileDialog in ocx, and each member throws InvalidActiveXStateException while ocx is
 * null and otherwise forwards unchanged. Properties can be set before and read after ShowOpen or
 * ShowSave, and every read asks the control again because nothing is copied here.
 */
namespace AxACCESSIBLEDIALOGSLib {
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// The ClsidAttribute value must match the id string passed to the base constructor;
    /// DesignTimeVisible lets designers show the control.
    /// </summary>
    [System.Windows.Forms.AxHost.ClsidAttribute("{f4b94b76-6794-437f-b69c-cc886f659dc5}")]
    [System.ComponentModel.DesignTimeVisible(true)]
    public class AxFixedSizeFileDialog : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Null until AttachInterfaces succeeds, meaning the control is not yet attached or
        /// attachment failed. Only AttachInterfaces assigns it.
        /// </summary>
        private ACCESSIBLEDIALOGSLib.IFixedSizeFileDialog ocx;
        
        /// <summary>
        /// Only records the class id through the base constructor. ocx is still null afterwards, so
        /// members throw until AxHost has created the object and called AttachInterfaces.
        /// </summary>
        public AxFixedSizeFileDialog() : 
                base("f4b94b76-6794-437f-b69c-cc886f659dc5") {
        }
        
         /// <summary>
         /// The DispId must equal the control's number for this member. Hidden keeps the designer
         /// from generating code for the value, so it has to be set at run time after attachment.
         /// </summary>
         [DispId(1)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int CancelError {
            // Example: reading CancelError before attachment throws InvalidActiveXStateException
            // naming "CancelError" with kind PropertyGet. After attachment the int comes back from
            // the control unchanged.
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelError", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CancelError;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelError", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CancelError = value;
            }
        }
        
         [DispId(2)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string DefaultExt {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DefaultExt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefaultExt;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DefaultExt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DefaultExt = value;
            }
        }
        
         [DispId(3)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string DialogTitle {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DialogTitle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DialogTitle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DialogTitle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DialogTitle = value;
            }
        }
        
         [DispId(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string FileName {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FileName;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FileName = value;
            }
        }
        
         /// <summary>
         /// FileTitle has only a getter, so it cannot be assigned through this wrapper. Each read
         /// returns whatever the control reports at that moment.
         /// </summary>
         [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string FileTitle {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileTitle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FileTitle;
            }
        }
        
         [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string Filter {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Filter", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Filter;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Filter", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Filter = value;
            }
        }
        
         /// <summary>
         /// Forwarded as an int without a range check. The base it counts from and the handling of
         /// out-of-range values are left to the control.
         /// </summary>
         [DispId(7)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int FilterIndex {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FilterIndex", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FilterIndex;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FilterIndex", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FilterIndex = value;
            }
        }
        
         /// <summary>
         /// Passed as a single int. The wrapper neither combines nor validates individual bits.
         /// </summary>
         [DispId(8)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int Flags {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Flags", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Flags;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Flags", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Flags = value;
            }
        }
        
         [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string InitDir {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitDir", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.InitDir;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitDir", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.InitDir = value;
            }
        }
        
         /// <summary>
         /// DispId 12 must match the control's own number for LibDir; the values are not positional
         /// and must not be renumbered.
         /// </summary>
         [DispId(12)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string LibDir {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LibDir", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LibDir;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LibDir", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LibDir = value;
            }
        }

        /// <summary>
        /// Reports MethodInvoke as the kind when ocx is null. The call returns only when the
        /// control's ShowOpen returns, and any error it raises reaches the caller uncaught.
        /// </summary>
        public virtual void ShowOpen() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowOpen", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowOpen();
        }

        /// <summary>
        /// Same pattern as ShowOpen, reporting "ShowSave" in the exception when the control is not
        /// attached.
        /// </summary>
        public virtual void ShowSave() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowSave", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowSave();
        }
        
        protected override void AttachInterfaces() {
            try {
                // A failing GetOcx, or a cast that fails because the object does not implement
                // IFixedSizeFileDialog, is swallowed by the catch and leaves ocx null. The problem
                // then surfaces as InvalidActiveXStateException on the first member used.
                this.ocx = ((ACCESSIBLEDIALOGSLib.IFixedSizeFileDialog)(this.GetOcx()));
            }
            catch (System.Exception e) {
            }
        }
    }
}
