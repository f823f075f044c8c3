// Stands in for the KeyCapture ActiveX control's wrapper (AxKEYCAPTURELib.AxKeyCapture): a plain Windows
// Forms control that, while Enable is set, raises KeyDownEvent/KeyUpEvent for the keys pressed in the
// program's own windows, before the focused window gets them.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxKEYCAPTURELib
{
    public class _DKeyCaptureEvents_KeyDownEvent
    {
        public short keyCode;
        public short shift;

        public _DKeyCaptureEvents_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _DKeyCaptureEvents_KeyUpEvent
    {
        public short keyCode;
        public short shift;

        public _DKeyCaptureEvents_KeyUpEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public delegate void _DKeyCaptureEvents_KeyDownEventHandler(object sender, _DKeyCaptureEvents_KeyDownEvent e);
    public delegate void _DKeyCaptureEvents_KeyUpEventHandler(object sender, _DKeyCaptureEvents_KeyUpEvent e);

    public class AxKeyCapture : Control, ISupportInitialize, IMessageFilter
    {
        const int WM_KEYDOWN = 0x100, WM_KEYUP = 0x101, WM_SYSKEYDOWN = 0x104, WM_SYSKEYUP = 0x105;

        bool suppress;

        public AxKeyCapture()
        {
            Application.AddMessageFilter(this);
        }

        public event _DKeyCaptureEvents_KeyDownEventHandler KeyDownEvent;
        public event _DKeyCaptureEvents_KeyUpEventHandler KeyUpEvent;

        /// <summary>Whether keys are reported.</summary>
        public bool Enable { get; set; } = true;

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        /// <summary>Keeps the key being reported from the focused window.</summary>
        public void SuppressKey()
        {
            suppress = true;
        }

        public void BeginInit() { }
        public void EndInit() { }

        bool IMessageFilter.PreFilterMessage(ref Message m)
        {
            int msg = m.Msg;
            if (!Enable || IsDisposed || (msg != WM_KEYDOWN && msg != WM_SYSKEYDOWN && msg != WM_KEYUP && msg != WM_SYSKEYUP))
                return false;
            short keyCode = (short)(m.WParam.ToInt64() & 0xFFFF);
            // The VB shift mask: 1 Shift, 2 Ctrl, 4 Alt.
            Keys modifiers = Control.ModifierKeys;
            short shift = (short)(((modifiers & Keys.Shift) != 0 ? 1 : 0) | ((modifiers & Keys.Control) != 0 ? 2 : 0) | ((modifiers & Keys.Alt) != 0 ? 4 : 0));
            suppress = false;
            if (msg == WM_KEYDOWN || msg == WM_SYSKEYDOWN)
                KeyDownEvent?.Invoke(this, new _DKeyCaptureEvents_KeyDownEvent(keyCode, shift));
            else
                KeyUpEvent?.Invoke(this, new _DKeyCaptureEvents_KeyUpEvent(keyCode, shift));
            return suppress;
        }

        protected override void Dispose(bool disposing)
        {
            Application.RemoveMessageFilter(this);
            base.Dispose(disposing);
        }
    }
}
