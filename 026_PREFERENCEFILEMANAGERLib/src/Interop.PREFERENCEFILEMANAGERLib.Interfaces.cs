namespace PREFERENCEFILEMANAGERLib
{
    // Coclass and event interfaces that PreferenceFileManagerClass lists, in the shape tlbimp gives
    // them; the events IID is the one the event provider connects to.
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("04C0F8CD-C3B4-454A-93C6-3B38EF4A3F69")]
    [System.Runtime.InteropServices.CoClass(typeof(PREFERENCEFILEMANAGERLib.PreferenceFileManagerClass))]
    public interface PreferenceFileManager : PREFERENCEFILEMANAGERLib._DPreferenceFileManager, PREFERENCEFILEMANAGERLib._DPreferenceFileManagerEvents_Event
    {
    }

    /// <summary>
    /// Outgoing interface of the control; no caller handles any of its events.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("F94245F0-CF4C-4B2E-95F7-4CDF645BF246")]
    public interface _DPreferenceFileManagerEvents
    {
    }

    [System.Runtime.InteropServices.ComEventInterface(typeof(PREFERENCEFILEMANAGERLib._DPreferenceFileManagerEvents), typeof(PREFERENCEFILEMANAGERLib._DPreferenceFileManagerEvents_EventProvider))]
    [System.Runtime.InteropServices.ComVisible(false)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface _DPreferenceFileManagerEvents_Event
    {
    }

    internal sealed partial class _DPreferenceFileManagerEvents_EventProvider
    {
        /// <summary>
        /// tlbimp's Finalize override, which C# spells as a destructor: unadvises every sink still
        /// connected and releases the connection point.
        /// </summary>
        ~_DPreferenceFileManagerEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DPreferenceFileManagerEvents_SinkHelper sink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
