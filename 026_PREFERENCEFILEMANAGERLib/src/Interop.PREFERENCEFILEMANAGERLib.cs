/*
 * Connects managed code to the events of a COM object through a connection point. The event
 * provider's constructor only stores the container. Init then looks up the connection point for
 * one interface ID, keeps it, and creates an empty list for sink helpers. Dispose calls Unadvise
 * and then suppresses finalization.
 */
namespace PREFERENCEFILEMANAGERLib
{
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DPreferenceFileManagerEvents_SinkHelper : PREFERENCEFILEMANAGERLib._DPreferenceFileManagerEvents
    {
        /// <summary>
        /// Connection cookie for this sink; the constructor starts it at 0.
        /// </summary>
        public int m_dwCookie;
        internal _DPreferenceFileManagerEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
    internal sealed partial class _DPreferenceFileManagerEvents_EventProvider : PREFERENCEFILEMANAGERLib._DPreferenceFileManagerEvents_Event, System.IDisposable
    {
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp0 = default;
            // The interface ID is built from 16 raw bytes and passed by ref, as
            // IConnectionPointContainer.FindConnectionPoint requires.
            System.Guid riid = new System.Guid(new byte[] {240, 69, 66, 249, 76, 207, 46, 75, 149, 247, 76, 223, 100, 91, 242, 70});
            m_ConnectionPointContainer.FindConnectionPoint(ref riid, out tmp0);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tmp0));
            // The sink helper list exists only after Init runs, so code that uses it must call
            // Init first.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        public _DPreferenceFileManagerEvents_EventProvider(object container)
        {
            // The explicit cast throws InvalidCastException if the container is not an
            // IConnectionPointContainer.
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        public void Dispose()
        {
            Unadvise();
            // SuppressFinalize follows Unadvise, so finalization is suppressed only if Unadvise
            // returns without throwing.
            System.GC.SuppressFinalize(this);
        }
    }
}
