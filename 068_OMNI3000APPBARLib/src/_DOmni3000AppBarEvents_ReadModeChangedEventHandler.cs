/*
 * Handler type for ReadModeChanged, receiving the new read-mode int; hidden from COM.
 */
namespace OMNI3000APPBARLib {
    using System.Runtime.InteropServices;
    
    [ComVisible(false)]
    public delegate void _DOmni3000AppBarEvents_ReadModeChangedEventHandler(int nReadMode);
}
