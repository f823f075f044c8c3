/*
 * Binds a creatable COM class to the IHyperlinks and Hyperlinks interfaces. Its one member is the
 * enumerator that lets foreach walk the link collection.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("468B07D8-6E87-492A-8BCC-8A09ED6A93B9")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class HyperlinksClass : IHyperlinks, Hyperlinks, IEnumerable
	{
		/// <summary>
		/// DispId -4 is the standard COM dispatch slot for _NewEnum.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
	}
}
