/*
 * Declares the integer option sets that the toolbar and tree view COM classes use as property and
 * argument values. Each Guid ties an enum to its entry in the control's type library.
 */
namespace MSComctlLib
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("66833FE2-8583-11D1-B16A-00C0F0283628")]
    public enum ToolbarStyleConstants
    {
        tbrStandard,
        tbrFlat
    }

    [Guid("66833FE3-8583-11D1-B16A-00C0F0283628")]
    public enum ToolbarTextAlignConstants
    {
        tbrTextAlignBottom,
        tbrTextAlignRight
    }

    [Guid("C74190B1-8589-11D1-B16A-00C0F0283628")]
    public enum TreeLineStyleConstants
    {
        tvwTreeLines,
        tvwRootLines
    }

    [Guid("C74190B3-8589-11D1-B16A-00C0F0283628")]
    public enum TreeRelationshipConstants
    {
        tvwFirst,
        tvwLast,
        tvwNext,
        tvwPrevious,
        tvwChild
    }

    [Guid("C74190B2-8589-11D1-B16A-00C0F0283628")]
    public enum TreeStyleConstants
    {
        /// <summary>
        /// None of these members has an explicit value, so each is numbered from zero in order:
        /// tvwTextOnly is 0 and tvwTreelinesPlusMinusPictureText is 7. Reordering or inserting a
        /// member changes the integer sent to the control.
        /// </summary>
        tvwTextOnly,
        tvwPictureText,
        tvwPlusMinusText,
        tvwPlusPictureText,
        tvwTreelinesText,
        tvwTreelinesPictureText,
        tvwTreelinesPlusMinusText,
        tvwTreelinesPlusMinusPictureText
    }

    [Guid("66833FE1-8583-11D1-B16A-00C0F0283628")]
    public enum ValueConstants
    {
        tbrUnpressed,
        tbrPressed
    }

    [TypeLibType(0x10)]
    public enum VB4AppearanceConstants
    {
        /// <summary>
        /// TypeLibVar 0x40 is the Hidden flag, which hides the member from type library browsers
        /// without changing its value.
        /// </summary>
        [TypeLibVar(0x40)]
        vbFlat,
        [TypeLibVar(0x40)]
        vb3D
    }
}
