namespace THUMBNAILMANAGERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("DCF6CA54-E97D-11D1-B890-00104B2BA6E6"), CoClass(typeof(ThumbnailManagerClass))]
    public interface ThumbnailManager : _DThumbnailManager, _DThumbnailManagerEvents_Event
    {
    }

    [ComEventInterface(typeof(_DThumbnailManagerEvents), typeof(_DThumbnailManagerEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DThumbnailManagerEvents_Event
    {
        event _DThumbnailManagerEvents_PageSelectedEventHandler PageSelected;
        event _DThumbnailManagerEvents_FileSelectedEventHandler FileSelected;
        event _DThumbnailManagerEvents_NewFileEventHandler NewFile;
        event _DThumbnailManagerEvents_DeletePageEventHandler DeletePage;
        event _DThumbnailManagerEvents_CurrentPageChangedEventHandler CurrentPageChanged;
    }

    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DThumbnailManagerEvents_EventProvider
    {
        ~_DThumbnailManagerEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DThumbnailManagerEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
