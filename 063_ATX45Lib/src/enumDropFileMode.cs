/*
 * The two drop modes: NoDrop is 0 and DropEvent is 1.
 */
namespace ATX45Lib
{
    public enum enumDropFileMode
    {
        NoDrop,
        DropEvent
    }
}
