/*
 * Declares a COM interface that is reached only through IDispatch by DispId
 * (InterfaceIsIDispatch). TypeLibType 0x1010 marks it as dispatchable and hidden. Because the
 * interface is partial, its members can be spread over more than one declaration. The members
 * count pages, give a page's color depth, load form data, save text or RTF, and add words.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("4080A381-AD8D-11CF-9C96-444553540000"), TypeLibType((short) 0x1010), InterfaceType((short) 2)]
    public partial interface _DOCRInterface
    {
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveText([MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AddWord([MarshalAs(UnmanagedType.BStr)] string word);
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveRTFText([MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int CountPages([MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x12)]
        int PageColorDepth([MarshalAs(UnmanagedType.BStr)] string filename, int pageNum);
        /// <summary>
        /// LoadFormData returns an IDispatch object typed as object, so callers cast it or call it
        /// late-bound.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)][MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x13)]
        object LoadFormData([MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX that ActiveX controls use to show their
        /// about box.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();
    }
}
