/*
 * Creatable COM class exposing a single call that maps an int index to an int.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	[Guid("1AC05ABB-5D70-4048-8762-957E294965CA")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class SpeedsClass : ISpeeds, Speeds
	{
		/// <summary>
		/// Item is a plain method at DispId 3, not an indexer.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern int Item(int index);
	}
}
