/*
 * Binds a COM word collection to managed code. Item forwards to the COM object by DispId 5 and
 * returns each word as an IDispatch object.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("ABB5D027-AFBE-11CF-9C96-444553540000"), ClassInterface((short) 0), ComImport, TypeLibType((short) 2)]
    public class WORDCOLLECTIONClass : IWordCollection, WORDCOLLECTION
    {
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);
    }
}
