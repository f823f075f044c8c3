/*
 * Unlike enumChangeEventMask, these are consecutive numbers, not bits: TAG_CHANGED is 1, each
 * later member adds one, and LAST_CHANGED ends at 19.
 */
namespace ATX45Lib
{
    public enum enumChangeMask
    {
        TAG_CHANGED = 1,
        MOUSE_CHANGED,
        FONT_CHANGED,
        COLOR_CHANGED,
        LOCATION_CHANGED,
        SELECTION_CHANGED,
        ATXLOCATIONX_CHANGED,
        ATXLOCATIONY_CHANGED,
        ATXSELPARAGS_CHANGED,
        ATXPARALIGNMENT_CHANGED,
        ATXMARGIONX_CHANGED,
        ATXSCROLLH_CHANGED,
        ATXSCROLLV_CHANGED,
        ATXPAGE_CHANGED,
        ATXPAGELINE_CHANGED,
        ATXLINE_CHANGED,
        ATXFORMATED_CHANGED,
        ATXCHANGED_CHANGED,
        LAST_CHANGED
    }
}
