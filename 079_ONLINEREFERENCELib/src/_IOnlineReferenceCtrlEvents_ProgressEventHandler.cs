/*
 * Delegate type for Progress handlers: the site and a download count.
 */
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComVisible(false)]
	public delegate void _IOnlineReferenceCtrlEvents_ProgressEventHandler([MarshalAs(UnmanagedType.Interface)] ReferenceSite site, int downloaded);
}
