/*
 * Receives the component's event callbacks and forwards them to managed delegates. Each helper
 * instance holds a single handler in one of its two slots, plus the cookie from its registration.
 * When an event arrives, only the matching slot's delegate runs.
 */
namespace FILECONVERSIONLib
{
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// The event provider creates a separate instance of this class for each handler added.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DFileConversionEvents_SinkHelper : _DFileConversionEvents
    {
        
        public _DFileConversionEvents_VirtualPrinterDocumentStartedEventHandler m_VirtualPrinterDocumentStartedDelegate;
        
        public _DFileConversionEvents_VirtualPrinterPagePrintedEventHandler m_VirtualPrinterPagePrintedDelegate;
        
        /// <summary>
        /// Set by the event provider after Advise so that Unadvise can target this particular
        /// registration.
        /// </summary>
        public int m_dwCookie;
        
        internal _DFileConversionEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_VirtualPrinterDocumentStartedDelegate = null;
            this.m_VirtualPrinterPagePrintedDelegate = null;
        }
        
        /// <summary>
        /// A helper created for the other event has a null slot here, so this call does nothing for
        /// it.
        /// </summary>
        public void VirtualPrinterDocumentStarted()
        {
            if ((this.m_VirtualPrinterDocumentStartedDelegate != null))
            {
                this.m_VirtualPrinterDocumentStartedDelegate();
            }
        }
        
        public void VirtualPrinterPagePrinted(int pageNum)
        {
            if ((this.m_VirtualPrinterPagePrintedDelegate != null))
            {
                this.m_VirtualPrinterPagePrintedDelegate(pageNum);
            }
        }
    }
    
    /// <summary>
    /// Not visible to COM; only the managed side uses these handler types.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DFileConversionEvents_VirtualPrinterDocumentStartedEventHandler();
    
    [ComVisible(false)]
    public delegate void _DFileConversionEvents_VirtualPrinterPagePrintedEventHandler(int pageNum);
}
