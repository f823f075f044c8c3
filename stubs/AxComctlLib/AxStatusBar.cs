// Stands in for the common controls' StatusBar ActiveX wrapper (AxComctlLib.AxStatusBar): a Windows Forms
// status bar whose panels are reached by 1-based number as Panels.ControlDefault(n), made as needed.
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace ComctlLib
{
    public class Panel
    {
        readonly StatusBarPanel panel;

        internal Panel(StatusBarPanel panel)
        {
            this.panel = panel;
        }

        public string Text
        {
            get { return panel.Text; }
            set { panel.Text = value; }
        }
    }

    public class Panels
    {
        readonly StatusBar bar;

        internal Panels(StatusBar bar)
        {
            this.bar = bar;
        }

        /// <summary>The panel numbered index (from 1); the panels up to it are added when missing.</summary>
        [IndexerName("ControlDefault")]
        public Panel this[object index]
        {
            get
            {
                int n = System.Convert.ToInt32(index);
                while (bar.Panels.Count < n)
                    bar.Panels.Add(new StatusBarPanel { AutoSize = StatusBarPanelAutoSize.Spring });
                return new Panel(bar.Panels[n - 1]);
            }
        }
    }
}

namespace AxComctlLib
{
    public class AxStatusBar : StatusBar, ISupportInitialize
    {
        public AxStatusBar()
        {
            ShowPanels = true;
            Panels = new ComctlLib.Panels(this);
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public new ComctlLib.Panels Panels { get; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
