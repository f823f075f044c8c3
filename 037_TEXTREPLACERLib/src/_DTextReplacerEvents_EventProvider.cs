/*
 * Connects managed event handlers to the COM object's connection point. Each add creates a new
 * sink helper, advises it on the connection point, stores the returned cookie and the handler in
 * the helper, and keeps the helper in a list. Init finds the connection point lazily, on the first
 * add. Each remove finds the first helper holding an equal handler for that event and unadvises it
 * by its cookie. When that was the last helper, it releases the connection point and drops the
 * list, so the next add runs Init again. Every add and remove holds a lock on the provider
 * instance.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace TEXTREPLACERLib;

internal sealed partial class _DTextReplacerEvents_EventProvider : _DTextReplacerEvents_Event, IDisposable
{
    /// <summary>
    /// Set once by the constructor; it is only asked for connection points in Init.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;

    /// <summary>
    /// One helper per subscription, and each helper carries a delegate for only one of the two
    /// events. It is null before the first add and after the last remove.
    /// </summary>
    private ArrayList m_aEventSinkHelpers;

    /// <summary>
    /// Null means there are no live subscriptions, which makes the next add call Init.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;

    private void Init()
    {
        IConnectionPoint point = null;
        // The 16-byte interface ID of the outgoing interface requested from the container.
        Guid riid = new Guid(new byte[] {
            0xA4, 0x97, 0xFB, 0x27, 0xC4, 0xDA, 0xD1, 0x11,
            0xB8, 0x90, 0x0, 0x10, 0x4B, 0x2B, 0xA6, 0xE6
        });
        // A failing HRESULT surfaces as an exception before m_ConnectionPoint is assigned, so it
        // stays null and the next add retries Init.
        m_ConnectionPointContainer.FindConnectionPoint(ref riid, out point);
        m_ConnectionPoint = (IConnectionPoint)point;
        m_aEventSinkHelpers = new ArrayList();
    }

    public void add_DecoupledTextReplace(_DTextReplacerEvents_DecoupledTextReplaceEventHandler h)
    {
        // Locking on this makes adds and removes from different threads run one at a time against
        // the shared list and connection point.
        Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DTextReplacerEvents_SinkHelper _DTextReplacerEvents_SinkHelper = new _DTextReplacerEvents_SinkHelper();
            int dwCookie = 0;
            // If Advise throws, the helper never reaches the list, so nothing is left to unadvise.
            m_ConnectionPoint.Advise(_DTextReplacerEvents_SinkHelper, out dwCookie);
            _DTextReplacerEvents_SinkHelper.m_dwCookie = dwCookie;
            // The delegate is set after Advise, so a callback arriving in between finds it null
            // and the helper ignores that callback.
            _DTextReplacerEvents_SinkHelper.m_DecoupledTextReplaceDelegate = h;
            m_aEventSinkHelpers.Add(_DTextReplacerEvents_SinkHelper);
        }
        finally
        {
            Monitor.Exit(this);
        }
    }

    public void remove_DecoupledTextReplace(_DTextReplacerEvents_DecoupledTextReplaceEventHandler h)
    {
        Monitor.Enter(this);
        try
        {
            // Null before any add or after the last handler was removed, so there is nothing to
            // unadvise.
            if (m_aEventSinkHelpers == null)
            {
                return;
            }
            int count = m_aEventSinkHelpers.Count;
            int num = 0;
            if (0 >= count)
            {
                return;
            }
            while (true)
            {
                // Helpers subscribed to the other event hold null here and are skipped. Only the
                // first match is removed. For example, with handlers A, B, A, removing A drops
                // index 0 and leaves B, A.
                if (((_DTextReplacerEvents_SinkHelper)m_aEventSinkHelpers[num]).m_DecoupledTextReplaceDelegate != null && ((_DTextReplacerEvents_SinkHelper)m_aEventSinkHelpers[num]).m_DecoupledTextReplaceDelegate.Equals(h))
                {
                    break;
                }
                // No matching handler means a silent return with nothing changed.
                if (++num >= count)
                {
                    return;
                }
            }
            _DTextReplacerEvents_SinkHelper sinkHelper = (_DTextReplacerEvents_SinkHelper)m_aEventSinkHelpers[num];
            m_aEventSinkHelpers.RemoveAt(num);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
            // count was read before RemoveAt, so a value of 1 means the list is now empty. The
            // connection point is then released, and the next add calls Init again.
            if (count <= 1)
            {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
        finally
        {
            Monitor.Exit(this);
        }
    }

    /// <summary>
    /// Same steps as add_DecoupledTextReplace, but it fills m_DecoupledTextReplaceAllDelegate.
    /// </summary>
    public void add_DecoupledTextReplaceAll(_DTextReplacerEvents_DecoupledTextReplaceAllEventHandler h)
    {
        Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DTextReplacerEvents_SinkHelper _DTextReplacerEvents_SinkHelper = new _DTextReplacerEvents_SinkHelper();
            int dwCookie = 0;
            m_ConnectionPoint.Advise(_DTextReplacerEvents_SinkHelper, out dwCookie);
            _DTextReplacerEvents_SinkHelper.m_dwCookie = dwCookie;
            _DTextReplacerEvents_SinkHelper.m_DecoupledTextReplaceAllDelegate = h;
            m_aEventSinkHelpers.Add(_DTextReplacerEvents_SinkHelper);
        }
        finally
        {
            Monitor.Exit(this);
        }
    }

    /// <summary>
    /// Same search and teardown as remove_DecoupledTextReplace, matching on
    /// m_DecoupledTextReplaceAllDelegate instead.
    /// </summary>
    public void remove_DecoupledTextReplaceAll(_DTextReplacerEvents_DecoupledTextReplaceAllEventHandler h)
    {
        Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers == null)
            {
                return;
            }
            int count = m_aEventSinkHelpers.Count;
            int num = 0;
            if (0 >= count)
            {
                return;
            }
            while (true)
            {
                if (((_DTextReplacerEvents_SinkHelper)m_aEventSinkHelpers[num]).m_DecoupledTextReplaceAllDelegate != null && ((_DTextReplacerEvents_SinkHelper)m_aEventSinkHelpers[num]).m_DecoupledTextReplaceAllDelegate.Equals(h))
                {
                    break;
                }
                if (++num >= count)
                {
                    return;
                }
            }
            _DTextReplacerEvents_SinkHelper sinkHelper = (_DTextReplacerEvents_SinkHelper)m_aEventSinkHelpers[num];
            m_aEventSinkHelpers.RemoveAt(num);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
            if (count <= 1)
            {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
        finally
        {
            Monitor.Exit(this);
        }
    }

    /// <summary>
    /// Only stores the container. No connection is made until the first add. The cast throws
    /// InvalidCastException if the object is not an IConnectionPointContainer.
    /// </summary>
    public _DTextReplacerEvents_EventProvider(object container)
    {
        m_ConnectionPointContainer = (IConnectionPointContainer)container;
    }

    public void Dispose()
    {
        Unadvise();
        GC.SuppressFinalize(this);
    }
}
