/*
 * Three clipboard actions numbered 1 to 3; zero is not a member.
 */
namespace ATX45Lib
{
    public enum enumClipboardAction
    {
        ATX_CUT = 1,
        ATX_COPY,
        ATX_PASTE
    }
}
