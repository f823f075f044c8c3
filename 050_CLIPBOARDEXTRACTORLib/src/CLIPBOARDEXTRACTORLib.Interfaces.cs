namespace CLIPBOARDEXTRACTORLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("AB15440E-BF0E-11D1-B5D2-00A0248C52EC"), CoClass(typeof(ClipboardExtractorClass))]
    public interface ClipboardExtractor : _DClipboardExtractor, _DClipboardExtractorEvents_Event
    {
    }

    [ComImport, Guid("AB15440F-BF0E-11D1-B5D2-00A0248C52EC"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DClipboardExtractorEvents
    {
    }

    [ComEventInterface(typeof(_DClipboardExtractorEvents), typeof(_DClipboardExtractorEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DClipboardExtractorEvents_Event
    {
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DClipboardExtractorEvents_EventProvider
    {
        ~_DClipboardExtractorEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DClipboardExtractorEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
