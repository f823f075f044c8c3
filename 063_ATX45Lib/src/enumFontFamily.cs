/*
 * Six font families, numbered from 0 for DontCare to 5 for Decor.
 */
namespace ATX45Lib
{
    public enum enumFontFamily
    {
        DontCare,
        Roman,
        Swiss,
        Modern,
        Script,
        Decor
    }
}
