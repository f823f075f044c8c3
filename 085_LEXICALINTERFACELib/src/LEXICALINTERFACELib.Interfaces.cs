namespace LEXICALINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("32A61711-A35F-11CF-B509-444553540000"), CoClass(typeof(CEntryClass))]
    public interface CEntry : IEntry
    {
    }

    [ComImport, Guid("32A61701-A35F-11CF-B509-444553540000"), CoClass(typeof(LexicalInterfaceClass))]
    public interface LexicalInterface : _DLexicalInterface, _DLexicalInterfaceEvents_Event
    {
    }

    [ComImport, Guid("32A61702-A35F-11CF-B509-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DLexicalInterfaceEvents
    {
    }

    [ComEventInterface(typeof(_DLexicalInterfaceEvents), typeof(_DLexicalInterfaceEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DLexicalInterfaceEvents_Event
    {
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DLexicalInterfaceEvents_EventProvider
    {
        ~_DLexicalInterfaceEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DLexicalInterfaceEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
