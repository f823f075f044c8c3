/*
 * Wraps an ActiveX control in a Windows Forms AxHost so managed code can place it on a form and
 * call it. The base constructor passes the control's class id, and once the host creates the
 * control, AttachInterfaces casts the live object to IPatcherCtrl and stores it in ocx. Every
 * public member forwards to ocx and throws InvalidActiveXStateException while ocx is still null,
 * so calls only work after the control has been created and attached.
 */
namespace AxPATCHERLib {
    using System;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using System.ComponentModel;


    /// <summary>
    /// AxHost Wrapper for ActiveX Control Class: 'AxPATCHERLib.AxPatcherCtrl'
    /// </summary>
    [DesignTimeVisibleAttribute(true), AxHost.ClsidAttribute("{00822113-46EC-4A2D-938E-C49DE4DA1856}")]
    public class AxPatcherCtrl : AxHost {
        /// <summary>
        /// Set only by AttachInterfaces; it stays null until then, or if the cast there fails.
        /// </summary>
        private PATCHERLib.IPatcherCtrl ocx;
        
        public AxPatcherCtrl() : 
                base("00822113-46EC-4A2D-938E-C49DE4DA1856") {
        }

        /// <summary>
        /// Hidden from the property grid and kept out of designer-generated code, because reading
        /// it needs a running control.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), DispId(4), Browsable(false)]
        public virtual PATCHERLib.PatchIDs InstalledPatchIDs {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InstalledPatchIDs", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.InstalledPatchIDs;
            }
        }

        public virtual void MoveFile(string existing, string destination) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MoveFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.MoveFile(existing, destination);
        }
        
        public virtual void DeleteFile(string filename) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DeleteFile(filename);
        }

        public virtual int CompareFileVersions(string file1, string file2) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CompareFileVersions", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The value is passed back exactly as the control returns it; this wrapper gives it no
            // meaning of its own.
            int CompareFileVersions_ret = default(int);
            CompareFileVersions_ret = this.ocx.CompareFileVersions(file1, file2);
            return CompareFileVersions_ret;
        }
        
        public virtual void GetPatchControlMutex() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPatchControlMutex", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetPatchControlMutex();
        }
        
        /// <summary>
        /// AxHost calls this once the underlying control exists. Any exception from the cast is
        /// swallowed, which leaves ocx null so later calls raise InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((PATCHERLib.IPatcherCtrl)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
    }
}
