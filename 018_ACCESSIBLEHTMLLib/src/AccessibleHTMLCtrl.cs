/*
 * Declares the combined COM interface type. Its CoClass attribute makes "new AccessibleHTMLCtrl()"
 * create an AccessibleHTMLCtrlClass.
 */
namespace ACCESSIBLEHTMLLib
{
    using System.Runtime.InteropServices;

    [ComImport]
    [CoClass(typeof(AccessibleHTMLCtrlClass))]
    [Guid("6AE7EFCE-AC72-11D2-A7E1-00104B2BA6DC")]
    public interface AccessibleHTMLCtrl : IAccessibleHTMLCtrl, _IAccessibleHTMLCtrlEvents_Event, IAccessibleHTMLCtrlUI
    {
    }
}
