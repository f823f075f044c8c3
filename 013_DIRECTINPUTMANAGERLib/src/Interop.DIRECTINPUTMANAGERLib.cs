using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
namespace DIRECTINPUTMANAGERLib
{
    /// <summary>
    /// The "sink" helper class is a generated class that receives the events fired by the COM object.
    /// The sink helper is an implementation of the <i>_DDirectInputManagerEvents</i> interface that responds
    /// to the events exposed by the COM object by calling the delegate registered with it.
    /// At run time, when a COM event fires, the COM object invokes the method on the sink helper that implements the event.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None),
    TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DDirectInputManagerEvents_SinkHelper : _DDirectInputManagerEvents
    {
        /// <summary>
        /// This is the implementation of the DirectionChange method.
        /// This method calls the delegate subscribed to the DirectionChange method.
        /// </summary>
        /// <param name="nDirection">A parameter of type System.Int32.</param>
        /// <param name="bPressed">A parameter of type System.Boolean.</param>
        public void DirectionChange(System.Int32 nDirection, System.Boolean bPressed)
        {
            // Each sink carries only one of the two delegates, so the other event reaches it with
            // a null delegate and is ignored.
            if (m_DirectionChangeDelegate != null)
            {
                m_DirectionChangeDelegate(nDirection, bPressed);
            }
        }

        /// <summary>
        /// This is the implementation of the ButtonChange method.
        /// This method calls the delegate subscribed to the ButtonChange method.
        /// </summary>
        /// <param name="nButtonID">A parameter of type System.Int32.</param>
        /// <param name="bPressed">A parameter of type System.Boolean.</param>
        public void ButtonChange(System.Int32 nButtonID, System.Boolean bPressed)
        {
            if (m_ButtonChangeDelegate != null)
            {
                m_ButtonChangeDelegate(nButtonID, bPressed);
            }
        }

        internal _DDirectInputManagerEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_DirectionChangeDelegate = null;
            m_ButtonChangeDelegate = null;
        }

        public _DDirectInputManagerEvents_DirectionChangeEventHandler m_DirectionChangeDelegate;

        public _DDirectInputManagerEvents_ButtonChangeEventHandler m_ButtonChangeDelegate;

        /// <summary>
        /// This holds the cookie returned by Advise, which Unadvise needs to end this sink's
        /// connection.
        /// </summary>
        public int m_dwCookie;

    }

    [ComImport,
    Guid("97F59327-883A-11D2-B890-00104B2BA6E6"),
    InterfaceType(ComInterfaceType.InterfaceIsIDispatch),
    TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DDirectInputManagerEvents
    {
        /// <summary>
        /// The COM source raises events by dispatch id, not by name, so these ids must match the
        /// ones it fires.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DirectionChange(int nDirection, bool bPressed);

        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ButtonChange(int nButtonID, bool bPressed);
    }

    /// <summary>
    /// The source interface has methods that need to be implemented by delegates.
    /// This delegate matches the signature of the DirectionChange method of the <i>_DDirectInputManagerEvents</i> source interface.
    /// </summary>
    /// <param name="nDirection">A parameter of type System.Int32.</param>
    /// <param name="bPressed">A parameter of type System.Boolean.</param>
    [ComVisible(false)]
    public delegate void _DDirectInputManagerEvents_DirectionChangeEventHandler(System.Int32 nDirection, System.Boolean bPressed);

    /// <summary>
    /// The source interface has methods that need to be implemented by delegates.
    /// This delegate matches the signature of the ButtonChange method of the <i>_DDirectInputManagerEvents</i> source interface.
    /// </summary>
    /// <param name="nButtonID">A parameter of type System.Int32.</param>
    /// <param name="bPressed">A parameter of type System.Boolean.</param>
    [ComVisible(false)]
    public delegate void _DDirectInputManagerEvents_ButtonChangeEventHandler(System.Int32 nButtonID, System.Boolean bPressed);

    /// <summary>
    /// Every added handler gets its own sink and Advise cookie, and all sinks share one connection
    /// point.
    /// </summary>
    internal sealed partial class _DDirectInputManagerEvents_EventProvider : _DDirectInputManagerEvents_Event, IDisposable
    {
        /// <summary>
        /// This IConnectionPointContainer is the connection point container of
        /// the COM object that has the connection point that we want to access.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// This ArrayList provides a list of the ConnectionPoint cookie and SinkHelper pairs as they are created.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// A managed pointer to the connection point so that we can release our reference to it at dispose time.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            Guid CLSID_SourceInterface = new Guid(new byte[] { 0x27, 0x93, 0xf5, 0x97, 0x3a, 0x88, 0xd2, 0x11, 0xb8, 0x90, 0x00, 0x10, 0x4b, 0x2b, 0xa6, 0xe6 });
            // A failing HRESULT surfaces as an exception, which leaves m_ConnectionPoint null so a
            // later add tries the lookup again.
            m_ConnectionPointContainer.FindConnectionPoint(ref CLSID_SourceInterface, out tmp);
            m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_DirectionChange(_DDirectInputManagerEvents_DirectionChangeEventHandler handler)
        {
            lock (this)
            {
                // The connection point is looked up only on the first add, or on the first add
                // after the last handler was removed.
                if (null == m_ConnectionPoint)
                {
                    Init();
                }

                _DDirectInputManagerEvents_SinkHelper eventSink = new _DDirectInputManagerEvents_SinkHelper();
                int cookie = 0;
                // Advise runs before the sink is added to the list, so if it throws, nothing is
                // recorded. An event that arrives before the delegate is assigned is dropped by
                // the sink's null check.
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_DirectionChangeDelegate = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        public void remove_DirectionChange(_DDirectInputManagerEvents_DirectionChangeEventHandler handler)
        {
            lock (this)
            {
                // This is null before any add and after the last removal. Removing a handler that
                // was never added does nothing.
                if (null != m_aEventSinkHelpers)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _DDirectInputManagerEvents_SinkHelper eventSink = (_DDirectInputManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Delegate equality compares target and method, so a new delegate over the
                        // same method and object matches.
                        if ((null != eventSink.m_DirectionChangeDelegate) && (eventSink.m_DirectionChangeDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // The cookie from this sink's own Advise call ends only that sink's
                            // connection. Other handlers stay connected.
                            m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            // count was read before RemoveAt, so this is true only when the
                            // removed sink was the last one. The connection point is then released
                            // and both fields are set to null, so the next add calls Init again.
                            if (1 >= count)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Only the first matching sink is removed, so a handler added twice
                            // must be removed twice. Stopping here also matters because RemoveAt
                            // has shifted the later entries and count is now stale.
                            break;
                        }
                    }
                }
            }
        }

        public void add_ButtonChange(_DDirectInputManagerEvents_ButtonChangeEventHandler handler)
        {
            lock (this)
            {
                if (null == m_ConnectionPoint)
                {
                    Init();
                }

                _DDirectInputManagerEvents_SinkHelper eventSink = new _DDirectInputManagerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_ButtonChangeDelegate = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        public void remove_ButtonChange(_DDirectInputManagerEvents_ButtonChangeEventHandler handler)
        {
            lock (this)
            {
                if (null != m_aEventSinkHelpers)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _DDirectInputManagerEvents_SinkHelper eventSink = (_DDirectInputManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Sinks created for DirectionChange have a null ButtonChange delegate, so
                        // they are skipped here.
                        if ((null != eventSink.m_ButtonChangeDelegate) && (eventSink.m_ButtonChangeDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                            if (1 >= count)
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
        /// No COM call is made here. The cast throws if the object does not implement
        /// IConnectionPointContainer.
        /// </summary>
        public _DDirectInputManagerEvents_EventProvider(System.Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// This unadvises every remaining sink and releases the connection point. A second call
        /// does nothing because m_ConnectionPoint is already null.
        /// </summary>
        public void Dispose()
        {
            lock (this)
            {
                if (null != m_ConnectionPoint)
                {
                    if (null != m_aEventSinkHelpers)
                    {
                        foreach (_DDirectInputManagerEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                        {
                            m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        }
                        m_aEventSinkHelpers = null;
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                }
            }
            GC.SuppressFinalize(this);
        }
    }
}
