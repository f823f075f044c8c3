/*
 * Has the same signature as the AsyncRecognitionHint callback, and the hint text is marshaled as a
 * BSTR.
 */
namespace OCRINTERFACELib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _DOCRInterfaceEvents_AsyncRecognitionHintEventHandler(int pageNumber, [MarshalAs(UnmanagedType.BStr)] string hint);
}
