/*
 * Bridges .NET event subscriptions to a COM connection point on the object given to the
 * constructor. Adding a handler for either event looks up the connection point on first use,
 * creates a new sink helper, advises it and keeps it in one list shared by both events. Removing a
 * handler unadvises the first sink whose delegate for that event equals it; if that was the last
 * sink, the connection point is released and both fields are cleared so the next add starts over.
 * Every add and remove locks on the instance.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace APPWMSPYLib;

internal sealed partial class _DAppWMSpyEvents_EventProvider : _DAppWMSpyEvents_Event, IDisposable
{
    /// <summary>
    /// Set once by the constructor, where the cast throws if the object is not a connection point
    /// container.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;

    /// <summary>
    /// Holds the advised sinks for both events; null before the first add and after the last sink
    /// is removed.
    /// </summary>
    private ArrayList? m_aEventSinkHelpers;

    private IConnectionPoint? m_ConnectionPoint;

    /// <summary>
    /// Called only while m_ConnectionPoint is null, so creating a new empty list never discards
    /// sinks that are still advised.
    /// </summary>
    private void Init()
    {
        IConnectionPoint? pCP = null;
        Guid guid = new Guid(new byte[] { 37, 194, 132, 105, 50, 107, 209, 17, 181, 210, 0, 160, 36, 140, 82, 236 });
        m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pCP);
        m_ConnectionPoint = pCP;
        m_aEventSinkHelpers = new ArrayList();
    }

    public event _DAppWMSpyEvents_AppActivatedEventHandler AppActivated
    { add { var handler = value;
        lock (this)
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }

            _DAppWMSpyEvents_SinkHelper sinkHelper = new _DAppWMSpyEvents_SinkHelper();
            int pdwCookie = 0;
            // Advise runs before the delegate is stored, so a callback arriving in between finds a
            // null delegate and the sink skips it. Each handler gets its own sink and cookie, so
            // adding the same handler twice advises two sinks.
            m_ConnectionPoint!.Advise(sinkHelper, out pdwCookie);
            sinkHelper.m_dwCookie = pdwCookie;
            sinkHelper.m_AppActivatedDelegate = handler;
            m_aEventSinkHelpers!.Add(sinkHelper);
        }
    }

    remove { var handler = value;
        lock (this)
        {
            if (m_aEventSinkHelpers == null)
            {
                return;
            }

            int count = m_aEventSinkHelpers.Count;
            int i = 0;
            if (0 < count)
            {
                while (true)
                {
                    _DAppWMSpyEvents_SinkHelper sinkHelper = (_DAppWMSpyEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_AppActivatedDelegate != null &&
                        sinkHelper.m_AppActivatedDelegate!.Equals((object?)handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint!.Unadvise(sinkHelper.m_dwCookie);
                        // count is the list size before RemoveAt and includes sinks for the other
                        // event: with 2 sinks, 1 remains and the connection point stays; with 1
                        // sink, the list is now empty and everything is released.
                        if (count > 1)
                        {
                            break;
                        }

                        Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }

                    i++;
                    // If no sink matches, nothing changes; each call removes at most the first
                    // match.
                    if (i >= count)
                    {
                        break;
                    }
                }
            }
        }
    } }

    public event _DAppWMSpyEvents_AppDeactivatedEventHandler AppDeactivated
    { add { var handler = value;
        lock (this)
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }

            _DAppWMSpyEvents_SinkHelper sinkHelper = new _DAppWMSpyEvents_SinkHelper();
            int pdwCookie = 0;
            m_ConnectionPoint!.Advise(sinkHelper, out pdwCookie);
            sinkHelper.m_dwCookie = pdwCookie;
            sinkHelper.m_AppDeactivatedDelegate = handler;
            m_aEventSinkHelpers!.Add(sinkHelper);
        }
    }

    remove { var handler = value;
        lock (this)
        {
            if (m_aEventSinkHelpers == null)
            {
                return;
            }

            int count = m_aEventSinkHelpers.Count;
            int i = 0;
            if (0 < count)
            {
                while (true)
                {
                    _DAppWMSpyEvents_SinkHelper sinkHelper = (_DAppWMSpyEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_AppDeactivatedDelegate != null &&
                        sinkHelper.m_AppDeactivatedDelegate!.Equals((object?)handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint!.Unadvise(sinkHelper.m_dwCookie);
                        if (count > 1)
                        {
                            break;
                        }

                        Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }

                    i++;
                    if (i >= count)
                    {
                        break;
                    }
                }
            }
        }
    } }

    public _DAppWMSpyEvents_EventProvider(object container)
    {
        m_ConnectionPointContainer = (IConnectionPointContainer)container;
    }

    public void Dispose()
    {
        // Invokes the virtual Finalize through reflection, which dispatches to this instance's
        // most derived override, then stops the runtime from finalizing it later.
        typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic)!.Invoke(this, null);
        GC.SuppressFinalize(this);
    }
}
