/*
 * Binds a COM page-collection object to managed code. None of the extern methods has a managed
 * body, and the runtime forwards each call to the COM object by its DispId.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("85C23CC1-AE36-11CF-9C96-444553540000"), ComImport, TypeLibType((short) 2), ClassInterface((short) 0)]
    public class PAGECOLLECTIONClass : IPageCollection, PAGECOLLECTION
    {
        /// <summary>
        /// Add, Item and AddFromStream return IDispatch pointers typed as object, so callers cast
        /// the result to PAGE or call it late-bound.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add(int index);
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern void Remove(int index);
        [return: MarshalAs(UnmanagedType.IDispatch)][DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object Item(int index);
        /// <summary>
        /// The stream is passed as a raw IUnknown pointer, the same form that
        /// PAGEClass.SaveToStream takes.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)][DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object AddFromStream(int index, [MarshalAs(UnmanagedType.IUnknown)] object stream);
    }
}
