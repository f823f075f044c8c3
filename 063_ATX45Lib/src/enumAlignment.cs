/*
 * Lists four alignments, numbered from 0 for ATX_LEFT to 3 for ATX_JUSTIFIED.
 */
namespace ATX45Lib
{
    public enum enumAlignment
    {
        ATX_LEFT,
        ATX_RIGHT,
        ATX_CENTERED,
        ATX_JUSTIFIED
    }
}
