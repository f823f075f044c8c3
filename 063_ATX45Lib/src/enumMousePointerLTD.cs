/*
 * Has the same names and values, 0 to 11, as enumMousePointer's first twelve members, each name
 * ending in an underscore.
 */
namespace ATX45Lib
{
    public enum enumMousePointerLTD
    {
        Default_,
        Arrow_,
        Cross_,
        I_beam_,
        Icon_,
        Size__,
        Size_NE_SW_,
        Size_N_S_,
        Size_NW_SE_,
        Size_W_E_,
        Up_arrow_,
        Hourglass_
    }
}
