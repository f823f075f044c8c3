/*
 * Binds a COM template object to managed code, with every member forwarded by DispId. Entries are
 * added at an index with rectangle coordinates, read back with Item, removed with Remove or Clear,
 * and kept in files through Load, Save or LoadAndAlign.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface((short) 0), Guid("D559ECA3-B2EC-11CF-9C96-444553540000"), TypeLibType((short) 2), ComImport]
    public class TemplateClass : ITemplate, Template
    {
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        /// <summary>
        /// Add takes the index and then Left, Top, Right and Bottom as plain ints, and returns the
        /// new entry as an IDispatch object typed as object.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)][DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object Add(int index, int Left, int Top, int Right, int Bottom);
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Remove(int index);
        /// <summary>
        /// Load, Save and LoadAndAlign pass their file names as BSTR, and LoadAndAlign also takes
        /// an int allowance.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Load([MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        public virtual extern void Save([MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void LoadAndAlign([MarshalAs(UnmanagedType.BStr)] string filename, int allowance);
    }
}
