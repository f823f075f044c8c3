/*
 * Declares the outgoing dispatch interface on which the control raises its five notifications,
 * with DispIds 1 to 5. A sink that implements it receives each notification as a call by DispId,
 * and _DThumbnailManagerEvents_SinkHelper turns those calls into delegate invocations.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace THUMBNAILMANAGERLib
{
	[ComImport]
	[Guid("DCF6CA55-E97D-11D1-B890-00104B2BA6E6")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _DThumbnailManagerEvents
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(1)]
		void PageSelected(int nPageNum);

		[DispId(2)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void FileSelected([MarshalAs(UnmanagedType.BStr)] string sFileName);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void NewFile();

		[DispId(4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void DeletePage(int nPageNum);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(5)]
		void CurrentPageChanged(int nPageNum);
	}
}
