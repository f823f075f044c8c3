/*
 * Declares a creatable COM class whose methods have no managed body: each extern call is passed by
 * the runtime to the underlying COM object through the interfaces it lists. Pictures enter through
 * Process as IUnknown or through ProcessFilePage as a file name and page. Results come back as a
 * StdPicture from GetResult or are written out by SaveResult, and Chain links in another filter
 * object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace IMAGEPROCESSORLib
{
	/// <summary>
	/// The Guid selects which COM class is created, and FCanCreate lets clients create it.
	/// ClassInterfaceType.None means only the listed interfaces are exposed.
	/// </summary>
	[ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("205C31CA-113B-11D0-9C96-444553540000")]
	public class AUTOMATIONFILTERClass : IAutomationFilter, AUTOMATIONFILTER
	{
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		public virtual extern int GetCImageFilter(bool detach);

		[DispId(2), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		public virtual extern void Process([MarshalAs(UnmanagedType.IUnknown)] object picture);

		[DispId(3), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern stdole.StdPicture GetResult();

		[DispId(4), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		public virtual extern void CalcResult();

		[DispId(5), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		public virtual extern void Reset();

		[DispId(6), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		public virtual extern void Chain([MarshalAs(UnmanagedType.IDispatch)] object filter, bool own);

		/// <summary>
		/// DispId 7 is skipped here and in IAutomationFilter; both files must keep the same
		/// numbers, because late-bound calls bind by number.
		/// </summary>
		[DispId(8), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		public virtual extern void ProcessFilePage([MarshalAs(UnmanagedType.BStr)] string filename, int page);

		[DispId(9), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		public virtual extern void SaveResult([MarshalAs(UnmanagedType.BStr)] string filename);
	}
}
