/*
 * Declares the hidden dispatch interface for the image processor control. Each getter returns
 * another object as IDispatch, and AboutBox uses the standard About-box DispId.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace IMAGEPROCESSORLib
{
	/// <summary>
	/// FHidden keeps the interface out of object browsers. Its DispIds must stay the same as those
	/// in ImageProcessorClass.
	/// </summary>
	[ComImport, Guid("205C31C1-113B-11D0-9C96-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden|TypeLibTypeFlags.FDispatchable)]
	public interface _DImageProcessor
	{
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object GetStaticThreshold();

		[DispId(2), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object GetBlockThreshold();

		[DispId(3), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object GetImageOrienter();

		[DispId(4), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object GetSplitColor();

		[DispId(5), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object GetImageSplitter();

		[DispId(-552), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void AboutBox();
	}
}
