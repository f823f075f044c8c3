/*
 * Binds a creatable COM class to the IArticle and article interfaces, forwarding both RTF
 * conversion calls to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("31ACF941-4594-4218-A470-AB66244E7C83")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class articleClass : IArticle, article
	{
		/// <summary>
		/// The DispIds 5 and 6 match IArticle, so dispatch calls and interface calls reach the same
		/// members.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern article ConvertToRTF();

		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern article ConvertToRTF2(bool loadImages);
	}
}
