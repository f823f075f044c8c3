/*
 * Every member is a different single bit, so the members can be OR-ed into one int; for example,
 * ATXFONT_CHANGED_MASK | ATXCOLOR_CHANGED_MASK gives 4 | 8 = 12.
 */
namespace ATX45Lib
{
    public enum enumChangeEventMask
    {
        /// <summary>
        /// -2147483648 is 0x80000000, the sign bit of a 32-bit int, so a mask that includes this
        /// flag is negative.
        /// </summary>
        ATXCHANGED_USER_MASK = -2147483648,
        ATXTAG_CHANGED_MASK = 1,
        ATXMOUSE_CHANGED_MASK = 2,
        ATXFONT_CHANGED_MASK = 4,
        ATXCOLOR_CHANGED_MASK = 8,
        ATXCURSORLOCATION_CHANGED_MASK = 0x10,
        ATXSELECTION_CHANGED_MASK = 0x20,
        ATXLOCATIONX_CHANGED_MASK = 0x40,
        ATXLOCATIONY_CHANGED_MASK = 0x80,
        ATXSELPARAGS_CHANGED_MASK = 0x100,
        ATXPARALIGNMENT_CHANGED_MASK = 0x200,
        ATXMARGIONX_CHANGED_MASK = 0x400,
        ATXSCROLLH_CHANGED_MASK = 0x800,
        ATXSCROLLV_CHANGED_MASK = 0x1000,
        ATXPAGE_CHANGED_MASK = 0x2000,
        ATXPAGELINE_CHANGED_MASK = 0x4000,
        ATXLINE_CHANGED_MASK = 0x8000,
        ATXFORMATED_CHANGED_MASK = 0x10000,
        ATXCHANGED_CHANGED_MASK = 0x20000
    }
}
