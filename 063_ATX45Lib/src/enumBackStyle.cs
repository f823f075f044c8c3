/*
 * Two background styles: ATX_Transparent is 0 and ATX_Opaque is 1.
 */
namespace ATX45Lib
{
    public enum enumBackStyle
    {
        ATX_Transparent,
        ATX_Opaque
    }
}
