namespace TIMELOCKLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("0ADD7A01-9491-11D0-9C96-444553540000"), CoClass(typeof(TimeLockClass))]
    public interface TimeLock : _DTimeLock, _DTimeLockEvents_Event
    {
    }

    [ComEventInterface(typeof(_DTimeLockEvents), typeof(_DTimeLockEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DTimeLockEvents_Event
    {
        event _DTimeLockEvents_TerminateAppEventHandler TerminateApp;
    }

    public partial class TimeLockClass
    {
        public virtual extern event _DTimeLockEvents_TerminateAppEventHandler TerminateApp;
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DTimeLockEvents_EventProvider
    {
        ~_DTimeLockEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DTimeLockEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
