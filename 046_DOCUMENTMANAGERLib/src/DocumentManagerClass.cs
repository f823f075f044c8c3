/*
 * Exposes the document manager COM object to .NET. Each method is extern, so the runtime's COM
 * interop carries out the call against the wrapped object, using the dispatch id in the DispId
 * attribute and passing strings as BSTRs. New, Open, NewEx and NewExPassword return IDispatch
 * objects. The class also implements the events interface, so RequestPassword handlers can be
 * attached to it.
 */
#pragma warning disable 1591

namespace DOCUMENTMANAGERLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    [TypeLibType(((short)38))]
    [ClassInterface(((short)0))]
    [ComSourceInterfaces("DOCUMENTMANAGERLib._DDocumentManagerEvents\0\0")]
    [Guid("013FCD43-C539-11CF-9C96-444553540000")]
    [ComImport()]
    public partial class DocumentManagerClass : _DDocumentManager, DocumentManager, _DDocumentManagerEvents_Event
    {
        
        /// <summary>
        /// Unlike Open, it takes no access string and gives back no object.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Defragment([MarshalAs(UnmanagedType.BStr)] string filename);
        
        /// <summary>
        /// New takes no access string, while NewEx takes one. Both return the created object only
        /// as IDispatch, so callers must cast it to the interface they need.
        /// </summary>
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object New();
        
        /// <summary>
        /// The access string is passed to the COM object unchanged, so the COM side decides which
        /// values it accepts.
        /// </summary>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object Open([MarshalAs(UnmanagedType.BStr)] string filename, [MarshalAs(UnmanagedType.BStr)] string access);
        
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object NewEx([MarshalAs(UnmanagedType.BStr)] string access);
        
        /// <summary>
        /// The password goes as a plain BSTR and encryptionScheme as an IDispatch pointer. A null
        /// encryptionScheme is marshalled as a null pointer.
        /// </summary>
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object NewExPassword([MarshalAs(UnmanagedType.BStr)] string access, [MarshalAs(UnmanagedType.BStr)] string password, [MarshalAs(UnmanagedType.IDispatch)] object encryptionScheme);
        
        /// <summary>
        /// Takes no arguments and returns nothing. Unlike the other members, its dispatch id is
        /// negative.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
    }
}
#pragma warning restore 1591
