/*
 * Implements the event interface and is the object passed to Advise; each instance carries one
 * handler and the cookie used to unadvise it.
 */
using System.Runtime.InteropServices;

namespace APPWMSPYLib;

[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
public sealed class _DAppWMSpyEvents_SinkHelper : _DAppWMSpyEvents
{
    public _DAppWMSpyEvents_AppActivatedEventHandler? m_AppActivatedDelegate;

    public _DAppWMSpyEvents_AppDeactivatedEventHandler? m_AppDeactivatedDelegate;

    /// <summary>
    /// Cookie returned by Advise; the provider passes it to Unadvise when the handler is removed.
    /// </summary>
    public int m_dwCookie;

    public void AppActivated()
    {
        // Copying the field to a local means the value checked for null is the same one invoked.
        _DAppWMSpyEvents_AppActivatedEventHandler? appActivatedDelegate = m_AppActivatedDelegate;
        if (appActivatedDelegate != null)
        {
            appActivatedDelegate();
            return;
        }
    }

    public void AppDeactivated()
    {
        _DAppWMSpyEvents_AppDeactivatedEventHandler? appDeactivatedDelegate = m_AppDeactivatedDelegate;
        if (appDeactivatedDelegate != null)
        {
            appDeactivatedDelegate();
            return;
        }
    }

    internal _DAppWMSpyEvents_SinkHelper()
    {
        m_dwCookie = 0;
        m_AppActivatedDelegate = null;
        m_AppDeactivatedDelegate = null;
    }
}
