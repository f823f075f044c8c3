/*
 * Adds no members to IRegionCollection; through CoClass, new REGIONCOLLECTION() creates a
 * REGIONCOLLECTIONClass instance.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("297730E1-AF2D-11CF-9C96-444553540000"), CoClass(typeof(REGIONCOLLECTIONClass))]
    public interface REGIONCOLLECTION : IRegionCollection
    {
    }
}
