// Stands in for the PageManager ActiveX control's wrapper (AxFILESYSTEMLib.AxPageManager): a plain Windows Forms
// control with the calls 089 makes. The page file format belongs to the control's own server, which is not
// available here, so making or opening a page file is refused.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using FILESYSTEMLib;

namespace AxFILESYSTEMLib
{
    public class AxPageManager : Control, ISupportInitialize
    {
        public KESIFILE CreateNewFile() => throw new NotSupportedException("Page files need the page manager's own server, which is not available here.");

        public KESIFILE OpenFile(string fileName, bool readOnly, string password) => throw new NotSupportedException("Page files need the page manager's own server, which is not available here.");

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
