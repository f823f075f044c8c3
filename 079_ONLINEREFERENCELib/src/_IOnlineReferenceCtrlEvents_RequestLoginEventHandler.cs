/*
 * Delegate type for RequestLogin handlers, which answer through three out parameters.
 */
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComVisible(false)]
	public delegate void _IOnlineReferenceCtrlEvents_RequestLoginEventHandler([MarshalAs(UnmanagedType.Interface)] ReferenceSite site, int requestCount, [MarshalAs(UnmanagedType.BStr)] out string userName, [MarshalAs(UnmanagedType.BStr)] out string password, out bool Cancel);
}
