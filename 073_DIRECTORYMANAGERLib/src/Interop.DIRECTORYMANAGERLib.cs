/*
 * Wraps a COM directory component so .NET code can call it and receive its events. Interfaces and
 * coclasses declare extern members that the runtime forwards to the COM object by dispatch id. The
 * event provider bridges the component's outgoing interface to managed delegates. The first
 * handler attached to any of its four events makes it look up the connection point on the
 * container given to its constructor. Each added handler then gets its own sink helper, which is
 * advised on that connection point and kept in a list. The COM source calls the sinks' methods,
 * and each sink forwards the call to its stored delegate. Removing the last handler unadvises its
 * sink, releases the connection point and clears the list, so the next add starts over. All add
 * and remove work locks the provider instance.
 */
using System;

namespace DIRECTORYMANAGERLib {
    /// <summary>
    /// Receives the callbacks of the event interface for one attached handler.
    /// ClassInterfaceType.None means COM sees only the implemented event interface, not a generated
    /// class interface. All sinks are advised on the same connection point, so each receives all
    /// four kinds of callback. A sink acts only on the callback whose delegate field is set.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DDirectoryManagerEvents_SinkHelper : _DDirectoryManagerEvents {
        /// <summary>
        /// Holds the handler to call for FileFound. The provider's add accessor sets it right after
        /// Advise. It stays null in sinks created for the other three events, which makes them
        /// ignore FileFound.
        /// </summary>
        public _DDirectoryManagerEvents_FileFoundEventHandler m_FileFoundDelegate;
        public _DDirectoryManagerEvents_SearchDoneEventHandler m_SearchDoneDelegate;
        public _DDirectoryManagerEvents_FileSearchErrorEventHandler m_FileSearchErrorDelegate;
        public _DDirectoryManagerEvents_SearchingDirectoryEventHandler m_SearchingDirectoryDelegate;
        /// <summary>
        /// Holds the token IConnectionPoint.Advise returned for this sink. The remove accessors
        /// pass it to Unadvise to detach exactly this sink and no other. It is 0 until Advise fills
        /// it in.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Runs when the source raises FileFound. A null delegate means this sink belongs to
        /// another event, so the call returns without doing anything.
        /// </summary>
        public void FileFound(string fileName) {
            if (m_FileFoundDelegate != null) {
                m_FileFoundDelegate(fileName);
                return;
            }
        }
        /// <summary>
        /// Runs when the source raises SearchDone. It takes no arguments and does nothing if this
        /// sink was created for another event.
        /// </summary>
        public void SearchDone() {
            if (m_SearchDoneDelegate != null) {
                m_SearchDoneDelegate();
                return;
            }
        }
        /// <summary>
        /// Passes the file name, error code and message through unchanged to the FileSearchError
        /// handler, if this sink has one.
        /// </summary>
        public void FileSearchError(string fileName, int errorCode, string errorMessage) {
            if (m_FileSearchErrorDelegate != null) {
                m_FileSearchErrorDelegate(fileName, errorCode, errorMessage);
                return;
            }
        }
        /// <summary>
        /// Passes the path of the directory being searched to the SearchingDirectory handler, if
        /// this sink has one.
        /// </summary>
        public void SearchingDirectory(string path) {
            if (m_SearchingDirectoryDelegate != null) {
                m_SearchingDirectoryDelegate(path);
                return;
            }
        }
        /// <summary>
        /// Internal, so only this assembly, in practice the provider's add accessors, creates
        /// sinks. The cookie starts at 0 and every delegate starts null until add assigns one.
        /// </summary>
        internal _DDirectoryManagerEvents_SinkHelper() {
            m_dwCookie = 0;
            m_FileFoundDelegate = null;
            m_SearchDoneDelegate = null;
            m_FileSearchErrorDelegate = null;
            m_SearchingDirectoryDelegate = null;
        }
    }
    internal sealed partial class _DDirectoryManagerEvents_EventProvider : _DDirectoryManagerEvents_Event, IDisposable {
        /// <summary>
        /// Holds the COM object whose connection points are searched. The constructor sets it by a
        /// cast, so an object that is not a container throws InvalidCastException there. It is
        /// never cleared, which lets Init run again after the last handler is removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Lists the advised sinks, one per add, in the order they were added. It is null before
        /// the first add and again after the last remove; m_ConnectionPoint is null at the same
        /// times.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// A null value means there is no live connection. Every add accessor tests this to decide
        /// whether to call Init first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the event interface named by the GUID built below,
        /// then starts an empty sink list. Only the add accessors call it, while they hold the lock
        /// and only when m_ConnectionPoint is null. At those times the list is also null, so no
        /// advised sink is lost when it is replaced.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid eventsGuid;
            // System.Guid(byte[]) needs exactly 16 bytes and throws ArgumentException for any
            // other length.
            byte[] guidBytes = {98, 187, 187, 125, 36, 10, 208, 17, 156, 150, 68, 69, 83, 84, 0, 0};
            eventsGuid = new System.Guid(guidBytes);
            // FindConnectionPoint on the ComTypes interface turns a failed HRESULT into an
            // exception. In that case m_ConnectionPoint stays null and no list is created, so the
            // exception leaves add and the next add tries Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // The list is created only after the lookup succeeds, so a failed lookup leaves it
            // null.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
            return;
        }
        /// <summary>
        /// Attaches a FileFound handler by advising a new sink of its own. If Advise throws, the
        /// sink never enters the list and the exception reaches the caller. Example: adding the
        /// same handler twice creates two sinks with two cookies, and each FileFound callback then
        /// runs that handler twice.
        /// </summary>
        public event _DDirectoryManagerEvents_FileFoundEventHandler FileFound { add { var handler = value;
            _DDirectoryManagerEvents_SinkHelper sinkHelper;
            int cookie;
            var lockTaken = false;
            try {
                // Enter with ref lockTaken records whether the lock was really acquired, so the
                // finally block releases only a lock this call holds.
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    Init();
                }
                sinkHelper = new _DDirectoryManagerEvents_SinkHelper();
                cookie = 0;
                // Registers the sink with the COM source and receives the cookie that Unadvise
                // needs later.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Combining a null delegate with handler yields handler itself. The sink therefore
                // holds exactly the caller's delegate, which remove compares with Equals.
                sinkHelper.m_FileFoundDelegate = (_DDirectoryManagerEvents_FileFoundEventHandler)System.Delegate.Combine(sinkHelper.m_FileFoundDelegate, handler);
                // The sink joins the list only after Advise succeeds and the delegate is stored.
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
            return;
        }
        // Detaches one FileFound handler by scanning the list from the front for the first sink
        // whose delegate equals it. A null list, an empty list or a handler that was never added
        // leaves everything unchanged without an error. Example: with three sinks and a match at
        // index 1, RemoveAt(1) leaves two sinks and the cookie is unadvised. Because count was 3,
        // the connection stays open.
        remove { var handler = value;
            int count;
            int index;
            _DDirectoryManagerEvents_SinkHelper sinkHelper;
            var lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // A null list means no handler was ever added or the last one has already been
                // removed.
                if (m_aEventSinkHelpers != null) {
                    count = m_aEventSinkHelpers.Count;
                    index = 0;
                    if (0 < count) {
                        do {
                            sinkHelper = (_DDirectoryManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Delegate.Equals compares target and method. A new delegate built
                            // from the same method on the same instance therefore matches the one
                            // stored earlier.
                            if (sinkHelper.m_FileFoundDelegate != null && sinkHelper.m_FileFoundDelegate.Equals(handler)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                {
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // count was read before RemoveAt, so count <= 1 means the list
                                    // is now empty.
                                    if (count <= 1) {
                                        // Releases the runtime wrapper's reference to the
                                        // connection point. Clearing both fields afterwards makes
                                        // the next add call Init again.
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                }
                                // Stops after the first match, so each remove detaches at most one
                                // sink. The scan also ends before it can run into the index shift
                                // that RemoveAt caused.
                                break;
                            }
                            index = index + 1;
                        } while (index < count);
                    }
                }
            } finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
            return;
        } }
        /// <summary>
        /// Attaches a SearchDone handler the same way as FileFound. Its sink ignores the other
        /// three callbacks because their delegates stay null.
        /// </summary>
        public event _DDirectoryManagerEvents_SearchDoneEventHandler SearchDone { add { var handler = value;
            _DDirectoryManagerEvents_SinkHelper sinkHelper;
            int cookie;
            var lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    Init();
                }
                sinkHelper = new _DDirectoryManagerEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // SearchDone handlers take no arguments, so the sink calls the delegate with none.
                sinkHelper.m_SearchDoneDelegate = (_DDirectoryManagerEvents_SearchDoneEventHandler)System.Delegate.Combine(sinkHelper.m_SearchDoneDelegate, handler);
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
            return;
        }
        // Matches only sinks whose SearchDone delegate equals the handler, so a FileFound sink
        // holding the same target never matches here.
        remove { var handler = value;
            int count;
            int index;
            _DDirectoryManagerEvents_SinkHelper sinkHelper;
            var lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null) {
                    count = m_aEventSinkHelpers.Count;
                    index = 0;
                    if (0 < count) {
                        do {
                            sinkHelper = (_DDirectoryManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_SearchDoneDelegate != null && sinkHelper.m_SearchDoneDelegate.Equals(handler)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                {
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // Reaching here with count 1 means this handler was the last
                                    // one of any event kind, because all four events share one
                                    // list and one connection point.
                                    if (count <= 1) {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                }
                                break;
                            }
                            index = index + 1;
                        } while (index < count);
                    }
                }
            } finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
            return;
        } }
        /// <summary>
        /// Attaches a FileSearchError handler. It shares the lazily created connection point and
        /// the lock with the other three events.
        /// </summary>
        public event _DDirectoryManagerEvents_FileSearchErrorEventHandler FileSearchError { add { var handler = value;
            _DDirectoryManagerEvents_SinkHelper sinkHelper;
            int cookie;
            var lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    Init();
                }
                sinkHelper = new _DDirectoryManagerEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // The stored delegate takes the file name, integer error code and message exactly
                // as the source reports them.
                sinkHelper.m_FileSearchErrorDelegate = (_DDirectoryManagerEvents_FileSearchErrorEventHandler)System.Delegate.Combine(sinkHelper.m_FileSearchErrorDelegate, handler);
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
            return;
        }
        // Removes the first sink whose FileSearchError delegate equals the handler and unadvises
        // its cookie. When it was the only sink, it also releases the connection point.
        remove { var handler = value;
            int count;
            int index;
            _DDirectoryManagerEvents_SinkHelper sinkHelper;
            var lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null) {
                    count = m_aEventSinkHelpers.Count;
                    index = 0;
                    if (0 < count) {
                        do {
                            sinkHelper = (_DDirectoryManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_FileSearchErrorDelegate != null && sinkHelper.m_FileSearchErrorDelegate.Equals(handler)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                {
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // The cleanup decision depends on the whole list's size, not
                                    // on how many FileSearchError handlers remain.
                                    if (count <= 1) {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                }
                                break;
                            }
                            index = index + 1;
                        } while (index < count);
                    }
                }
            } finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
            return;
        } }
        /// <summary>
        /// Attaches a SearchingDirectory handler by advising one more sink on the shared connection
        /// point.
        /// </summary>
        public event _DDirectoryManagerEvents_SearchingDirectoryEventHandler SearchingDirectory { add { var handler = value;
            _DDirectoryManagerEvents_SinkHelper sinkHelper;
            int cookie;
            var lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    Init();
                }
                sinkHelper = new _DDirectoryManagerEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // The sink created just above has a null delegate here, so this combine simply
                // stores the handler.
                sinkHelper.m_SearchingDirectoryDelegate = (_DDirectoryManagerEvents_SearchingDirectoryEventHandler)System.Delegate.Combine(sinkHelper.m_SearchingDirectoryDelegate, handler);
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
            return;
        }
        // Removes the first sink whose SearchingDirectory delegate matches. Any duplicates of the
        // handler stay attached until further removes.
        remove { var handler = value;
            int count;
            int index;
            _DDirectoryManagerEvents_SinkHelper sinkHelper;
            var lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null) {
                    count = m_aEventSinkHelpers.Count;
                    index = 0;
                    if (0 < count) {
                        do {
                            sinkHelper = (_DDirectoryManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_SearchingDirectoryDelegate != null && sinkHelper.m_SearchingDirectoryDelegate.Equals(handler)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                {
                                    // Unadvise uses the cookie stored when this sink was added,
                                    // which detaches this sink alone on the COM side.
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count <= 1) {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                }
                                break;
                            }
                            index = index + 1;
                        } while (index < count);
                    }
                }
            } finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
            return;
        } }
        /// <summary>
        /// Only stores the container; no connection is made until the first handler is added.
        /// </summary>
        public _DDirectoryManagerEvents_EventProvider(object container) {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }
        /// <summary>
        /// Runs Unadvise and then tells the garbage collector not to call this object's finalizer.
        /// </summary>
        public void Dispose() {
            this.Unadvise();
            System.GC.SuppressFinalize(this);
            return;
        }
    }
    /// <summary>
    /// Activates the COM class with this GUID when constructed. Its extern events are bound by the
    /// runtime to the outgoing interface named in ComSourceInterfaces. The type library flags mark
    /// it as creatable, licensed and a control.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("7DBBBB63-0A24-11D0-9C96-444553540000")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate|System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed|System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.ComSourceInterfaces("DIRECTORYMANAGERLib._DDirectoryManagerEvents\0\0")]
    public class DirectoryManagerClass : _DDirectoryManager, DirectoryManager, _DDirectoryManagerEvents_Event {
        /// <summary>
        /// These events have no managed body; the runtime supplies their add and remove.
        /// </summary>
        public virtual extern event _DDirectoryManagerEvents_FileFoundEventHandler FileFound;
        public virtual extern event _DDirectoryManagerEvents_SearchDoneEventHandler SearchDone;
        public virtual extern event _DDirectoryManagerEvents_FileSearchErrorEventHandler FileSearchError;
        public virtual extern event _DDirectoryManagerEvents_SearchingDirectoryEventHandler SearchingDirectory;
        /// <summary>
        /// The call goes to dispatch id 6. The string is marshaled as a BSTR and the result comes
        /// back as an IDispatch object typed as object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object GetFiles([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileSpec);
        [System.Runtime.InteropServices.DispId(7)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object GetSubdirectories([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string dirSpec);
        /// <summary>
        /// Returns the component's BSTR result converted to a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string CreateTempFileName([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string extension);
        /// <summary>
        /// Both paths are sent as BSTRs, source first, then destination.
        /// </summary>
        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void FileCopy([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string source, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string destination);
        [System.Runtime.InteropServices.DispId(10)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object GetFilesEx([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileSpec);
        /// <summary>
        /// Sends seven arguments in declared order. Each bool is marshaled as VARIANT_BOOL, where
        /// true becomes -1 and false becomes 0.
        /// </summary>
        [System.Runtime.InteropServices.DispId(17)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Search([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string text, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool caseSensitive, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool findAll, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool searchContents, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool searchHiddenFiles, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool recurse);
        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CancelSearch();
        /// <summary>
        /// Converts the VARIANT_BOOL result back to a managed bool.
        /// </summary>
        [System.Runtime.InteropServices.DispId(20)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Delete([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
        [System.Runtime.InteropServices.DispId(21)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsLegalPath([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
        /// <summary>
        /// Its dispatch id is negative, unlike the others. Because invocation uses that id, it must
        /// stay exactly as the component declares it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }
    /// <summary>
    /// A creatable COM class exposing IFileInfos. Each extern member forwards to the same dispatch
    /// id as the interface declares.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("CB1ED4A5-D57D-11D3-A312-0050DABB0ACD")]
    public class FILEINFOSClass : IFileInfos, FILEINFOS {
        /// <summary>
        /// The index is marshaled as a 32-bit integer (I4).
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Sort([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] int index);
        [System.Runtime.InteropServices.DispId(3)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object FindByName([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Returns the element at the given index as an IDispatch object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Item([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] int index);
    }
    /// <summary>
    /// Values run from 0 to 3. FSUNKNOWN is 0, so an unset field of this type reads as FSUNKNOWN.
    /// </summary>
    public enum FSENGINEENUM {
        FSUNKNOWN = 0,
        FSWIN32 = 1,
        FSCE = 2,
        FSCOURIER = 3
    }
    /// <summary>
    /// A dispatch-only interface, so every call goes through IDispatch invocation by DispId. Each
    /// id must match the component's id regardless of declaration order.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.Guid("CB1ED4A4-D57D-11D3-A312-0050DABB0ACD")]
    public interface IFileInfos {
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Sort([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] int index);
        [System.Runtime.InteropServices.DispId(3)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object FindByName([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        [System.Runtime.InteropServices.DispId(4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object Item([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] int index);
    }
    /// <summary>
    /// Item has dispatch id 0, the default-value member in IDispatch, and DefaultMember names it as
    /// the type's default member as well.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Reflection.DefaultMember("Item")]
    [System.Runtime.InteropServices.Guid("7DBBBB69-0A24-11D0-9C96-444553540000")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface IStringCollection {
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string Item([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] int index);
    }
    /// <summary>
    /// A creatable COM class whose single member is the default Item accessor returning a BSTR.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Reflection.DefaultMember("Item")]
    [System.Runtime.InteropServices.Guid("7DBBBB6A-0A24-11D0-9C96-444553540000")]
    public class STRINGCOLLECTIONClass : IStringCollection, STRINGCOLLECTION {
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string Item([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] int index);
    }
    /// <summary>
    /// Numbering starts at 1, so 0 names no option. Odd values sort ascending and the following
    /// even value sorts the same key descending.
    /// </summary>
    public enum SortOptions {
        ByNameAscending = 1,
        ByNameDescending = 2,
        ByDateAscending = 3,
        ByDateDescending = 4,
        ByExtAscending = 5,
        ByExtDescending = 6,
        BySizeAscending = 7,
        BySizeDescending = 8
    }
    /// <summary>
    /// The hidden dispatch interface that DirectoryManagerClass implements. Its ids 6 to 10, 17,
    /// 18, 20 and 21 must match that class member for member.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable|System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.Guid("7DBBBB61-0A24-11D0-9C96-444553540000")]
    public interface _DDirectoryManager {
        /// <summary>
        /// Returns the component's result as an IDispatch object typed as object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object GetFiles([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileSpec);
        [System.Runtime.InteropServices.DispId(7)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object GetSubdirectories([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string dirSpec);
        [System.Runtime.InteropServices.DispId(8)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string CreateTempFileName([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string extension);
        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FileCopy([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string source, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string destination);
        [System.Runtime.InteropServices.DispId(10)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object GetFilesEx([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileSpec);
        /// <summary>
        /// Takes the same seven arguments as DirectoryManagerClass.Search, with the five flags
        /// marshaled as VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispId(17)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Search([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string text, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool caseSensitive, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool findAll, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool searchContents, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool searchHiddenFiles, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)] bool recurse);
        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CancelSearch();
        [System.Runtime.InteropServices.DispId(20)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Delete([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
        [System.Runtime.InteropServices.DispId(21)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsLegalPath([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }
    /// <summary>
    /// The outgoing interface that the sink helper implements. The source invokes its methods by
    /// dispatch ids 1 to 4 on each advised sink.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.Guid("7DBBBB62-0A24-11D0-9C96-444553540000")]
    public interface _DDirectoryManagerEvents {
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FileFound([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SearchDone();
        /// <summary>
        /// The error code arrives as a 32-bit integer between two BSTR strings.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FileSearchError([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] int errorCode, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string errorMessage);
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SearchingDirectory([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
    }
    /// <summary>
    /// These delegate types are hidden from COM and serve only as the managed handler signatures
    /// for the four events.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DDirectoryManagerEvents_FileFoundEventHandler([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
    /// <summary>
    /// Matches the sink's FileSearchError call, with errorCode as a plain int.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DDirectoryManagerEvents_FileSearchErrorEventHandler([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName, int errorCode, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string errorMessage);
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DDirectoryManagerEvents_SearchDoneEventHandler();
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DDirectoryManagerEvents_SearchingDirectoryEventHandler([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
}
