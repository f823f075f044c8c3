/*
 * Handler signature for CurrentPageChanged, which receives a page number and is hidden from COM.
 */
using System.Runtime.InteropServices;
namespace THUMBNAILMANAGERLib
{
    [ComVisible(false)]
    public delegate void _DThumbnailManagerEvents_CurrentPageChangedEventHandler(int nPageNum);
}
