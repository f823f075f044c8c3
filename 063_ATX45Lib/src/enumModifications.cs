/*
 * Bit flags that can be combined; for example, ATX_WrapSpacesIndividually | ATX_NoAutoScroll is 1
 * | 8 = 9.
 */
namespace ATX45Lib
{
    public enum enumModifications
    {
        ATX_WrapSpacesIndividually = 1,
        ATX_MoveCursorAfterPaste = 2,
        ATX_PrintStartWithoutDialog = 4,
        ATX_NoAutoScroll = 8
    }
}
