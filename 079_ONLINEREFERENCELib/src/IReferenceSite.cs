/*
 * Declares the dual COM interface of one reference site, with calls for a text search, fetching by
 * URL and cancelling.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[Guid("E3C28AF0-4809-4C68-9612-536ACEED34B0")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	public interface IReferenceSite
	{
		/// <summary>
		/// Each call returns nothing, and each string argument crosses to COM as a BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void SearchForEntry([MarshalAs(UnmanagedType.BStr)] string text);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetArticle([MarshalAs(UnmanagedType.BStr)] string url);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Cancel();
	}
}
