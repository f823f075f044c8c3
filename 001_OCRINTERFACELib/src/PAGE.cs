/*
 * Adds no members to IPage; its CoClass attribute makes new PAGE() create a PAGEClass instance.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [CoClass(typeof(PAGEClass)), Guid("85C23CC9-AE36-11CF-9C96-444553540000")]
    public interface PAGE : IPage
    {
    }
}
