/*
 * Declares managed bindings for a COM ActiveX component: a coclass whose methods are carried out
 * by the native object, the dispatch interface listing the same members, and helpers for
 * subscribing to its events through COM connection points. Calls on DCManipulatorClass go through
 * the runtime-callable wrapper to the native implementation, so no method here has a managed body.
 * The event provider views the same wrapper as an IConnectionPointContainer and locates one
 * connection point in Init. Device contexts and colors cross the boundary as 32-bit integers, and
 * pictures as stdole IPictureDisp interfaces.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace DCMANIPULATORLib
{
	/// <summary>
	/// Exposed to COM with no generated class interface and hidden in the type library, so COM
	/// clients see only the event interface it implements.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _DDCManipulatorEvents_SinkHelper : _DDCManipulatorEvents
	{
		/// <summary>
		/// Under the IConnectionPoint protocol a cookie identifies one advise connection and is
		/// what Unadvise needs to end it; it is public so the provider can read and set it
		/// directly.
		/// </summary>
		public int m_dwCookie;

		internal _DDCManipulatorEvents_SinkHelper()
		{
			// Zero here means no connection has been recorded for this sink yet.
			m_dwCookie = 0;
		}
	}

	internal sealed partial class _DDCManipulatorEvents_EventProvider : _DDCManipulatorEvents_Event, IDisposable
	{
		/// <summary>
		/// The component's wrapper viewed through IConnectionPointContainer; it is set once in the
		/// constructor and used by Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Stays null until Init runs, because the constructor only stores the container.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Must run before any sink is connected. If FindConnectionPoint fails, the managed
		/// ComTypes signature raises a COMException, and neither m_ConnectionPoint nor the list is
		/// assigned.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			// FindConnectionPoint takes the GUID by reference, so it needs a local variable.
			Guid riid = new Guid("6688A6CA-6ED7-11D0-9EDD-444553540000");
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			// The list is created here rather than in the constructor, so it exists only after
			// Init.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// The cast throws InvalidCastException if the wrapped object does not support
		/// IConnectionPointContainer. No connection point is looked up here.
		/// </summary>
		public _DDCManipulatorEvents_EventProvider(object RCWObject)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCWObject;
		}

		/// <summary>
		/// Unadvise runs first, so connections end before finalization is suppressed. Suppressing
		/// it stops the runtime from running a finalizer for an object that has already been
		/// disposed.
		/// </summary>
		public void Dispose()
		{
			Unadvise();
			GC.SuppressFinalize(this);
		}
	}

	[Guid("6688A6CB-6ED7-11D0-9EDD-444553540000")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
	[ComSourceInterfaces("DCMANIPULATORLib._DDCManipulatorEvents\0\0")]
	[ComImport]
	public partial class DCManipulatorClass : _DDCManipulator, DCManipulator, _DDCManipulatorEvents_Event
	{
		/// <summary>
		/// The class is ComImport with extern InternalCall members, so each call is sent to the
		/// native component. Its DispIds 8 to 25 match those on _DDCManipulator one for one;
		/// changing either side breaks dispatch. Rectangles are passed top, left, bottom, right,
		/// which differs from the left, top, right, bottom order of a Win32 RECT.
		/// </summary>
		[DispId(8)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: ComAliasName("stdole.IPictureDisp")]
		public virtual extern IPictureDisp CreatePicture([In] int hSrcDC, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int nDesiredHeight);

		/// <summary>
		/// Takes no device context and returns a plain int, so only the source rectangle and
		/// desired height reach the native side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(9)]
		public virtual extern int CalculatePictureWidth([In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int nDesiredHeight);

		/// <summary>
		/// Both hSrcDC and hDestDC are device-context handles passed as 32-bit ints and are not
		/// marshaled as handles.
		/// </summary>
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void FitBlitToDestination([In] int hSrcDC, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int hDestDC);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(11)]
		public virtual extern void SetDestinationSize([In] int nDestWidth, [In] int nDestHeight);

		/// <summary>
		/// The string is sent as a BSTR, so the native side receives a length-prefixed COM string
		/// that the marshaler allocates and frees.
		/// </summary>
		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void FitDisplayText([MarshalAs(UnmanagedType.BStr)][In] string sText, [In] int hDestDC);

		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void SetColors([In] int nForeColor, [In] int nBackColor);

		[DispId(14)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void InvertPixels([In] int hSrcDC);

		/// <summary>
		/// Here the rectangle leads and the string and device context follow. The two bools are
		/// marshaled with the default rules for this COM call, and their position after the handle
		/// must match the type library.
		/// </summary>
		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void RectFitDisplayText([In] int nTop, [In] int nLeft, [In] int nBottom, [In] int nRight, [MarshalAs(UnmanagedType.BStr)][In] string sText, [In] int hDestDC, [In] bool bEraseBkgd, [In] bool bEraseWithBlack);

		[DispId(16)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void UpdateTextDisplay([In] int hDestDC);

		[DispId(17)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void UpdateImageDisplay([In] int hSrcDC, [In] int hDestDC);

		[DispId(18)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void ClearBuffers();

		/// <summary>
		/// Unlike CreatePicture, this takes both a desired height and a desired width.
		/// </summary>
		[return: ComAliasName("stdole.IPictureDisp")]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(19)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IPictureDisp CreateThumbnail([In] int hSrcDC, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int nDesiredHeight, [In] int nDesiredWidth);

		/// <summary>
		/// Takes an existing IPictureDisp as input instead of a device context, and marshals it as
		/// a COM interface pointer in both directions.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[return: ComAliasName("stdole.IPictureDisp")]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(20)]
		public virtual extern IPictureDisp CreateThumbnailPicture([MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")][In] IPictureDisp picSource, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int nDesiredHeight, [In] int nDesiredWidth);

		[DispId(21)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: ComAliasName("stdole.IPictureDisp")]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IPictureDisp FitBlitToDestinationPicture([MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")][In] IPictureDisp picSource, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight);

		[DispId(22)]
		[return: ComAliasName("stdole.IPictureDisp")]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern IPictureDisp FitDisplayTextPicture([MarshalAs(UnmanagedType.BStr)][In] string sText);

		[DispId(23)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void InvertPixelsPicture([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp picSource);

		[DispId(24)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: ComAliasName("stdole.IPictureDisp")]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IPictureDisp UpdateImageDisplayPicture([MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")][In] IPictureDisp picSource);

		/// <summary>
		/// Takes no arguments and returns an IPictureDisp marshaled as an interface; the result
		/// depends only on state held by the native object.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(25)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: ComAliasName("stdole.IPictureDisp")]
		public virtual extern IPictureDisp UpdateTextDisplayPicture();
	}

	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("6688A6C9-6ED7-11D0-9EDD-444553540000")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public partial interface _DDCManipulator
	{
		/// <summary>
		/// _DDCManipulator is a pure dispatch interface (InterfaceIsIDispatch), so each call is
		/// made through IDispatch::Invoke using the DispId, not a vtable slot. Member order here
		/// therefore does not matter, but the DispIds must match the component's type library.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: ComAliasName("stdole.IPictureDisp")]
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(8)]
		IPictureDisp CreatePicture([In] int hSrcDC, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int nDesiredHeight);

		/// <summary>
		/// Returns a plain int with no picture wrapper, unlike the other methods that take a source
		/// rectangle.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(9)]
		int CalculatePictureWidth([In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int nDesiredHeight);

		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		void FitBlitToDestination([In] int hSrcDC, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int hDestDC);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(11)]
		void SetDestinationSize([In] int nDestWidth, [In] int nDestHeight);

		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		void FitDisplayText([MarshalAs(UnmanagedType.BStr)][In] string sText, [In] int hDestDC);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(13)]
		void SetColors([In] int nForeColor, [In] int nBackColor);

		[DispId(14)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		void InvertPixels([In] int hSrcDC);

		/// <summary>
		/// Parameter order must match the native method exactly, because dispatch arguments are
		/// passed by position.
		/// </summary>
		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		void RectFitDisplayText([In] int nTop, [In] int nLeft, [In] int nBottom, [In] int nRight, [MarshalAs(UnmanagedType.BStr)][In] string sText, [In] int hDestDC, [In] bool bEraseBkgd, [In] bool bEraseWithBlack);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(16)]
		void UpdateTextDisplay([In] int hDestDC);

		[DispId(17)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		void UpdateImageDisplay([In] int hSrcDC, [In] int hDestDC);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(18)]
		void ClearBuffers();

		[DispId(19)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: ComAliasName("stdole.IPictureDisp")]
		[return: MarshalAs(UnmanagedType.Interface)]
		IPictureDisp CreateThumbnail([In] int hSrcDC, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int nDesiredHeight, [In] int nDesiredWidth);

		[return: ComAliasName("stdole.IPictureDisp")]
		[DispId(20)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IPictureDisp CreateThumbnailPicture([MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")][In] IPictureDisp picSource, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight, [In] int nDesiredHeight, [In] int nDesiredWidth);

		[return: ComAliasName("stdole.IPictureDisp")]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(21)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IPictureDisp FitBlitToDestinationPicture([MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")][In] IPictureDisp picSource, [In] int nSrcTop, [In] int nSrcLeft, [In] int nSrcBottom, [In] int nSrcRight);

		[DispId(22)]
		[return: ComAliasName("stdole.IPictureDisp")]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		IPictureDisp FitDisplayTextPicture([MarshalAs(UnmanagedType.BStr)][In] string sText);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(23)]
		void InvertPixelsPicture([ComAliasName("stdole.IPictureDisp")][MarshalAs(UnmanagedType.Interface)][In] IPictureDisp picSource);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: ComAliasName("stdole.IPictureDisp")]
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(24)]
		IPictureDisp UpdateImageDisplayPicture([MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")][In] IPictureDisp picSource);

		/// <summary>
		/// The last member, with DispId 25, which matches the highest DispId on DCManipulatorClass.
		/// </summary>
		[return: ComAliasName("stdole.IPictureDisp")]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(25)]
		IPictureDisp UpdateTextDisplayPicture();
	}
}
