/*
 * Parameterless callback type used to subscribe to AppActivated notifications.
 */
using System.Runtime.InteropServices;

namespace APPWMSPYLib;

[ComVisible(false)]
public delegate void _DAppWMSpyEvents_AppActivatedEventHandler();
