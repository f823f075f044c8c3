/*
 * Declares a hidden, dispatch-only COM interface. IdentifyCurrency takes a TIFF file name, returns
 * a short, and writes denomination, side, orientation and probability into its ref ints.
 * GetExpectations fills its three ref values the same way.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType((short) 2), TypeLibType((short) 0x1010), Guid("835E7024-EB15-11D1-9BF5-444553540000")]
    public interface _DEasyMoney
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        short IdentifyCurrency([MarshalAs(UnmanagedType.BStr)] string TiffFileName, ref int Denomination, ref int Side, ref int orientation, ref int Probability);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void GetExpectations(ref bool isColorExpected, ref int Height, ref int Width);
    }
}
