/*
 * Has the same signature as RequestPDFPassword; its two ref parameters carry the handler's answer
 * back, with the password as a BSTR.
 */
namespace OCRINTERFACELib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _DOCRInterfaceEvents_RequestPDFPasswordEventHandler(bool ownerNeeded, bool retry, ref bool isResultValid, [MarshalAs(UnmanagedType.BStr)] ref string password);
}
