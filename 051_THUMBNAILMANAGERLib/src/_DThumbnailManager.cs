/*
 * Declares the dispatch interface that drives the thumbnail control. Each call goes through
 * IDispatch by the listed DispId rather than through a vtable slot, so the DispId values must
 * match the control's dispatch table and the member order does not matter. The FHidden flag keeps
 * the interface out of type-library browsing, and ThumbnailManagerClass implements it with the
 * same DispIds.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace THUMBNAILMANAGERLib
{
	[ComImport]
	[Guid("DCF6CA54-E97D-11D1-B890-00104B2BA6E6")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
	public interface _DThumbnailManager
	{
		/// <summary>
		/// The DispIds here run from 2 to 13 without gaps. Changing one sends the call to a
		/// different member of the control.
		/// </summary>
		[DispId(2)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void CreateThumbnail(int hSrcDC, [MarshalAs(UnmanagedType.IDispatch)] object pPage);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void SetCurrentPage(int nCurrentPage);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		bool DisplayThumbnails([MarshalAs(UnmanagedType.IDispatch)] object pPageCollection, int nCurrentPage);

		/// <summary>
		/// DisplayThumbnails and DisplayFileThumbnails are the only members here that return a
		/// value, a bool from the control; every other member returns nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(5)]
		bool DisplayFileThumbnails([MarshalAs(UnmanagedType.BStr)] string sDirName, [MarshalAs(UnmanagedType.BStr)] string sExtension, [MarshalAs(UnmanagedType.BStr)] string sCurrentFile, [MarshalAs(UnmanagedType.IDispatch)] object pCurrentPages, bool bAllowCreate);

		[DispId(6)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void DirectionAction(int nDirection, bool bPressed);

		[DispId(7)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void ButtonAction(int nButtonID, bool bPressed);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(8)]
		void SetPageText([MarshalAs(UnmanagedType.BStr)] string sText);

		[DispId(9)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void SetPageOffset(int nPageOffset);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(10)]
		void CreateThumbnailFromBitmap([MarshalAs(UnmanagedType.Interface)] stdole.StdPicture pOriginalBitmap, [MarshalAs(UnmanagedType.IDispatch)] object pPage, int bHalfSizeSource);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(11)]
		void SetPoorPage(int nPoorPage);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(12)]
		void SetToolTipInfo(int nPage, int nConfidence);

		/// <summary>
		/// This method takes its picture as a late-bound IDispatch object, whereas
		/// CreateThumbnailFromBitmap requires a StdPicture interface.
		/// </summary>
		[DispId(13)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void CreateThumbnailFromComPic([MarshalAs(UnmanagedType.IDispatch)] object pComPic, [MarshalAs(UnmanagedType.IDispatch)] object pPage, int bHalfSizeSource);
	}
}
