/*
 * Exposes a COM file-conversion component to .NET and lets managed code subscribe to its two
 * virtual-printer events. Calls on FileConversionClass and CONVERSIONCOLLECTIONClass go straight
 * to the COM object through the DispId of each member. The event provider locates the component's
 * connection point on the first subscription. It then registers one sink-helper object per added
 * handler under its own cookie and tracks those helpers in a list. Each removal unregisters one
 * helper, and removing the last one releases the connection point so that the next subscription
 * looks it up again.
 */
namespace FILECONVERSIONLib
{
    using System.Runtime.InteropServices;
    using System;
    using System.Reflection;
    
    /// <summary>
    /// COM-created collection whose default member is Item, so COM clients can index it directly.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [Guid("2A545681-E665-11D0-9BF5-444553540000")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CONVERSIONCOLLECTIONClass : IConversionCollection, CONVERSIONCOLLECTION
    {
        
        /// <summary>
        /// Has no managed body: the runtime forwards the call to the COM object as dispatch member
        /// 0, and the element comes back as an IDispatch-based object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(0)]
        public virtual extern object Item(int index);
    }
    
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("C1DB8103-E402-11D0-9BF5-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ComImport()]
    [System.Runtime.InteropServices.ComSourceInterfaces(typeof(_DFileConversionEvents))]
    public partial class FileConversionClass : _DFileConversion, FileConversion, _DFileConversionEvents_Event
    {
        
        /// <summary>
        /// Sends both file names as BSTRs together with two conversion identifiers. The int result
        /// is whatever the component returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern int ConvertFile([MarshalAs(UnmanagedType.BStr)] string FromFileName, [MarshalAs(UnmanagedType.BStr)] string ToFileName, int FromConvertID, int ToConvertID);
        
        /// <summary>
        /// Hands back the COM object the component associates with Identifier, as an
        /// IDispatch-based object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(4)]
        public virtual extern object GetConversionFromID(int Identifier);
        
        /// <summary>
        /// SpecialName marks this as the getter of a parameterised TextOutputFormats property,
        /// taking ForceInit as its argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(6)]
        public virtual extern object get_TextOutputFormats(bool ForceInit);
        
        /// <summary>
        /// Same shape as ConvertFile, but with no conversion identifiers and an extra timeout value
        /// that is passed through unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern int ConvertFileToTIFF([MarshalAs(UnmanagedType.BStr)] string FromFileName, [MarshalAs(UnmanagedType.BStr)] string ToFileName, int timeout);
        
        /// <summary>
        /// Dispatch member 8. It takes no arguments and returns nothing, so its effect on a running
        /// conversion is decided entirely by the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void CancelConversion();
        
        /// <summary>
        /// Extends ConvertFile's argument list with a flags value that is passed through unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern int ConvertFileEx([MarshalAs(UnmanagedType.BStr)] string FromFileName, [MarshalAs(UnmanagedType.BStr)] string ToFileName, int FromConvertID, int ToConvertID, int flags);
    }
    
    /// <summary>
    /// Dispatch-only interface behind CONVERSIONCOLLECTIONClass, so every call is made through
    /// IDispatch by DispId.
    /// </summary>
    [ComImport()]
    [Guid("2A545680-E665-11D0-9BF5-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [DefaultMember("Item")]
    public interface IConversionCollection
    {
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(0)]
        object Item(int index);
    }
    
    /// <summary>
    /// Hidden dispatch interface listing the conversion methods. Its DispIds must match those on
    /// FileConversionClass, because both map onto the same COM members.
    /// </summary>
    [ComImport()]
    [Guid("C1DB8101-E402-11D0-9BF5-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DFileConversion
    {
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(3)]
        int ConvertFile([MarshalAs(UnmanagedType.BStr)] string FromFileName, [MarshalAs(UnmanagedType.BStr)] string ToFileName, int FromConvertID, int ToConvertID);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(4)]
        object GetConversionFromID(int Identifier);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(6)]
        object get_TextOutputFormats(bool ForceInit);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(7)]
        int ConvertFileToTIFF([MarshalAs(UnmanagedType.BStr)] string FromFileName, [MarshalAs(UnmanagedType.BStr)] string ToFileName, int timeout);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(8)]
        void CancelConversion();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(9)]
        int ConvertFileEx([MarshalAs(UnmanagedType.BStr)] string FromFileName, [MarshalAs(UnmanagedType.BStr)] string ToFileName, int FromConvertID, int ToConvertID, int flags);
    }
    
    /// <summary>
    /// Outgoing event interface. The component calls these members on every sink that has been
    /// advised on its connection point.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("C1DB8102-E402-11D0-9BF5-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DFileConversionEvents
    {
        
        /// <summary>
        /// Raised with no arguments; DispId 1 is the number the component uses to reach it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1)]
        void VirtualPrinterDocumentStarted();
        
        /// <summary>
        /// Carries a page number from the component, reached through DispId 2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(2)]
        void VirtualPrinterPagePrinted(int pageNum);
    }
    
    internal sealed partial class _DFileConversionEvents_EventProvider : _DFileConversionEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Supplied once by the constructor and kept so that Init can run again after the last
        /// handler has been removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per added handler. It is null until the first add and again after
        /// the last helper is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null both before the first subscription and after the last unsubscription; the add
        /// methods test it to decide whether to call Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Must run under the lock before any Advise call, because it sets up both the connection
        /// point and the helper list used by the add methods.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Identifies which connection point is requested from the container.
            System.Guid tmp = new System.Guid(new byte[] { 0x2, 0x81, 0xdb, 0xc1, 0x2, 0xe4, 0xd0, 0x11, 0x9b, 0xf5, 0x44, 0x45, 0x53, 0x54, 0x0, 0x0 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out pCP);
            this.m_ConnectionPoint = pCP;
            // Starts a fresh list every time, so helpers from an earlier subscription cycle are
            // never carried over.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each call creates a new helper and a new Advise registration, even if the same handler
        /// was added before. Adding a handler twice therefore makes it run twice for each event.
        /// </summary>
        public void add_VirtualPrinterDocumentStarted(_DFileConversionEvents_VirtualPrinterDocumentStartedEventHandler handler)
        {
            _DFileConversionEvents_SinkHelper sinkHelper;
            int cookie;
            // Locks on the provider instance, so adds and removes for both events run one at a
            // time against the shared list and connection point.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                sinkHelper = new _DFileConversionEvents_SinkHelper();
                cookie = 0;
                // The connection point returns a cookie for this sink, and the helper keeps it
                // because Unadvise needs it later.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_VirtualPrinterDocumentStartedDelegate = handler;
                // The helper is only added to the list after Advise succeeds. If Advise throws,
                // the list is left unchanged.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes only the first helper whose started-delegate equals handler. Helpers registered
        /// for the page event are skipped because their started-delegate is null.
        /// </summary>
        public void remove_VirtualPrinterDocumentStarted(_DFileConversionEvents_VirtualPrinterDocumentStartedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Guards against removal before any add, or after the last helper has already been
                // released; in both cases nothing happens.
                if ((this.m_aEventSinkHelpers != null))
                {
                    int len = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < len))
                    {
                        do 
                        {
                            _DFileConversionEvents_SinkHelper sinkHelper = ((_DFileConversionEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Delegate.Equals compares target and method, so a separately created
                            // delegate for the same method still matches.
                            if (((sinkHelper.m_VirtualPrinterDocumentStartedDelegate != null) 
                                        && sinkHelper.m_VirtualPrinterDocumentStartedDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unregisters only this helper's cookie, so other subscriptions
                                // stay active.
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // len is the count taken before removal. If other helpers remain,
                                // for either event, the connection point has to stay alive.
                                if ((len > 1))
                                {
                                    break;
                                }
                                // Runs only when the removed helper was the last one. Releasing
                                // and clearing the connection point makes the next add call Init
                                // again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < len));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same registration steps as add_VirtualPrinterDocumentStarted, except that the handler is
        /// stored in the page-printed slot and the other slot stays null.
        /// </summary>
        public void add_VirtualPrinterPagePrinted(_DFileConversionEvents_VirtualPrinterPagePrintedEventHandler handler)
        {
            _DFileConversionEvents_SinkHelper sinkHelper;
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                sinkHelper = new _DFileConversionEvents_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_VirtualPrinterPagePrintedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Mirrors remove_VirtualPrinterDocumentStarted but matches on the page-printed delegate.
        /// For example, with three helpers, removing a matching one leaves two and keeps the
        /// connection point; with a single helper, it also releases the point.
        /// </summary>
        public void remove_VirtualPrinterPagePrinted(_DFileConversionEvents_VirtualPrinterPagePrintedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int len = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < len))
                    {
                        do 
                        {
                            _DFileConversionEvents_SinkHelper sinkHelper = ((_DFileConversionEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_VirtualPrinterPagePrintedDelegate != null) 
                                        && sinkHelper.m_VirtualPrinterPagePrintedDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((len > 1))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < len));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The cast fails at once with InvalidCastException if the object does not implement
        /// IConnectionPointContainer. No connection point is requested until the first handler is
        /// added.
        /// </summary>
        public _DFileConversionEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Calls Object.Finalize through reflection and then suppresses finalization. Nothing here
        /// unadvises helpers or releases m_ConnectionPoint.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
