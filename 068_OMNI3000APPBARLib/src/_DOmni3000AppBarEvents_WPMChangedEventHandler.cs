/*
 * Handler type for WPMChanged, receiving the new WPM int; hidden from COM.
 */
namespace OMNI3000APPBARLib {
    using System.Runtime.InteropServices;
    
    [ComVisible(false)]
    public delegate void _DOmni3000AppBarEvents_WPMChangedEventHandler(int nWPM);
}
