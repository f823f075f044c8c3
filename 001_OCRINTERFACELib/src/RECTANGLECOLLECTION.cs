/*
 * Adds no members to IRectangleCollection; its CoClass attribute makes new RECTANGLECOLLECTION()
 * create a RECTANGLECOLLECTIONClass instance.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [CoClass(typeof(RECTANGLECOLLECTIONClass)), Guid("5612B923-3C8C-11D0-9C96-444553540000")]
    public interface RECTANGLECOLLECTION : IRectangleCollection
    {
    }
}
