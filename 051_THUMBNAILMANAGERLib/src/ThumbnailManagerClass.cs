/*
 * Exposes the thumbnail-manager control as a creatable managed class whose members have no managed
 * body: the runtime carries out every method call and event subscription against the underlying
 * COM object. The methods mirror _DThumbnailManager with the same DispIds, so a call through the
 * class and a call through that interface reach the same dispatch member. The events mirror
 * _DThumbnailManagerEvents, and their notifications reach subscribers as the delegate types
 * declared alongside it.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace THUMBNAILMANAGERLib
{
	/// <summary>
	/// ComImport with this class GUID lets `new` create the COM object. The type-library flags mark
	/// the class as creatable, licensed and a control, and ComSourceInterfaces names the interface
	/// its events arrive on.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("dcf6ca56-e97d-11d1-b890-00104b2ba6e6")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
	[ComSourceInterfaces("THUMBNAILMANAGERLib._DThumbnailManagerEvents\0\0")]
	public class ThumbnailManagerClass : _DThumbnailManager, ThumbnailManager, _DThumbnailManagerEvents_Event
	{
		/// <summary>
		/// These events are extern, so the runtime routes adding and removing a handler; no code in
		/// this class does it.
		/// </summary>
		public virtual extern event _DThumbnailManagerEvents_PageSelectedEventHandler PageSelected;

		public virtual extern event _DThumbnailManagerEvents_FileSelectedEventHandler FileSelected;

		public virtual extern event _DThumbnailManagerEvents_NewFileEventHandler NewFile;

		public virtual extern event _DThumbnailManagerEvents_DeletePageEventHandler DeletePage;

		public virtual extern event _DThumbnailManagerEvents_CurrentPageChangedEventHandler CurrentPageChanged;

		/// <summary>
		/// The source device-context handle is passed as a 32-bit int, and the page object is
		/// marshaled as an IDispatch pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(2)]
		public virtual extern void CreateThumbnail(int hSrcDC, [MarshalAs(UnmanagedType.IDispatch)] object pPage);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern void SetCurrentPage(int nCurrentPage);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool DisplayThumbnails([MarshalAs(UnmanagedType.IDispatch)] object pPageCollection, int nCurrentPage);

		/// <summary>
		/// The directory, the extension and the current file each cross to the control as a BSTR,
		/// and the control returns a bool.
		/// </summary>
		[DispId(5)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool DisplayFileThumbnails([MarshalAs(UnmanagedType.BStr)] string sDirName, [MarshalAs(UnmanagedType.BStr)] string sExtension, [MarshalAs(UnmanagedType.BStr)] string sCurrentFile, [MarshalAs(UnmanagedType.IDispatch)] object pCurrentPages, bool bAllowCreate);

		[DispId(6)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void DirectionAction(int nDirection, bool bPressed);

		[DispId(7)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void ButtonAction(int nButtonID, bool bPressed);

		[DispId(8)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SetPageText([MarshalAs(UnmanagedType.BStr)] string sText);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(9)]
		public virtual extern void SetPageOffset(int nPageOffset);

		/// <summary>
		/// bHalfSizeSource is an int and not a bool like bAllowCreate, so callers pass a numeric
		/// flag. The picture crosses as a COM interface pointer.
		/// </summary>
		[DispId(10)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void CreateThumbnailFromBitmap([MarshalAs(UnmanagedType.Interface)] stdole.StdPicture pOriginalBitmap, [MarshalAs(UnmanagedType.IDispatch)] object pPage, int bHalfSizeSource);

		[DispId(11)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SetPoorPage(int nPoorPage);

		[DispId(12)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SetToolTipInfo(int nPage, int nConfidence);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(13)]
		public virtual extern void CreateThumbnailFromComPic([MarshalAs(UnmanagedType.IDispatch)] object pComPic, [MarshalAs(UnmanagedType.IDispatch)] object pPage, int bHalfSizeSource);
	}
}
