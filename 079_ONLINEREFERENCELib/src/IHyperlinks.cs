/*
 * Declares the dual COM interface of the link collection, which adds only an enumerator to
 * IEnumerable.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	[Guid("1EE2A6E1-1E8A-4366-B64C-977F00CD0FEE")]
	public interface IHyperlinks : IEnumerable
	{
		/// <summary>
		/// 'new' rebinds GetEnumerator to DispId -4. The custom marshaler wraps the COM
		/// IEnumVARIANT as a .NET IEnumerator.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		new IEnumerator GetEnumerator();
	}
}
