/*
 * ATX_PROTECT_NONE is 0 by position, while ATX_PROTECT_CHANGES is set to -1, outside the 0 to 2
 * run of the others.
 */
namespace ATX45Lib
{
    public enum enumWriteProtect
    {
        ATX_PROTECT_NONE,
        ATX_PROTECT_CHANGES = -1,
        ATX_PROTECT_KEYBOARD = 1,
        ATX_PROTECT_SCREEN = 2
    }
}
