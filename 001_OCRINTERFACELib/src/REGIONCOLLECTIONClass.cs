/*
 * Binds a COM region collection to managed code. Item forwards to the COM object by DispId 5 and
 * returns each entry as an IDispatch object.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 2), ClassInterface((short) 0), Guid("297730E1-AF2D-11CF-9C96-444553540000")]
    public class REGIONCOLLECTIONClass : IRegionCollection, REGIONCOLLECTION
    {
        [return: MarshalAs(UnmanagedType.IDispatch)][DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object Item(int index);
    }
}
