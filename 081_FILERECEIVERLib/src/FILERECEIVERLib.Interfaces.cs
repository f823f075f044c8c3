namespace FILERECEIVERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("79F35B6D-00F7-4849-8449-AB608F7C13A8"), CoClass(typeof(FileReceiverCtrlClass))]
    public interface FileReceiverCtrl : IFileReceiverCtrl, _IFileReceiverCtrlEvents_Event
    {
    }

    [ComEventInterface(typeof(_IFileReceiverCtrlEvents), typeof(_IFileReceiverCtrlEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _IFileReceiverCtrlEvents_Event
    {
        event _IFileReceiverCtrlEvents_OpenRequestEventHandler OpenRequest;
    }
    public partial class FileReceiverCtrlClass
    {
        public virtual extern event _IFileReceiverCtrlEvents_OpenRequestEventHandler OpenRequest;
    }

    internal sealed partial class _IFileReceiverCtrlEvents_EventProvider
    {
        event _IFileReceiverCtrlEvents_OpenRequestEventHandler _IFileReceiverCtrlEvents_Event.OpenRequest { add { add_OpenRequest(value); } remove { remove_OpenRequest(value); } }
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _IFileReceiverCtrlEvents_EventProvider
    {
        ~_IFileReceiverCtrlEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_IFileReceiverCtrlEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
