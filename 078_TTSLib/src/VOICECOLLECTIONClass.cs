/*
 * Creatable COM class backing IVoiceCollection with the same DispIds: the default indexer at 0,
 * Count at 1, and the enumerator at -4.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	[Guid("B3074C81-C5EF-11D0-9C97-444553540000")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class VOICECOLLECTIONClass : IVoiceCollection, VOICECOLLECTION
	{
		[DispId(0)]
		public virtual extern object this[int index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(0)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }

		[DispId(1)]
		public virtual extern int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }

		/// <summary>
		/// Lets foreach walk the collection; each item comes out typed as object, just as it does
		/// from the indexer.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(-4)]
		public virtual extern IEnumerator GetEnumerator();
	}
}
