/*
 * Declares the dispatch-only event interface that the COM control calls back on. It covers two
 * completion events that carry an article, an error code and a message, a download count, and a
 * login request.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[Guid("D9187DB2-8F65-400A-A169-798CA2C2C6A6")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public interface _IOnlineReferenceCtrlEvents
	{
		/// <summary>
		/// SearchDone and GotArticle share one signature. They differ only in DispId, 1 versus 2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void SearchDone([MarshalAs(UnmanagedType.Interface)] ReferenceSite site, [MarshalAs(UnmanagedType.Interface)] article article, int err, [MarshalAs(UnmanagedType.BStr)] string errMsg);

		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GotArticle([MarshalAs(UnmanagedType.Interface)] ReferenceSite site, [MarshalAs(UnmanagedType.Interface)] article article, int err, [MarshalAs(UnmanagedType.BStr)] string errMsg);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Progress([MarshalAs(UnmanagedType.Interface)] ReferenceSite site, int downloaded);

		/// <summary>
		/// The three out parameters carry the handler's answer back to the control, which receives
		/// two BSTRs and a Boolean.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void RequestLogin([MarshalAs(UnmanagedType.Interface)] ReferenceSite site, int requestCount, [MarshalAs(UnmanagedType.BStr)] out string userName, [MarshalAs(UnmanagedType.BStr)] out string password, out bool Cancel);
	}
}
