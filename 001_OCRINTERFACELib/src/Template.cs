/*
 * Adds no members to ITemplate; through CoClass, new Template() creates a TemplateClass instance.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("D559ECA3-B2EC-11CF-9C96-444553540000"), CoClass(typeof(TemplateClass))]
    public interface Template : ITemplate
    {
    }
}
