namespace OMNI3000APPBARLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("E184F7E9-F91D-11D0-B5D2-00A0248C52EC"), CoClass(typeof(Omni3000AppBarClass))]
    public interface Omni3000AppBar : _DOmni3000AppBar, _DOmni3000AppBarEvents_Event
    {
    }

    [ComEventInterface(typeof(_DOmni3000AppBarEvents), typeof(_DOmni3000AppBarEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DOmni3000AppBarEvents_Event
    {
        event _DOmni3000AppBarEvents_ShutdownAppEventEventHandler ShutdownAppEvent;
        event _DOmni3000AppBarEvents_ReadEventEventHandler ReadEvent;
        event _DOmni3000AppBarEvents_PauseEventEventHandler PauseEvent;
        event _DOmni3000AppBarEvents_BackEventEventHandler BackEvent;
        event _DOmni3000AppBarEvents_ForwardEventEventHandler ForwardEvent;
        event _DOmni3000AppBarEvents_DictionaryEventEventHandler DictionaryEvent;
        event _DOmni3000AppBarEvents_SyllableEventEventHandler SyllableEvent;
        event _DOmni3000AppBarEvents_EndReadingEventEventHandler EndReadingEvent;
        event _DOmni3000AppBarEvents_ReadModeChangedEventHandler ReadModeChanged;
        event _DOmni3000AppBarEvents_ReadByChangedEventHandler ReadByChanged;
        event _DOmni3000AppBarEvents_WPMChangedEventHandler WPMChanged;
        event _DOmni3000AppBarEvents_ReloadEventEventHandler ReloadEvent;
        event _DOmni3000AppBarEvents_MagnifyEventEventHandler MagnifyEvent;
    }
    internal sealed partial class _DOmni3000AppBarEvents_EventProvider
    {
        event _DOmni3000AppBarEvents_BackEventEventHandler _DOmni3000AppBarEvents_Event.BackEvent { add { add_BackEvent(value); } remove { remove_BackEvent(value); } }
        event _DOmni3000AppBarEvents_DictionaryEventEventHandler _DOmni3000AppBarEvents_Event.DictionaryEvent { add { add_DictionaryEvent(value); } remove { remove_DictionaryEvent(value); } }
        event _DOmni3000AppBarEvents_EndReadingEventEventHandler _DOmni3000AppBarEvents_Event.EndReadingEvent { add { add_EndReadingEvent(value); } remove { remove_EndReadingEvent(value); } }
        event _DOmni3000AppBarEvents_ForwardEventEventHandler _DOmni3000AppBarEvents_Event.ForwardEvent { add { add_ForwardEvent(value); } remove { remove_ForwardEvent(value); } }
        event _DOmni3000AppBarEvents_MagnifyEventEventHandler _DOmni3000AppBarEvents_Event.MagnifyEvent { add { add_MagnifyEvent(value); } remove { remove_MagnifyEvent(value); } }
        event _DOmni3000AppBarEvents_PauseEventEventHandler _DOmni3000AppBarEvents_Event.PauseEvent { add { add_PauseEvent(value); } remove { remove_PauseEvent(value); } }
        event _DOmni3000AppBarEvents_ReadByChangedEventHandler _DOmni3000AppBarEvents_Event.ReadByChanged { add { add_ReadByChanged(value); } remove { remove_ReadByChanged(value); } }
        event _DOmni3000AppBarEvents_ReadEventEventHandler _DOmni3000AppBarEvents_Event.ReadEvent { add { add_ReadEvent(value); } remove { remove_ReadEvent(value); } }
        event _DOmni3000AppBarEvents_ReadModeChangedEventHandler _DOmni3000AppBarEvents_Event.ReadModeChanged { add { add_ReadModeChanged(value); } remove { remove_ReadModeChanged(value); } }
        event _DOmni3000AppBarEvents_ReloadEventEventHandler _DOmni3000AppBarEvents_Event.ReloadEvent { add { add_ReloadEvent(value); } remove { remove_ReloadEvent(value); } }
        event _DOmni3000AppBarEvents_ShutdownAppEventEventHandler _DOmni3000AppBarEvents_Event.ShutdownAppEvent { add { add_ShutdownAppEvent(value); } remove { remove_ShutdownAppEvent(value); } }
        event _DOmni3000AppBarEvents_SyllableEventEventHandler _DOmni3000AppBarEvents_Event.SyllableEvent { add { add_SyllableEvent(value); } remove { remove_SyllableEvent(value); } }
        event _DOmni3000AppBarEvents_WPMChangedEventHandler _DOmni3000AppBarEvents_Event.WPMChanged { add { add_WPMChanged(value); } remove { remove_WPMChanged(value); } }
    }

    public partial class Omni3000AppBarClass
    {
        public virtual extern event _DOmni3000AppBarEvents_BackEventEventHandler BackEvent;
        public virtual extern event _DOmni3000AppBarEvents_DictionaryEventEventHandler DictionaryEvent;
        public virtual extern event _DOmni3000AppBarEvents_EndReadingEventEventHandler EndReadingEvent;
        public virtual extern event _DOmni3000AppBarEvents_ForwardEventEventHandler ForwardEvent;
        public virtual extern event _DOmni3000AppBarEvents_MagnifyEventEventHandler MagnifyEvent;
        public virtual extern event _DOmni3000AppBarEvents_PauseEventEventHandler PauseEvent;
        public virtual extern event _DOmni3000AppBarEvents_ReadByChangedEventHandler ReadByChanged;
        public virtual extern event _DOmni3000AppBarEvents_ReadEventEventHandler ReadEvent;
        public virtual extern event _DOmni3000AppBarEvents_ReadModeChangedEventHandler ReadModeChanged;
        public virtual extern event _DOmni3000AppBarEvents_ReloadEventEventHandler ReloadEvent;
        public virtual extern event _DOmni3000AppBarEvents_ShutdownAppEventEventHandler ShutdownAppEvent;
        public virtual extern event _DOmni3000AppBarEvents_SyllableEventEventHandler SyllableEvent;
        public virtual extern event _DOmni3000AppBarEvents_WPMChangedEventHandler WPMChanged;
    }

    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DOmni3000AppBarEvents_EventProvider
    {
        ~_DOmni3000AppBarEvents_EventProvider()
        {
            ReleaseSinkHelpers();
        }

        private void ReleaseSinkHelpers()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DOmni3000AppBarEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
