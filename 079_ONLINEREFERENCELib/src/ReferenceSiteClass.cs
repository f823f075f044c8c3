/*
 * Binds a creatable COM class to IReferenceSite and ReferenceSite, forwarding the search, fetch
 * and cancel calls to the COM object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("7A4BA882-0FDB-4AA3-B18F-DE3F0B02B1CA")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class ReferenceSiteClass : IReferenceSite, ReferenceSite
	{
		/// <summary>
		/// The DispIds 2, 3 and 4 here match IReferenceSite, so late-bound and early-bound calls
		/// reach the same members.
		/// </summary>
		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SearchForEntry([MarshalAs(UnmanagedType.BStr)] string text);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetArticle([MarshalAs(UnmanagedType.BStr)] string url);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Cancel();
	}
}
