/*
 * Delegate type for SearchDone handlers, matching the COM event's parameters and marshalling.
 */
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComVisible(false)]
	public delegate void _IOnlineReferenceCtrlEvents_SearchDoneEventHandler([MarshalAs(UnmanagedType.Interface)] ReferenceSite site, [MarshalAs(UnmanagedType.Interface)] article article, int err, [MarshalAs(UnmanagedType.BStr)] string errMsg);
}
