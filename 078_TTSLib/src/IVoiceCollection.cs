/*
 * Dispatch view of a voice collection: a default indexer returning late-bound objects, a Count,
 * and an enumerator.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComImport]
	[Guid("B3074C80-C5EF-11D0-9C97-444553540000")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface IVoiceCollection : IEnumerable
	{
		[DispId(0)]
		object this[int index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(0)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }

		[DispId(1)]
		int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }

		/// <summary>
		/// DispId -4 is DISPID_NEWENUM, so foreach works through this member; new hides the
		/// inherited IEnumerable member.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(-4)]
		new IEnumerator GetEnumerator();
	}
}
