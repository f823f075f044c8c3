/*
 * Three styles: SHAuto is 0, SHInvisible is 1 and SHVisible is 2.
 */
namespace ATX45Lib
{
    public enum enumSHStyles
    {
        SHAuto = 0,
        SHInvisible,
        SHVisible
    }
}
