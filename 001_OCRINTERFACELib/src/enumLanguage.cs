/*
 * Gives each language its own bit, so European, 0x3ff (1023), is all ten bits from 1 to 0x200
 * combined.
 */
namespace OCRINTERFACELib
{
    public enum enumLanguage
    {
        English = 1,
        French = 2,
        German = 4,
        Italian = 8,
        Spanish = 0x10,
        Portuguese = 0x20,
        Danish = 0x40,
        Dutch = 0x80,
        Norwegian = 0x100,
        Swedish = 0x200,
        European = 0x3ff
    }
}
