/*
 * Two refresh choices: SHImmediately is 0 and SHDelayed is 1.
 */
namespace ATX45Lib
{
    public enum enumObjectRefresh
    {
        SHImmediately = 0,
        SHDelayed
    }
}
