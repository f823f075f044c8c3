/*
 * Declares the dual COM interface of the site collection, which adds only an enumerator to
 * IEnumerable.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	[Guid("6A917C1C-8A28-48EE-A68B-603BBD9EB2C0")]
	public interface IReferenceSites : IEnumerable
	{
		/// <summary>
		/// DispId -4 is the COM _NewEnum slot, and the custom marshaler turns the returned
		/// IEnumVARIANT into a .NET IEnumerator.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
}
