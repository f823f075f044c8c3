/*
 * Declares the COM class behind the image processor control, which also raises events through the
 * source interface it names. Each Get method returns a separate helper object as a plain IDispatch
 * reference, so callers reach its members only by late binding. The methods forward through the
 * runtime to the COM object and have no managed code.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace IMAGEPROCESSORLib
{
	/// <summary>
	/// ComSourceInterfaces takes a NUL-separated list of event interface names. FControl and
	/// FLicensed mark the class as a control that needs a license to create.
	/// </summary>
	[ComImport, ComSourceInterfaces("IMAGEPROCESSORLib._DImageProcessorEvents\0\0"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate|TypeLibTypeFlags.FLicensed|TypeLibTypeFlags.FControl), Guid("205C31C3-113B-11D0-9C96-444553540000")]
	public class ImageProcessorClass : _DImageProcessor, ImageProcessor, _DImageProcessorEvents_Event
	{
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object GetStaticThreshold();

		[DispId(2), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object GetBlockThreshold();

		[DispId(3), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object GetImageOrienter();

		[DispId(4), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object GetSplitColor();

		[DispId(5), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object GetImageSplitter();

		/// <summary>
		/// DispId -552 is the standard dispatch ID for showing a control's About box.
		/// </summary>
		[DispId(-552), MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		public virtual extern void AboutBox();
	}
}
