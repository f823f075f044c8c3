/*
 * Gives .NET a creatable class for the leaf COM object. It shares its Guid with the LEAF
 * interface, so new LEAF() yields an instance. Every member is extern: the runtime's COM interop
 * performs the call on the wrapped object and passes strings as BSTRs. The members mirror ILeaf
 * one for one with the same dispatch ids, including the missing 17, so ILeaf and this class have
 * to be changed together.
 */
#pragma warning disable 1591

namespace DOCUMENTMANAGERLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    [ClassInterface(((short)0))]
    [TypeLibType(((short)2))]
    [Guid("57991BE1-C829-11CF-9C96-444553540000")]
    [ComImport()]
    public class LEAFClass : ILeaf, LEAF
    {
        
        /// <summary>
        /// Takes no argument and returns the bool the COM object gives back; HasValues and IsEmpty
        /// below work the same way.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsLeaf();
        
        /// <summary>
        /// The caller sends defaultValue along with the name, and the int result comes straight
        /// from the COM object.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetInteger([MarshalAs(UnmanagedType.BStr)] string valueName, int defaultValue);
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetInteger([MarshalAs(UnmanagedType.BStr)] string valueName, int value);
        
        /// <summary>
        /// Same pattern as GetInteger, with both the name and the default sent as BSTRs.
        /// </summary>
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetString([MarshalAs(UnmanagedType.BStr)] string valueName, [MarshalAs(UnmanagedType.BStr)] string defaultValue);
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetString([MarshalAs(UnmanagedType.BStr)] string valueName, [MarshalAs(UnmanagedType.BStr)] string newValue);
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CopyFromFile([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CopyToFile([MarshalAs(UnmanagedType.BStr)] string filename);
        
        /// <summary>
        /// Unlike CopyToFile, the caller supplies only an extension and gets a string back instead
        /// of naming the file.
        /// </summary>
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string CopyToTempFile([MarshalAs(UnmanagedType.BStr)] string extension);
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool HasValues();
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsEmpty();
        
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void DeleteValue([MarshalAs(UnmanagedType.BStr)] string valueName);
        
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Flush();
        
        /// <summary>
        /// Id 18 follows Flush's 16 with no 17 between, matching ILeaf. The address and size go as
        /// two plain ints.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CopyFromBuffer(int address, int size);
    }
}
#pragma warning restore 1591
