/*
 * Handler signature for NewFile, which takes no arguments and is hidden from COM.
 */
using System.Runtime.InteropServices;

namespace THUMBNAILMANAGERLib
{
    [ComVisible(false)]
    public delegate void _DThumbnailManagerEvents_NewFileEventHandler();
}
