/*
 * Hosts an ActiveX control, identified by a fixed CLSID, as a Windows Forms control through
 * AxHost. AxHost calls AttachInterfaces to fetch the underlying COM object into ocx, and calls
 * CreateSink and DetachSink to connect and disconnect an event sink on the control's event
 * interface. Each public method checks that ocx has been set, then forwards its arguments to the
 * COM object and returns any result unchanged. The multicaster class is the sink object and keeps
 * a reference to the hosting control.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxREFERENCELINKERLib
{
    [System.Windows.Forms.AxHost.Clsid("{418c2b05-82f1-11d2-b890-00104b2ba6e6}")]
    [DesignTimeVisible(true)]
    public class AxReferenceLinker : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// Set only by AttachInterfaces; it stays null before the control is created or if the cast
        /// there fails, and then every forwarding method throws.
        /// </summary>
        private REFERENCELINKERLib._DReferenceLinker ocx = null;
        private AxReferenceLinkerEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Holds the connection made in CreateSink so that DetachSink can disconnect it.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie = null;

        /// <summary>
        /// Passes the same CLSID as the attribute so that AxHost creates that COM class.
        /// </summary>
        public AxReferenceLinker() : base("418c2b05-82f1-11d2-b890-00104b2ba6e6")
        {}

        public virtual void OpenReference(string pWord)
        {
            // Reported as a method invoke, so the exception names the member called while no COM
            // object was attached.
            if (ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException(
                    "OpenReference",
                    System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke
                );
            }
            ocx.OpenReference(pWord);
        }

        public virtual void SetLanguage(int nNewLanguage)
        {
            if (ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException(
                    "SetLanguage",
                    System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke
                );
            }
            ocx.SetLanguage(nNewLanguage);
        }

        public virtual void OpenDefinition(string pWord)
        {
            if (ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException(
                    "OpenDefinition",
                    System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke
                );
            }
            ocx.OpenDefinition(pWord);
        }

        public virtual bool LinkToEncarta(int nLangID, int nEncartaVerID)
        {
            if (ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException(
                    "LinkToEncarta",
                    System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke
                );
            }
            // The control's boolean result is passed back to the caller as is.
            bool retVal  = ocx.LinkToEncarta(nLangID, nEncartaVerID);
            return retVal;
        }
    
        protected override void CreateSink() 
        {
            try {
                eventMulticaster = new AxReferenceLinkerEventMulticaster(this);
                // Uses ocx, so it relies on AttachInterfaces having set it first; the typeof
                // argument names the event interface the sink is connected for.
                cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(REFERENCELINKERLib._DReferenceLinkerEvents));
            }
            catch (System.Exception) {
            }
        }
    
        protected override void DetachSink() 
        {
            try {
                cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }
    
        protected override void AttachInterfaces() 
        {
            try {
                ocx = (REFERENCELINKERLib._DReferenceLinker) this.GetOcx();
            }
            catch (System.Exception) {
            }
        }
    

    }




    [ClassInterface(ClassInterfaceType.None)]
    public class AxReferenceLinkerEventMulticaster : REFERENCELINKERLib._DReferenceLinkerEvents
    {
        private AxReferenceLinker parent;

        public AxReferenceLinkerEventMulticaster(AxReferenceLinker parent)
        {
            this.parent = parent;
        }

    }
}
