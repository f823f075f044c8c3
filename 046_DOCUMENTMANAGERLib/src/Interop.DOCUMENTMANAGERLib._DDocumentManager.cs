/*
 * Declares the hidden dispatch interface of the document manager COM control, through which
 * managed code defragments files and creates or opens documents. Because it is
 * InterfaceIsIDispatch, each call is made late-bound through IDispatch::Invoke and chosen by the
 * member's DispId, not by vtable order. Methods that produce documents return IDispatch pointers
 * as plain object, which callers then cast to a usable interface.
 */
using System;
using System.Runtime.InteropServices;
namespace DOCUMENTMANAGERLib
{
    [ComImport()]
    [Guid("013FCD41-C539-11CF-9C96-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DDocumentManager
    {
        /// <summary>
        /// The DispId selects the member, so reordering these declarations does not change which
        /// COM method runs, but changing a DispId does.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Defragment([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object New();
        
        /// <summary>
        /// filename and access are both passed as BSTRs; the COM object decides which access
        /// strings it accepts.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Open([MarshalAs(UnmanagedType.BStr)] string filename, [MarshalAs(UnmanagedType.BStr)] string access);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object NewEx([MarshalAs(UnmanagedType.BStr)] string access);
        
        /// <summary>
        /// encryptionScheme is marshalled as an IDispatch pointer alongside the two BSTR strings.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object NewExPassword([MarshalAs(UnmanagedType.BStr)] string access, [MarshalAs(UnmanagedType.BStr)] string password, [MarshalAs(UnmanagedType.IDispatch)] object encryptionScheme);
        
        /// <summary>
        /// -552 is the standard about-box DISPID reserved for ActiveX controls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();
    }
}
