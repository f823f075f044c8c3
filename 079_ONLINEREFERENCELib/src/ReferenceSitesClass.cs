/*
 * Binds a creatable COM class to IReferenceSites and ReferenceSites. Its one member, the
 * enumerator, lets foreach walk the sites.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[Guid("CDFB62CF-D946-447A-A400-B6ABB4C305B0")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class ReferenceSitesClass : IReferenceSites, ReferenceSites, IEnumerable
	{
		/// <summary>
		/// DispId -4 marks this as the COM _NewEnum member, which is what makes the class
		/// enumerable from COM and .NET alike.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
	}
}
