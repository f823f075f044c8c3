/*
 * Creatable class behind NLCOLLECTION; new NLCOLLECTION() makes one through the shared Guid. Its
 * extern members mirror INLCollection with dispatch ids 5 to 9, and COM interop carries out each
 * call on the wrapped object. Item and Add hand back IDispatch objects; the others only send names
 * and numbers.
 */
#pragma warning disable 1591

namespace DOCUMENTMANAGERLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    [ClassInterface(((short)0))]
    [TypeLibType(((short)2))]
    [Guid("68173345-C5E4-11CF-9C96-444553540000")]
    [ComImport()]
    public class NLCOLLECTIONClass : INLCollection, NLCOLLECTION
    {
        
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object Item([MarshalAs(UnmanagedType.BStr)] string name);
        
        /// <summary>
        /// Returns an IDispatch object for the caller to cast, and sends deleteExisting as a bool
        /// alongside the name.
        /// </summary>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object Add([MarshalAs(UnmanagedType.BStr)] string name, bool deleteExisting);
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.BStr)] string name);
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Rename([MarshalAs(UnmanagedType.BStr)] string oldName, [MarshalAs(UnmanagedType.BStr)] string newName);
        
        /// <summary>
        /// Sends a prefix and a format string together with start and increment ints, all passed
        /// through unchanged.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Resequence([MarshalAs(UnmanagedType.BStr)] string prefix, [MarshalAs(UnmanagedType.BStr)] string format, int start, int increment);
    }
}
#pragma warning restore 1591
