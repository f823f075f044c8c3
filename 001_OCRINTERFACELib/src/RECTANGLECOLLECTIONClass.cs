/*
 * Binds a COM rectangle collection to managed code. Item has DispId 0, the standard DISPID_VALUE,
 * and DefaultMember names Item, so late-bound callers can index the collection directly.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface((short) 0), Guid("5612B923-3C8C-11D0-9C96-444553540000"), TypeLibType((short) 2), DefaultMember("Item"), ComImport]
    public class RECTANGLECOLLECTIONClass : IRectangleCollection, RECTANGLECOLLECTION
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);
    }
}
