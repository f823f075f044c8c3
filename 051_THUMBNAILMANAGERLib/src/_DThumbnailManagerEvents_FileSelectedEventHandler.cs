/*
 * Handler signature for FileSelected, whose file name arrives as a BSTR; the type is hidden from
 * COM.
 */
using System.Runtime.InteropServices;

namespace THUMBNAILMANAGERLib
{
    [ComVisible(false)]
    public delegate void _DThumbnailManagerEvents_FileSelectedEventHandler([MarshalAs(UnmanagedType.BStr)] string sFileName);
}
