// Stands in for Microsoft.VisualBasic.Compatibility.VB6.Support of the VB6 compatibility library:
// the members that the parts call.
using System.Reflection;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

[assembly: AssemblyVersion("10.0.0.0")]

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    [StandardModule]
    public static class Support
    {
        /// <summary>The text of the list or combo box's item at Index, as VB6's List(Index) gave it.</summary>
        public static string GetItemString(Control Control, int Index)
        {
            if (Control is ComboBox cb) return cb.GetItemText(cb.Items[Index]);
            ListBox lb = (ListBox)Control;
            return lb.GetItemText(lb.Items[Index]);
        }
    }
}
