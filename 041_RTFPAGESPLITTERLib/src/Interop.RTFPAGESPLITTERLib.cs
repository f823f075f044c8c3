/*
 * Declares managed bindings for a COM type library that paginates RTF and HTML text or files and
 * converts between the two formats, plus dispatch interfaces for position and string collections.
 * The imported members have no bodies: the runtime forwards each call to the COM object by its
 * DispId, so these numbers must match the server's. Page results can also arrive as PageExtracted
 * callbacks. Subscribing a delegate makes the event provider find the server's connection point,
 * wrap the delegate in a sink helper and register it with Advise, keeping the cookie it returns.
 * Unsubscribing reverses this and releases the connection point once the last sink is gone.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RTFPAGESPLITTERLib
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
	[Guid("D0C90C4D-499C-4229-8465-0324548CA26F")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("RTFPAGESPLITTERLib._DRTFPageSplitterEvents\0\0")]
	public partial class RTFPageSplitterClass : _DRTFPageSplitter, RTFPageSplitter, _DRTFPageSplitterEvents_Event
	{
		/// <summary>
		/// The three flags pass straight to the server, and the result comes back as a late-bound
		/// IDispatch object, so callers must cast it to the interface they expect.
		/// </summary>
		[DispId(3)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object PaginateRTF([In][MarshalAs(UnmanagedType.BStr)] string rtf, [In] bool returnStringCollection, [In] bool firePageEvents, [In] bool returnFileNames);

		/// <summary>
		/// Same shape as PaginateRTF, but only the path string crosses to the server; managed code
		/// never opens the file itself.
		/// </summary>
		[DispId(4)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object PaginateRTFFile([In][MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool returnStringCollection, [In] bool firePageEvents, [In] bool returnFileNames);

		[DispId(5)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object PaginateHTML([In][MarshalAs(UnmanagedType.BStr)] string html, [In] bool returnStringCollection, [In] bool firePageEvents, [In] bool returnFileNames);

		[DispId(6)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object PaginateHTMLFile([In][MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool returnStringCollection, [In] bool firePageEvents, [In] bool returnFileNames);

		/// <summary>
		/// Both conversions return a BSTR marshalled to a managed string; the two flags are passed
		/// through unchanged for the server to interpret.
		/// </summary>
		[DispId(9)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern string HTMLToRTF([In][MarshalAs(UnmanagedType.BStr)] string input, [In] bool inputIsFileName, [In] bool returnFileName);

		[DispId(10)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern string RTFToHTML([In][MarshalAs(UnmanagedType.BStr)] string input, [In] bool inputIsFileName, [In] bool returnFileName);
	}

	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("F423116F-2D3D-4410-8589-2809E8C03847")]
	public partial interface _DRTFPageSplitter
	{
		/// <summary>
		/// The DispIds here and on RTFPageSplitterClass must stay identical, because calls through
		/// either reach the server by the same dispatch numbers.
		/// </summary>
		[DispId(3)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object PaginateRTF([In][MarshalAs(UnmanagedType.BStr)] string rtf, [In] bool returnStringCollection, [In] bool firePageEvents, [In] bool returnFileNames);

		[DispId(4)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object PaginateRTFFile([In][MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool returnStringCollection, [In] bool firePageEvents, [In] bool returnFileNames);

		[DispId(5)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object PaginateHTML([In][MarshalAs(UnmanagedType.BStr)] string html, [In] bool returnStringCollection, [In] bool firePageEvents, [In] bool returnFileNames);

		[DispId(6)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object PaginateHTMLFile([In][MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool returnStringCollection, [In] bool firePageEvents, [In] bool returnFileNames);

		[DispId(9)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		string HTMLToRTF([In][MarshalAs(UnmanagedType.BStr)] string input, [In] bool inputIsFileName, [In] bool returnFileName);

		[DispId(10)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		string RTFToHTML([In][MarshalAs(UnmanagedType.BStr)] string input, [In] bool inputIsFileName, [In] bool returnFileName);
	}

	/// <summary>
	/// Outgoing interface the server calls back on; the sink helper implements it so the server can
	/// invoke PageExtracted on a managed object.
	/// </summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[Guid("E5872116-988B-4AAE-939A-B6ABA75E9BDC")]
	public interface _DRTFPageSplitterEvents
	{
		/// <summary>
		/// DispId 1 is the number the server uses when it invokes this callback on an advised sink.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void PageExtracted([In] int pageNumber, [In][MarshalAs(UnmanagedType.BStr)] string rtf);
	}

	/// <summary>
	/// ComVisible(false) keeps the delegate type out of what COM sees, since only sink helpers are
	/// ever handed to the server.
	/// </summary>
	[ComVisible(false)]
	public delegate void _DRTFPageSplitterEvents_PageExtractedEventHandler(int pageNumber, [MarshalAs(UnmanagedType.BStr)] string rtf);

	/// <summary>
	/// One instance exists per subscribed handler: it receives the server's callback, forwards it
	/// to a single delegate and holds the cookie needed to unadvise it later.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class _DRTFPageSplitterEvents_SinkHelper : _DRTFPageSplitterEvents
	{
		/// <summary>
		/// Set by add_PageExtracted after Advise succeeds; remove_PageExtracted finds sinks by
		/// comparing this field to the handler with Equals.
		/// </summary>
		public _DRTFPageSplitterEvents_PageExtractedEventHandler m_PageExtractedDelegate;

		/// <summary>
		/// Cookie from IConnectionPoint.Advise; it stays zero until add_PageExtracted stores the
		/// real value, and it is passed back to Unadvise on removal.
		/// </summary>
		public int m_dwCookie;

		public void PageExtracted(int pageNumber, string rtf)
		{
			// A callback that arrives while the delegate is still null, such as between Advise and
			// the delegate assignment in add_PageExtracted, is ignored.
			if (m_PageExtractedDelegate != null)
			{
				m_PageExtractedDelegate(pageNumber, rtf);
				return;
			}
		}

		/// <summary>
		/// The internal constructor keeps sink creation inside this assembly; add_PageExtracted
		/// fills in both fields.
		/// </summary>
		internal _DRTFPageSplitterEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_PageExtractedDelegate = null;
		}
	}

	internal sealed partial class _DRTFPageSplitterEvents_EventProvider : _DRTFPageSplitterEvents_Event, IDisposable
	{
		/// <summary>
		/// Event source cast in the constructor; only Init uses it, to look up the connection
		/// point.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Advised sinks in subscription order; null before the first subscription and again after
		/// the last one is removed.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Connection point found by Init; null doubles as the flag that makes add_PageExtracted
		/// call Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Called lazily from add_PageExtracted, so no connection point is looked up for callers
		/// who never subscribe.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint ppCP = null;
			// Interface identifier passed to FindConnectionPoint, built from its 16 raw bytes.
			Guid riid = new Guid(new byte[] { 22, 33, 135, 229, 139, 152, 174, 74, 147, 154, 182, 171, 167, 94, 155, 220 });
			// If the container has no such connection point, the call throws here and
			// m_ConnectionPoint stays null, so a later add retries Init.
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
			m_ConnectionPoint = ppCP;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each subscription gets its own sink and cookie. Adding the same delegate twice advises
		/// two sinks and invokes it twice per callback, and each removal undoes one of them.
		/// </summary>
		public void add_PageExtracted(_DRTFPageSplitterEvents_PageExtractedEventHandler handler)
		{
			// Locking on the provider stops concurrent add and remove calls from interleaving
			// Init, Advise and list updates.
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DRTFPageSplitterEvents_SinkHelper obj = new _DRTFPageSplitterEvents_SinkHelper();
				int pdwCookie = 0;
				// Advise runs before the sink is stored, so if it throws, nothing is added to the
				// list.
				m_ConnectionPoint.Advise(obj, out pdwCookie);
				obj.m_dwCookie = pdwCookie;
				obj.m_PageExtractedDelegate = handler;
				m_aEventSinkHelpers.Add(obj);
			}
		}

		/// <summary>
		/// Removes only the first sink whose delegate equals the handler; an unknown handler, or a
		/// call before any subscription, does nothing.
		/// </summary>
		public void remove_PageExtracted(_DRTFPageSplitterEvents_PageExtractedEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				// Count is read before removal, so count <= 1 below means this sink was the only
				// one. Example: with one subscriber, count is 1, RemoveAt leaves 0 entries, and
				// the connection point is released.
				int count = m_aEventSinkHelpers.Count;
				for (int num = 0; num < count; num++)
				{
					_DRTFPageSplitterEvents_SinkHelper sinkHelper = (_DRTFPageSplitterEvents_SinkHelper)m_aEventSinkHelpers[num];
					// Sinks with a null delegate are skipped instead of compared, because Equals
					// cannot be called on null.
					if (sinkHelper.m_PageExtractedDelegate == null || !sinkHelper.m_PageExtractedDelegate.Equals(handler))
					{
						continue;
					}
					// Removing during the loop works only because the loop breaks right after and
					// never reads the shifted indexes.
					m_aEventSinkHelpers.RemoveAt(num);
					m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
					if (count <= 1)
					{
						// Releasing and clearing both fields returns the provider to its starting
						// state, so the next add_PageExtracted runs Init and looks up the
						// connection point again.
						System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
					}
					break;
				}
			}
		}

		/// <summary>
		/// An object that does not implement IConnectionPointContainer makes this cast throw
		/// InvalidCastException at construction rather than at the first subscription.
		/// </summary>
		public _DRTFPageSplitterEvents_EventProvider(object pContainer)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pContainer;
		}

		/// <summary>
		/// Unadvise runs first, then finalization is suppressed so the finalizer does not run for
		/// this provider afterwards.
		/// </summary>
		public void Dispose()
		{
			Unadvise();
			GC.SuppressFinalize(this);
		}
	}

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("C231BF80-CA0B-43B0-98FD-150C09D29B10")]
	public partial class IDPOSITIONCOLLECTIONClass : IIDPositionCollection, IDPOSITIONCOLLECTION
	{
		/// <summary>
		/// Item, Find and Add return late-bound IDispatch objects that callers must cast; each
		/// member forwards by the DispId shared with IIDPositionCollection.
		/// </summary>
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object Item([In] int index);

		[DispId(3)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object Find([In][MarshalAs(UnmanagedType.BStr)] string Name);

		[DispId(4)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object Add();

		[DispId(5)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Clear();
	}

	/// <summary>
	/// Second dispatch interface with its own DispIds and two-flag Paginate overloads; a call
	/// through it is dispatched with these numbers, not those of _DRTFPageSplitter.
	/// </summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[Guid("AEE38B10-8E5D-4EB9-BBEB-D6D759B6641E")]
	public interface IRTFPageSplitterObj
	{
		[DispId(8)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object PaginateRTF([In][MarshalAs(UnmanagedType.BStr)] string rtf, [In] bool returnFileNames);

		[DispId(9)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object PaginateRTFFile([In][MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool returnFileNames);

		[DispId(10)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object PaginateHTML([In][MarshalAs(UnmanagedType.BStr)] string html, [In] bool returnFileNames);

		[DispId(11)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object PaginateHTMLFile([In][MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool returnFileNames);

		[DispId(12)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		string HTMLToRTF([In][MarshalAs(UnmanagedType.BStr)] string input, [In] bool inputIsFileName, [In] bool returnFileName);

		[DispId(13)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		string RTFToHTML([In][MarshalAs(UnmanagedType.BStr)] string input, [In] bool inputIsFileName, [In] bool returnFileName);

		/// <summary>
		/// Both values cross to the server as 32-bit ints, unchanged.
		/// </summary>
		[DispId(14)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void SetPrepaginateEventHandler([In] int functionAddress, [In] int data);
	}

	/// <summary>
	/// Count is a read-only dispatch property whose getter carries DispId 1; Item through Clear
	/// share their numbers with IDPOSITIONCOLLECTIONClass.
	/// </summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[Guid("02D7BEC6-FAF5-4C5D-B555-D1C1FC515CA4")]
	public interface IIDPositionCollection
	{
		[DispId(1)]
		int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }

		[DispId(2)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object Item([In] int index);

		[DispId(3)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object Find([In][MarshalAs(UnmanagedType.BStr)] string Name);

		[DispId(4)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		object Add();

		[DispId(5)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Clear();
	}

	/// <summary>
	/// Read-only string list: Count plus an Item that returns each entry as a BSTR marshalled to a
	/// managed string.
	/// </summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[Guid("B4475703-2DC0-11D1-9CA9-444553540000")]
	public interface IStringCollection
	{
		[DispId(1)]
		int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }

		[DispId(2)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		string Item([In] int index);
	}

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("B4475704-2DC0-11D1-9CA9-444553540000")]
	[ClassInterface(ClassInterfaceType.None)]
	public partial class STRINGCOLLECTIONClass : IStringCollection, STRINGCOLLECTION
	{
		/// <summary>
		/// Forwards by DispId 2, the same number as IStringCollection.Item.
		/// </summary>
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern string Item([In] int index);
	}

	/// <summary>
	/// Creatable class bound to IRTFPageSplitterObj; its DispIds repeat the interface's exactly,
	/// since each call is dispatched by number.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("D0527C8E-BC1F-49CD-A43E-2EBABAA10948")]
	[ClassInterface(ClassInterfaceType.None)]
	public class RTFPageSplitterObjClass : IRTFPageSplitterObj, RTFPageSplitterObj
	{
		[DispId(8)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object PaginateRTF([In][MarshalAs(UnmanagedType.BStr)] string rtf, [In] bool returnFileNames);

		[DispId(9)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object PaginateRTFFile([In][MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool returnFileNames);

		[DispId(10)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object PaginateHTML([In][MarshalAs(UnmanagedType.BStr)] string html, [In] bool returnFileNames);

		[DispId(11)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern object PaginateHTMLFile([In][MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool returnFileNames);

		[DispId(12)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern string HTMLToRTF([In][MarshalAs(UnmanagedType.BStr)] string input, [In] bool inputIsFileName, [In] bool returnFileName);

		[DispId(13)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern string RTFToHTML([In][MarshalAs(UnmanagedType.BStr)] string input, [In] bool inputIsFileName, [In] bool returnFileName);

		[DispId(14)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SetPrepaginateEventHandler([In] int functionAddress, [In] int data);
	}
}
