/*
 * Has the same signature as the AutoRotateProgress callback; ComVisible(false) keeps it out of
 * COM.
 */
namespace OCRINTERFACELib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _DOCRInterfaceEvents_AutoRotateProgressEventHandler(int pageNumber, int percentDone);
}
