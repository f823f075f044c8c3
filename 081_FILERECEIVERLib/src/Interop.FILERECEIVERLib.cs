/*
 * Wraps a COM class so .NET code can call AcceptImages on it and subscribe to its OpenRequest
 * event, which passes a file name and a flag saying whether to delete the file when done. The
 * event provider is given the object's connection point container when it is built. The first
 * handler added looks up the event connection point and creates a sink list. Each added handler
 * gets its own sink helper, registered with Advise, and the returned cookie is kept so that
 * removing the handler can Unadvise it. Removing the last sink releases the connection point and
 * drops the list, so a later add starts over.
 */
namespace FILERECEIVERLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// _IFileReceiverCtrlEvents_SinkHelper
    /// </summary>
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class _IFileReceiverCtrlEvents_SinkHelper : _IFileReceiverCtrlEvents {
        
        /// <summary>
        /// _IFileReceiverCtrlEvents_OpenRequestEventHandler
        /// </summary>
        public _IFileReceiverCtrlEvents_OpenRequestEventHandler m_OpenRequestDelegate;
        
        /// <summary>
        /// m_dwCookie
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// OpenRequest
        /// </summary>
        public void OpenRequest(string fileName, bool deleteWhenDone) {
            // Called when the event arrives from COM; if no delegate is attached, the event is
            // silently dropped.
            if ((m_OpenRequestDelegate != null)) {
                m_OpenRequestDelegate(fileName, deleteWhenDone);
            }
        }
        
        internal _IFileReceiverCtrlEvents_SinkHelper() {
            // The cookie stays 0 until add_OpenRequest stores the one that Advise returns.
            m_dwCookie = 0;
            this.m_OpenRequestDelegate = null;
        }
    }
    
    /// <summary>
    /// _IFileReceiverCtrlEvents_EventProvider
    /// </summary>
    internal sealed partial class _IFileReceiverCtrlEvents_EventProvider : _IFileReceiverCtrlEvents_Event, IDisposable {
        
        /// <summary>
        /// Set only by the constructor; Init uses it to look up the event connection point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per added handler; it is null before the first add and after the
        /// last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means not yet initialized or already released; add_OpenRequest checks it to decide
        /// whether to call Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
            // The interface identifier used to find the event connection point.
            System.Guid tmpGuid = new System.Guid(new byte[] { 4, 217, 134, 168, 106, 177, 5, 66, 135, 139, 247, 157, 65, 71, 155, 30 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tmpConnectionPoint);
            m_ConnectionPoint = tmpConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        #region Event _IFileReceiverCtrlEvents implementation
        public void add_OpenRequest(_IFileReceiverCtrlEvents_OpenRequestEventHandler h) {
            // Locking on this makes each add or remove update the list and the connection point
            // together.
            lock (this) {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IFileReceiverCtrlEvents_SinkHelper tmpSink = new _IFileReceiverCtrlEvents_SinkHelper();
                int cookie;
                // Advise runs before the delegate is set, so an event fired in between reaches a
                // sink with no delegate and OpenRequest drops it.
                this.m_ConnectionPoint.Advise(tmpSink, out cookie);
                // The cookie is kept so that remove_OpenRequest can pass it to Unadvise.
                tmpSink.m_dwCookie = cookie;
                tmpSink.m_OpenRequestDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }
        
        public void remove_OpenRequest(_IFileReceiverCtrlEvents_OpenRequestEventHandler h) {
            lock (this) {
                // When no handler has been added, or the last one was removed, the list is null
                // and removing does nothing.
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < cnt); i = (i + 1)) {
                        _IFileReceiverCtrlEvents_SinkHelper tmpHelper = ((_IFileReceiverCtrlEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Matching uses delegate Equals and the loop stops after the first hit, so
                        // a handler added twice needs two removes.
                        if (((tmpHelper.m_OpenRequestDelegate != null) 
                                    && tmpHelper.m_OpenRequestDelegate.Equals(h))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                            // cnt is the count taken before RemoveAt. With two sinks, cnt is 2, so
                            // the loop breaks and keeps the connection point. Removing the last
                            // sink gives cnt 1 and falls through to release it.
                            if ((cnt > 1)) {
                                break;
                            }
                            // Releasing and clearing the connection point makes the next add run
                            // Init again, which also creates a fresh list.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }
        #endregion
        
        public _IFileReceiverCtrlEvents_EventProvider(object punkContainer) {
            // The cast throws if the object does not implement IConnectionPointContainer; no
            // connection point is looked up until the first add.
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(punkContainer));
        }
        
        /// <summary>
        /// Finalization is suppressed after Unadvise has run.
        /// </summary>
        public void Dispose() {
            Unadvise();
            GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// FileReceiverCtrlClass
    /// </summary>
    [ComSourceInterfacesAttribute("FILERECEIVERLib._IFileReceiverCtrlEvents\x00\x00")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [GuidAttribute("C51D9DAF-0802-4405-80BB-B64D9259F85D")]
    [ComImportAttribute()]
    public partial class FileReceiverCtrlClass : _IFileReceiverCtrlEvents_Event, IFileReceiverCtrl, FileReceiverCtrl {
        
        /// <summary>
        /// AcceptImages
        /// </summary>
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void AcceptImages([MarshalAs(UnmanagedType.BStr)] string executableName, bool acceptBW, bool acceptGray, bool acceptRGB);
    }
    
    /// <summary>
    /// _IFileReceiverCtrlEvents
    /// </summary>
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDispatchable)]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [GuidAttribute("A886D904-B16A-4205-878B-F79D41479B1E")]
    [ComImportAttribute()]
    public interface _IFileReceiverCtrlEvents {
        
        /// <summary>
        /// OpenRequest
        /// </summary>
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OpenRequest([MarshalAs(UnmanagedType.BStr)] string fileName, bool deleteWhenDone);
    }
    
    /// <summary>
    /// IFileReceiverCtrl
    /// </summary>
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [GuidAttribute("79F35B6D-00F7-4849-8449-AB608F7C13A8")]
    [ComImportAttribute()]
    public interface IFileReceiverCtrl {
        
        /// <summary>
        /// AcceptImages
        /// </summary>
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void AcceptImages([MarshalAs(UnmanagedType.BStr)] string executableName, bool acceptBW, bool acceptGray, bool acceptRGB);
    }

    /// <summary>
    ///Represents the method that will handle the FileReceiverCtrl.OpenRequest event of a FileReceiverCtrl class. 
    /// </summary>
    [ComVisible(false)]
    public delegate void _IFileReceiverCtrlEvents_OpenRequestEventHandler([MarshalAs(UnmanagedType.BStr)] string fileName, bool deleteWhenDone);
}
