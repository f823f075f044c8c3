/*
 * Declares the dual COM interface for an article. Both of its calls return another article object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[Guid("000C35BE-80D1-487D-ADD5-B4F5FE5C4A93")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	public interface IArticle
	{
		/// <summary>
		/// Both methods are InternalCall, so the runtime forwards them to the COM object through
		/// DispIds 5 and 6.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		[return: MarshalAs(UnmanagedType.Interface)]
		article ConvertToRTF();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(6)]
		article ConvertToRTF2(bool loadImages);
	}
}
