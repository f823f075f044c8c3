/*
 * Lists the form field kinds with implicit values 0 through 5, where FT_Unknown is 0.
 */
namespace OCRINTERFACELib
{
    public enum enumFieldType
    {
        FT_Unknown,
        FT_Group,
        FT_Text,
        FT_CombText,
        FT_CheckBox,
        FT_CombTextCharacter
    }
}
