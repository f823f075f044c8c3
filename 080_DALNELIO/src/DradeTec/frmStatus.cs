using System;
using System.Windows.Forms;

namespace DALNELIO.DradeTec
{
    /// <summary>
    /// Modal progress dialog shown while a transfer runs on the worker. The worker's completion
    /// closes it with CloseSuccessfully or CloseFromError, from whichever thread it runs on; the
    /// Cancel button closes it with DialogResult.Cancel.
    /// </summary>
    public partial class frmStatus : Form
    {
        private DialogResult m_CloseResult = DialogResult.None;

        public frmStatus()
        {
            InitializeComponent();
        }

        public string MessageCancel
        {
            get { return btnCancel.Text; }
            set { if (!string.IsNullOrEmpty(value)) btnCancel.Text = value; }
        }

        public string MessageStatus
        {
            get { return lblStatus.Text; }
            set { lblStatus.Text = value; }
        }

        public string MessageTitle
        {
            get { return Text; }
            set { Text = value; }
        }

        public int PercentDone
        {
            get { return prgDone.Value; }
            set { prgDone.Value = Math.Max(prgDone.Minimum, Math.Min(prgDone.Maximum, value)); }
        }

        public void CloseSuccessfully()
        {
            CloseWith(DialogResult.OK);
        }

        public void CloseFromError()
        {
            CloseWith(DialogResult.Abort);
        }

        /// <summary>
        /// A close asked for before the dialog is shown is kept and applied when it appears.
        /// </summary>
        private void CloseWith(DialogResult result)
        {
            bool created;
            lock (this)
            {
                m_CloseResult = result;
                created = IsHandleCreated;
            }
            if (created)
            {
                BeginInvoke(new MethodInvoker(delegate { DialogResult = result; }));
            }
        }

        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            DialogResult result;
            lock (this)
            {
                result = m_CloseResult;
            }
            if (result != DialogResult.None)
            {
                DialogResult = result;
            }
        }
    }
}
