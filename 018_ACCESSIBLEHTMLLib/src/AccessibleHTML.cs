/*
 * Connects the HTML control's COM connection-point events to .NET delegates. The event provider
 * wraps the control's IConnectionPointContainer. The first add_ call looks up the connection
 * point. Every add_ call then builds a new sink helper, advises it on its own and keeps it, with
 * its cookie, in a list. A remove_ call unadvises the first sink that holds an equal delegate for
 * that event. Removing the last sink, or disposing, releases the connection point, so a later add_
 * looks it up again.
 */
namespace ACCESSIBLEHTMLLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Implements the COM event interface for a single subscription. The constructor is internal,
    /// so only this assembly creates instances. Each add_ method of the provider sets exactly one
    /// delegate field on the helper it creates.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IAccessibleHTMLCtrlEvents_SinkHelper: _IAccessibleHTMLCtrlEvents
    {
        /// <summary>
        /// The provider fills only the field for the event being subscribed and leaves the other
        /// delegate fields null.
        /// </summary>
        public _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler m_DocumentCompleteDelegate;
        public _IAccessibleHTMLCtrlEvents_EventEventHandler m_EventDelegate;
        public _IAccessibleHTMLCtrlEvents_SpeechStoppedEventHandler m_SpeechStoppedDelegate;
        public _IAccessibleHTMLCtrlEvents_EnableBackEventHandler m_EnableBackDelegate;
        public _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler m_EnableForwardDelegate;
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise for this sink. remove_ and Dispose pass it
        /// back to Unadvise, so it must not change while the sink is advised.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The null check lets a sink whose subscription is for a different event receive this call
        /// and do nothing.
        /// </summary>
        public void DocumentComplete(string a)
        {
            if (m_DocumentCompleteDelegate != null)
            {
                m_DocumentCompleteDelegate(a);
            }
        }

        public void Event(string a)
        {
            if (m_EventDelegate != null)
            {
                m_EventDelegate(a);
            }
        }

        /// <summary>
        /// Same forwarding pattern, with no argument to pass on.
        /// </summary>
        public void SpeechStopped()
        {
            if (m_SpeechStoppedDelegate != null)
            {
                m_SpeechStoppedDelegate();
            }
        }

        /// <summary>
        /// The int is passed to the delegate unchanged; the sink does not interpret it.
        /// </summary>
        public void EnableBack(int a)
        {
            if (m_EnableBackDelegate != null)
            {
                m_EnableBackDelegate(a);
            }
        }

        public void EnableForward(int a)
        {
            if (m_EnableForwardDelegate != null)
            {
                m_EnableForwardDelegate(a);
            }
        }

        /// <summary>
        /// Starts with no cookie and no delegates. The provider assigns the cookie only after
        /// Advise has returned, and then assigns one delegate.
        /// </summary>
        internal _IAccessibleHTMLCtrlEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_DocumentCompleteDelegate = null;
            m_EventDelegate = null;
            m_SpeechStoppedDelegate = null;
            m_EnableBackDelegate = null;
            m_EnableForwardDelegate = null;
        }
    }

    internal sealed partial class _IAccessibleHTMLCtrlEvents_EventProvider : _IAccessibleHTMLCtrlEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Set by the constructor and kept for the provider's lifetime. Init uses it to look the
        /// connection point up again after a full release.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sink helpers in subscription order. Null until the first add_. Init creates it together
        /// with m_ConnectionPoint, and it is cleared together with m_ConnectionPoint on the last
        /// remove_ or on Dispose.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means no sink is advised; the add_ methods test it to decide whether Init must run
        /// first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Asks the container for the connection point of the event interface identified by the
        /// GUID below, and starts a new empty helper list. The add_ methods call it under the lock,
        /// and only while m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            System.Guid tempGUID = new System.Guid(new byte[] { 0xCF, 0xEF, 0xE7, 0x6A, 0x72, 0xAC, 0xD2, 0x11, 0xA7, 0xE1, 0x0, 0x10, 0x4B, 0x2B, 0xA6, 0xDC });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempGUID, out tempConnectionPoint);
            m_ConnectionPoint = tempConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_DocumentComplete(_IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler handler)
        {
            // Locking the provider instance makes Init, Advise and the list update one step with
            // respect to the other add_, remove_ and Dispose calls.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = new _IAccessibleHTMLCtrlEvents_SinkHelper();
                int cookie = 0;
                // Advise runs before the helper is stored, so if it throws, the list is left
                // unchanged. Each handler gets its own sink and cookie, even if the same handler
                // is added twice.
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                // The delegate is assigned after Advise returns. Until then the sink has no
                // delegate, and any call it receives does nothing.
                tempSinkHelper.m_DocumentCompleteDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Scans the list in order for the first helper whose DocumentComplete delegate equals the
        /// handler. If nothing was ever added, or nothing matches, nothing changes. A handler added
        /// twice needs two removes.
        /// </summary>
        public void remove_DocumentComplete(_IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // count is read before the loop. The break after RemoveAt stops the loop from
                    // reading past the shortened list with the old count.
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = (_IAccessibleHTMLCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((tempSinkHelper.m_DocumentCompleteDelegate != null) && (tempSinkHelper.m_DocumentCompleteDelegate.Equals(handler)))
                        {
                            // The helper leaves the list first and is then unadvised with its own
                            // cookie.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            // count is the size before removal, so 1 means the list is now empty.
                            // For example, with two subscriptions the first removal sees count 2
                            // and keeps the connection point. The second sees count 1 and releases
                            // it, so the next add_ calls Init again.
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same sequence as add_DocumentComplete, but the handler goes into the Event slot.
        /// </summary>
        public void add_Event(_IAccessibleHTMLCtrlEvents_EventEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = new _IAccessibleHTMLCtrlEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_EventDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Matches on m_EventDelegate only, so a handler registered for a different event is never
        /// removed here, even if it is the same delegate.
        /// </summary>
        public void remove_Event(_IAccessibleHTMLCtrlEvents_EventEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = (_IAccessibleHTMLCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((tempSinkHelper.m_EventDelegate != null) && (tempSinkHelper.m_EventDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same sequence as add_DocumentComplete, but for the parameterless SpeechStopped slot.
        /// </summary>
        public void add_SpeechStopped(_IAccessibleHTMLCtrlEvents_SpeechStoppedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = new _IAccessibleHTMLCtrlEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_SpeechStoppedDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same removal rules as remove_DocumentComplete, matching only m_SpeechStoppedDelegate.
        /// </summary>
        public void remove_SpeechStopped(_IAccessibleHTMLCtrlEvents_SpeechStoppedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = (_IAccessibleHTMLCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((tempSinkHelper.m_SpeechStoppedDelegate != null) && (tempSinkHelper.m_SpeechStoppedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same sequence as add_DocumentComplete, but for the EnableBack slot.
        /// </summary>
        public void add_EnableBack(_IAccessibleHTMLCtrlEvents_EnableBackEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = new _IAccessibleHTMLCtrlEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_EnableBackDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same removal rules, matching only m_EnableBackDelegate.
        /// </summary>
        public void remove_EnableBack(_IAccessibleHTMLCtrlEvents_EnableBackEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = (_IAccessibleHTMLCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((tempSinkHelper.m_EnableBackDelegate != null) && (tempSinkHelper.m_EnableBackDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same sequence as add_DocumentComplete, but for the EnableForward slot.
        /// </summary>
        public void add_EnableForward(_IAccessibleHTMLCtrlEvents_EnableForwardEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = new _IAccessibleHTMLCtrlEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_EnableForwardDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same removal rules, matching only m_EnableForwardDelegate.
        /// </summary>
        public void remove_EnableForward(_IAccessibleHTMLCtrlEvents_EnableForwardEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = (_IAccessibleHTMLCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((tempSinkHelper.m_EnableForwardDelegate != null) && (tempSinkHelper.m_EnableForwardDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException if container does not implement
        /// IConnectionPointContainer. No connection point is looked up until the first add_.
        /// </summary>
        public _IAccessibleHTMLCtrlEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Unadvises every remaining sink with its cookie, then releases the connection point and
        /// clears both fields. With no subscriptions it only suppresses finalization. The container
        /// is kept, so a later add_ would run Init again.
        /// </summary>
        public void Dispose()
        {
            lock (this)
            {
                if (m_ConnectionPoint != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _IAccessibleHTMLCtrlEvents_SinkHelper tempSinkHelper = (_IAccessibleHTMLCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
                        m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            System.GC.SuppressFinalize(this);
        }
    }
}
