namespace SRCHREPLLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("563EA564-5C45-11D1-9BF5-444553540000"), CoClass(typeof(SrchReplClass))]
    public interface SrchRepl : _DSrchRepl, _DSrchReplEvents_Event
    {
    }

    [ComImport, Guid("563EA565-5C45-11D1-9BF5-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSrchReplEvents
    {
    }

    [ComEventInterface(typeof(_DSrchReplEvents), typeof(_DSrchReplEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DSrchReplEvents_Event
    {
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DSrchReplEvents_EventProvider
    {
        ~_DSrchReplEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DSrchReplEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
