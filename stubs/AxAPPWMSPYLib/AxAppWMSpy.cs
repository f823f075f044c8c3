// Stands in for the AppWMSpy ActiveX control's wrapper (AxAPPWMSPYLib.AxAppWMSpy): a plain Windows Forms
// control that raises AppActivated when the program becomes the active application again, that is,
// when one of its forms is activated while none of them was active.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxAPPWMSPYLib
{
    public class AxAppWMSpy : Control, ISupportInitialize
    {
        static bool appActive;
        Form form;

        public event EventHandler AppActivated;

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            Form f = FindForm();
            if (f == form) return;
            Unhook();
            form = f;
            if (form == null) return;
            form.Activated += FormActivated;
            form.Deactivate += FormDeactivate;
        }

        void Unhook()
        {
            if (form == null) return;
            form.Activated -= FormActivated;
            form.Deactivate -= FormDeactivate;
        }

        void FormActivated(object sender, EventArgs e)
        {
            if (appActive) return;
            appActive = true;
            AppActivated?.Invoke(this, EventArgs.Empty);
        }

        void FormDeactivate(object sender, EventArgs e)
        {
            // Another form of the program may be activated right after: look once the switch is over.
            if (form != null && form.IsHandleCreated)
                form.BeginInvoke((MethodInvoker)(() => { if (Form.ActiveForm == null) appActive = false; }));
        }

        protected override void Dispose(bool disposing)
        {
            Unhook();
            base.Dispose(disposing);
        }
    }
}
