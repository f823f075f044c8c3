using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	/// <summary>
	/// DefaultMember makes Item the indexer for late-bound callers, matching DispId 0, the dispatch
	/// default member.
	/// </summary>
	[ComImport]
	[DefaultMember("Item")]
	[Guid("B3074C80-C5EF-11D0-9C97-444553540000")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface IVoiceCollection
	{
		/// <summary>
		/// Indices are ints; the valid range and base are set by the engine, not checked here.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object Item(int index);
	}
}
