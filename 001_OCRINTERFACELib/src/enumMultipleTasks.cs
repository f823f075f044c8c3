/*
 * Bit values for AsyncMultipleTasks that combine with |; for example, AMT_LOCATE | AMT_RECOGNIZE
 * gives 12.
 */
namespace OCRINTERFACELib
{
    public enum enumMultipleTasks
    {
        AMT_AUTOROTATE = 1,
        AMT_DESKEW = 2,
        AMT_LOCATE = 4,
        AMT_RECOGNIZE = 8,
        AMT_WHITEONBLACK = 0x10,
        AMT_DESPECKLE = 0x20,
        AMT_STRAIGHTEN = 0x40
    }
}
