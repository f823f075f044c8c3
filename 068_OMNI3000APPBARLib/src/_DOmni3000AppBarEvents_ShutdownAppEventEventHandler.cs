/*
 * Parameterless handler type for the control's ShutdownAppEvent notification, hidden from COM.
 */
namespace OMNI3000APPBARLib {
    using System.Runtime.InteropServices;
    
    [ComVisible(false)]
    public delegate void _DOmni3000AppBarEvents_ShutdownAppEventEventHandler();
}
