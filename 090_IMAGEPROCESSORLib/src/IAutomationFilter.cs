/*
 * Describes the dispatch interface that the filter class implements, with one DispId per member.
 * Callers use it for late-bound access to the filter's processing, chaining and saving calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace IMAGEPROCESSORLib
{
	/// <summary>
	/// Because the interface is IDispatch-based, each member is reached through IDispatch::Invoke
	/// by its DispId, not by its position in this declaration.
	/// </summary>
	[ComImport, Guid("205C31C9-113B-11D0-9C96-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public interface IAutomationFilter
	{
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		int GetCImageFilter(bool detach);

		[DispId(2), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void Process([MarshalAs(UnmanagedType.IUnknown)] object picture);

		[DispId(3), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		stdole.StdPicture GetResult();

		[DispId(4), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void CalcResult();

		[DispId(5), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void Reset();

		/// <summary>
		/// The filter argument is marshalled as an IDispatch pointer, so it must be a COM object
		/// that supports late binding.
		/// </summary>
		[DispId(6), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void Chain([MarshalAs(UnmanagedType.IDispatch)] object filter, bool own);

		/// <summary>
		/// The file name is passed as a BSTR and the page as a 32-bit integer.
		/// </summary>
		[DispId(8), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void ProcessFilePage([MarshalAs(UnmanagedType.BStr)] string filename, int page);

		[DispId(9), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void SaveResult([MarshalAs(UnmanagedType.BStr)] string filename);
	}
}
