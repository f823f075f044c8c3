/*
 * Declares the event interface the document manager raises, and a matching delegate so managed
 * handlers can answer its password request.
 */
using System;
using System.Runtime.InteropServices;
namespace DOCUMENTMANAGERLib
{
    /// <summary>
    /// password and cancel are ref, so values the handler assigns flow back to the COM caller;
    /// ComVisible(false) keeps the delegate hidden from COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DDocumentManagerEvents_RequestPasswordEventHandler(int requestCount, [MarshalAs(UnmanagedType.BStr)] ref string password, ref bool cancel);
    
    [ComImport()]
    [Guid("013FCD42-C539-11CF-9C96-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DDocumentManagerEvents
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1)]
        void RequestPassword(int requestCount, [MarshalAs(UnmanagedType.BStr)] ref string password, ref bool cancel);
    }
}
