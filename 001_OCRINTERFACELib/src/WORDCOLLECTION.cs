/*
 * Adds no members to IWordCollection; through CoClass, new WORDCOLLECTION() creates a
 * WORDCOLLECTIONClass instance.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [CoClass(typeof(WORDCOLLECTIONClass)), Guid("ABB5D027-AFBE-11CF-9C96-444553540000")]
    public interface WORDCOLLECTION : IWordCollection
    {
    }
}
