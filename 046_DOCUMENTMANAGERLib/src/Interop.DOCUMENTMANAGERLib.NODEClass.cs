/*
 * Exposes a COM class, identified by the GUID below, that managed code can create with new and
 * then call for node operations. Marking it ComImport and FCanCreate means construction activates
 * the registered COM object. Each extern member has no managed body, so the runtime forwards every
 * call to that object. ClassInterfaceType.None means no class interface is generated, so callers
 * reach the members through the interfaces the class lists.
 */
using System;
using System.Runtime.InteropServices;
namespace DOCUMENTMANAGERLib
{
    // TypeLibrary Import definition for CoClass
    [ComImport()]
    [Guid("24FB8801-C5CF-11CF-9C96-444553540000")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class NODEClass : INode, NODE
    {
        /// <summary>
        /// The filename is marshalled as a BSTR, and DispId 8 identifies this member to late-bound
        /// callers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void SaveAs([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern bool IsLeaf();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void Flush();
        
        /// <summary>
        /// Declared like SaveAs but with its own DispId; whether it returns before writing finishes
        /// is decided by the COM object, not here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void AsyncSaveAs([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern void WaitForAsyncSaveAs();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool IsReadOnly();
        
        /// <summary>
        /// The result is marshalled as a raw IUnknown and returned as object, so callers cast it to
        /// whatever COM interface they need before using it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object GetSummaryInformation(bool create);
        
        /// <summary>
        /// srcNode is marshalled as an IDispatch pointer rather than a typed interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void Copy([MarshalAs(UnmanagedType.IDispatch)] object srcNode);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void Close();
    }
}
