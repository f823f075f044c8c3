namespace TEXTREPLACERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("27FB97A3-DAC4-11D1-B890-00104B2BA6E6"), CoClass(typeof(TextReplacerClass))]
    public interface TextReplacer : _DTextReplacer, _DTextReplacerEvents_Event
    {
    }

    [ComEventInterface(typeof(_DTextReplacerEvents), typeof(_DTextReplacerEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DTextReplacerEvents_Event
    {
        event _DTextReplacerEvents_DecoupledTextReplaceEventHandler DecoupledTextReplace;
        event _DTextReplacerEvents_DecoupledTextReplaceAllEventHandler DecoupledTextReplaceAll;
    }
    /// <summary>
    /// The events share their names with two methods of _DTextReplacer, which the class therefore
    /// implements explicitly.
    /// </summary>
    public partial class TextReplacerClass
    {
        public virtual extern event _DTextReplacerEvents_DecoupledTextReplaceEventHandler DecoupledTextReplace;
        public virtual extern event _DTextReplacerEvents_DecoupledTextReplaceAllEventHandler DecoupledTextReplaceAll;
    }

    internal sealed partial class _DTextReplacerEvents_EventProvider
    {
        event _DTextReplacerEvents_DecoupledTextReplaceEventHandler _DTextReplacerEvents_Event.DecoupledTextReplace { add { add_DecoupledTextReplace(value); } remove { remove_DecoupledTextReplace(value); } }
        event _DTextReplacerEvents_DecoupledTextReplaceAllEventHandler _DTextReplacerEvents_Event.DecoupledTextReplaceAll { add { add_DecoupledTextReplaceAll(value); } remove { remove_DecoupledTextReplaceAll(value); } }
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DTextReplacerEvents_EventProvider
    {
        ~_DTextReplacerEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DTextReplacerEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
