/*
 * Declares one delegate per event method of _DTWAINInterfaceEvents, with matching parameters;
 * ComVisible(false) keeps them out of what COM sees.
 */
namespace TWAININTERFACELib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_InitializationDoneEventHandler();

    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_ScanCanceledEventHandler();

    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_ScanDoneEventHandler();

    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_ScanFailedEventHandler();

    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_ScanPercentDoneEventHandler(int percentDone);

    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_ScanStartedEventHandler();

    /// <summary>
    /// With several handlers attached, each sees the doNotDelete value the previous one left, and
    /// the last write is what goes back.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_ScannedPictureEventHandler(int picturePtr, ref int doNotDelete);

    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler(enumLaunchType launchType);

    [ComVisible(false)]
    public delegate void _DTWAINInterfaceEvents_TransferReadyEventHandler();
}
