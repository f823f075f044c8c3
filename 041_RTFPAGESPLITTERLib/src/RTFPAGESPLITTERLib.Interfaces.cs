using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RTFPAGESPLITTERLib
{
	/// <summary>
	/// The properties of the splitter control, with the DispIds its wrapper forwards them by.
	/// </summary>
	public partial interface _DRTFPageSplitter
	{
		[DispId(1)]
		double PageWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] set; }
		
		[DispId(2)]
		double PageHeight { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] set; }
		
		[DispId(7)]
		object LogicalPageNumbers { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(8)]
		object IDPositions { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(11)]
		object LinkSources { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(12)]
		object LinkTargets { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(13)]
		object Notes { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(14)]
		bool DAISYCompatibleHTMLExport { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] set; }
		
		[DispId(15)]
		bool MaintainNIMASData { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] set; }
		
		[DispId(16)]
		bool KeepUnusedLinkTargets { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] set; }
		
		[DispId(17)]
		bool KeepRTFBookmarks { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] set; }
		
	}

	public partial class RTFPageSplitterClass
	{
		[DispId(1)]
		public virtual extern double PageWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] set; }
		
		[DispId(2)]
		public virtual extern double PageHeight { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] set; }
		
		[DispId(7)]
		public virtual extern object LogicalPageNumbers { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(8)]
		public virtual extern object IDPositions { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(11)]
		public virtual extern object LinkSources { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(12)]
		public virtual extern object LinkTargets { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(13)]
		public virtual extern object Notes { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] [param: MarshalAs(UnmanagedType.Struct)] set; }
		
		[DispId(14)]
		public virtual extern bool DAISYCompatibleHTMLExport { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] set; }
		
		[DispId(15)]
		public virtual extern bool MaintainNIMASData { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] set; }
		
		[DispId(16)]
		public virtual extern bool KeepUnusedLinkTargets { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] set; }
		
		[DispId(17)]
		public virtual extern bool KeepRTFBookmarks { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] set; }
		
		public virtual extern event _DRTFPageSplitterEvents_PageExtractedEventHandler PageExtracted;
	}

	[ComImport]
	[Guid("F423116F-2D3D-4410-8589-2809E8C03847")]
	[CoClass(typeof(RTFPageSplitterClass))]
	public interface RTFPageSplitter : _DRTFPageSplitter, _DRTFPageSplitterEvents_Event
	{
	}

	[ComImport]
	[Guid("AEE38B10-8E5D-4EB9-BBEB-D6D759B6641E")]
	[CoClass(typeof(RTFPageSplitterObjClass))]
	public interface RTFPageSplitterObj : IRTFPageSplitterObj
	{
	}

	[ComImport]
	[Guid("02D7BEC6-FAF5-4C5D-B555-D1C1FC515CA4")]
	[CoClass(typeof(IDPOSITIONCOLLECTIONClass))]
	public interface IDPOSITIONCOLLECTION : IIDPositionCollection
	{
	}

	public partial class IDPOSITIONCOLLECTIONClass
	{
		[DispId(1)]
		public virtual extern int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }
	}

	[ComImport]
	[Guid("B4475703-2DC0-11D1-9CA9-444553540000")]
	[CoClass(typeof(STRINGCOLLECTIONClass))]
	public interface STRINGCOLLECTION : IStringCollection
	{
	}

	public partial class STRINGCOLLECTIONClass
	{
		[DispId(1)]
		public virtual extern int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }
	}

	/// <summary>
	/// One tagged element of the paginated document, as the collections' Item returns it: its
	/// name, tag, link target, enclosed text, and where it starts and ends (page and character
	/// positions). The files hold no IID or DispIds for it.
	/// </summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[Guid("86E33922-E958-48D7-AA56-71950496FEDA")]
	public interface IIDPosition
	{
		[DispId(1)]
		string Name { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(2)]
		string Tag { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(3)]
		int pageNumber { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] set; }

		[DispId(4)]
		int Position { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] set; }

		[DispId(5)]
		int EndPosition { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] set; }

		[DispId(6)]
		string HRef { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(7)]
		string EnclosedText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [param: MarshalAs(UnmanagedType.BStr)] set; }
	}

	[ComImport]
	[Guid("86E33922-E958-48D7-AA56-71950496FEDA")]
	[CoClass(typeof(IDPOSITIONClass))]
	public interface IDPOSITION : IIDPosition
	{
	}

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("A5AC1126-FB14-43D2-9965-20A17911C124")]
	public class IDPOSITIONClass : IIDPosition, IDPOSITION
	{
		[DispId(1)]
		public virtual extern string Name { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(2)]
		public virtual extern string Tag { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(3)]
		public virtual extern int pageNumber { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] set; }

		[DispId(4)]
		public virtual extern int Position { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] set; }

		[DispId(5)]
		public virtual extern int EndPosition { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] set; }

		[DispId(6)]
		public virtual extern string HRef { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(7)]
		public virtual extern string EnclosedText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [param: MarshalAs(UnmanagedType.BStr)] set; }
	}

	[ComEventInterface(typeof(_DRTFPageSplitterEvents), typeof(_DRTFPageSplitterEvents_EventProvider))]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ComVisible(false)]
	public interface _DRTFPageSplitterEvents_Event
	{
		event _DRTFPageSplitterEvents_PageExtractedEventHandler PageExtracted;
	}

	internal sealed partial class _DRTFPageSplitterEvents_EventProvider
	{
		event _DRTFPageSplitterEvents_PageExtractedEventHandler _DRTFPageSplitterEvents_Event.PageExtracted { add { add_PageExtracted(value); } remove { remove_PageExtracted(value); } }
	}

	/// <summary>
	/// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
	/// destructor): unadvise every sink still connected and release the connection point.
	/// </summary>
	internal sealed partial class _DRTFPageSplitterEvents_EventProvider
	{
		~_DRTFPageSplitterEvents_EventProvider()
		{
			Unadvise();
		}

		private void Unadvise()
		{
			lock (this)
			{
				if (m_ConnectionPoint == null) return;
				foreach (_DRTFPageSplitterEvents_SinkHelper eventSink in m_aEventSinkHelpers)
					m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
				Marshal.ReleaseComObject(m_ConnectionPoint);
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
			}
		}
	}
}
