/*
 * Fifteen mouse pointer shapes, numbered from 0 for Default to 14 for BigCross.
 */
namespace ATX45Lib
{
    public enum enumMousePointer
    {
        Default,
        Arrow,
        Cross,
        I_beam,
        Icon,
        Size_,
        Size_NE_SW,
        Size_N_S,
        Size_NW_SE,
        Size_W_E,
        Up_arrow,
        Hourglass,
        Halo,
        Finger,
        BigCross
    }
}
