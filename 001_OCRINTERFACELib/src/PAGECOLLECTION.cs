/*
 * Adds no members to IPageCollection; through its CoClass attribute, new PAGECOLLECTION() creates
 * a PAGECOLLECTIONClass instance.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("85C23CC1-AE36-11CF-9C96-444553540000"), CoClass(typeof(PAGECOLLECTIONClass))]
    public interface PAGECOLLECTION : IPageCollection
    {
    }
}
