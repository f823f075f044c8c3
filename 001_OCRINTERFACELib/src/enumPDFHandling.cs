/*
 * Lists three PDF handling modes with the implicit values 0, 1 and 2.
 */
namespace OCRINTERFACELib
{
    public enum enumPDFHandling
    {
        PH_NotPDF,
        PH_ExtractText,
        PH_Recognize
    }
}
