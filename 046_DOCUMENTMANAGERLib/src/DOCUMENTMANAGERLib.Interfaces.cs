namespace DOCUMENTMANAGERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("24FB8800-C5CF-11CF-9C96-444553540000"), CoClass(typeof(NODEClass))]
    public interface NODE : INode
    {
    }

    [ComEventInterface(typeof(_DDocumentManagerEvents), typeof(_DDocumentManagerEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DDocumentManagerEvents_Event
    {
        event _DDocumentManagerEvents_RequestPasswordEventHandler RequestPassword;
    }
    public partial class DocumentManagerClass
    {
        public virtual extern event _DDocumentManagerEvents_RequestPasswordEventHandler RequestPassword;
    }

    internal sealed partial class _DDocumentManagerEvents_EventProvider
    {
        event _DDocumentManagerEvents_RequestPasswordEventHandler _DDocumentManagerEvents_Event.RequestPassword { add { add_RequestPassword(value); } remove { remove_RequestPassword(value); } }
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DDocumentManagerEvents_EventProvider
    {
        ~_DDocumentManagerEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DDocumentManagerEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
