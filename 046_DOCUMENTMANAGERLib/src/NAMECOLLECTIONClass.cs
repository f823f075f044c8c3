/*
 * Creatable class behind NAMECOLLECTION. Its single extern Item takes an int index and returns a
 * BSTR through COM interop, under the same dispatch id 5 as INameCollection.
 */
#pragma warning disable 1591

namespace DOCUMENTMANAGERLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    [ClassInterface(((short)0))]
    [TypeLibType(((short)2))]
    [Guid("68173343-C5E4-11CF-9C96-444553540000")]
    [ComImport()]
    public class NAMECOLLECTIONClass : INameCollection, NAMECOLLECTION
    {
        
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string Item(int index);
    }
}
#pragma warning restore 1591
