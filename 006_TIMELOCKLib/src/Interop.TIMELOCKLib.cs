/*
 * Wraps a COM control that exposes Start, Stop and Uninstall and raises a TerminateApp event with
 * a short reason code. TimeLockClass forwards its extern methods to the COM object through the
 * _DTimeLock dispatch IDs. Subscribing to TerminateApp goes through
 * _DTimeLockEvents_EventProvider, which finds the control's connection point and registers one
 * _DTimeLockEvents_SinkHelper per handler. When the control raises the event, the helper calls the
 * stored delegate. The provider locks on itself for every subscribe and unsubscribe, and it
 * connects lazily on the first handler and disconnects after the last one is removed.
 */
namespace TIMELOCKLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///    _DTimeLockEvents に対するコンポーネント イベント シンク ヘルパ。
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DTimeLockEvents_SinkHelper : _DTimeLockEvents {
        
        /// <summary>
        ///    TerminateApp イベント ハンドラへのデリゲート。
        /// </summary>
        public _DTimeLockEvents_TerminateAppEventHandler m_TerminateAppDelegate;
        
        /// <summary>
        ///    接続ポイントへの接続に使われる 'Cookie' の値のストア。
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        ///    このイベント シンク ヘルパによって、TerminateApp イベントを処理するメソッド。
        /// </summary>
        public void TerminateApp(short reason) {
            // A TerminateApp call on a helper whose delegate is still null is ignored. This
            // includes a call arriving between Advise and the delegate assignment in the add
            // accessor.
            if ((this.m_TerminateAppDelegate != null)) {
                this.m_TerminateAppDelegate(reason);
             return;
            }
        }
        
        /// <summary>
        /// Only the provider creates helpers. The cookie and delegate start empty and are filled in
        /// by the add accessor after Advise succeeds.
        /// </summary>
        internal _DTimeLockEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_TerminateAppDelegate = null;
        }
    }
    
    /// <summary>
    ///    _DTimeLockEvents のコンポーネント イベント プロバイダ クラス。 このクラスによって、イベントが接続ポイントに接続されます。
    /// </summary>
    internal sealed partial class _DTimeLockEvents_EventProvider : _DTimeLockEvents_Event, IDisposable {

        /// <summary>
        /// Set by the constructor from the object it receives. Init looks up the event connection
        /// point through it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds one helper per subscribed handler, in subscription order. It is null before the
        /// first add and again after the last handler is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means not connected, and the add accessor treats null as the signal to run Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        ///    コンストラクタのユーティリティ関数。
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
            System.Guid tmpIID;
            // These IID bytes are passed to FindConnectionPoint to choose which outgoing
            // interface's connection point is returned.
            tmpIID = new System.Guid(new byte[] { 2, 122, 221, 10, 145, 148, 208, 17, 156, 150, 68, 69, 83, 84, 0, 0 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tmpConnectionPoint));
            // Init builds a fresh list every time, which lets the provider reconnect after remove
            // has released everything.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public event _DTimeLockEvents_TerminateAppEventHandler TerminateApp {
            add {
                _DTimeLockEvents_SinkHelper SinkHelper;
                int cookie;
                bool lockTaken = false;
                try {
                    // Because lockTaken is only set once Enter acquires the lock, the finally
                    // block exits the monitor only if it was actually entered.
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_ConnectionPoint == null)) {
                        Init();
                    }
                    SinkHelper = new _DTimeLockEvents_SinkHelper();
                    cookie = 0;
                    // Advise gives the helper to the COM source and returns the cookie that
                    // Unadvise needs later, so each handler has its own connection.
                    this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                    SinkHelper.m_dwCookie = cookie;
                    SinkHelper.m_TerminateAppDelegate = value;
                    this.m_aEventSinkHelpers.Add(SinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int eventIndex;
                int index;
                _DTimeLockEvents_SinkHelper EventSinkHelper;
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        // Records the count before any removal, and the check after Unadvise uses
                        // it to decide whether this was the last sink.
                        eventIndex = this.m_aEventSinkHelpers.Count;
                        index = 0;
                        if ((0 < eventIndex)) {
                            do {
                                EventSinkHelper = ((_DTimeLockEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // Delegate equality compares target and method, and the loop stops
                                // at the first match. A handler subscribed twice therefore needs
                                // two removes.
                                if (((EventSinkHelper.m_TerminateAppDelegate != null) 
                                            && (EventSinkHelper.m_TerminateAppDelegate.Equals(value) == true))) {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                                    // With two helpers, removing one keeps the connection point.
                                    // With one helper, eventIndex is 1, so the point is released
                                    // and both fields are nulled, and the next add runs Init
                                    // again.
                                    if ((eventIndex > 1)) {
                                        break;
                                    }
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < eventIndex));
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// The constructor only casts, and the connection point is not looked up until the first
        /// handler is added. The cast throws InvalidCastException if conn is not an
        /// IConnectionPointContainer.
        /// </summary>
        public _DTimeLockEvents_EventProvider(object conn) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(conn));
        }

        public void Dispose() {
            this.Unadvise();
            System.GC.SuppressFinalize(this);
        }
    }
    
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("TIMELOCKLib._DTimeLockEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [Guid("0ADD7A03-9491-11D0-9C96-444553540000")]
    public partial class TimeLockClass : _DTimeLock, TimeLock, _DTimeLockEvents_Event {
        
        /// <summary>
        /// The extern members have no managed body, so calls go to the COM object, and their
        /// DispIds match those declared on _DTimeLock.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Start();

        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool Uninstall([MarshalAs(UnmanagedType.BStr)] string uninstallKey, [MarshalAs(UnmanagedType.BStr)] string extraArgs);

        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Stop();
    }

    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [Guid("0ADD7A01-9491-11D0-9C96-444553540000")]
    public interface _DTimeLock {

        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Start();

        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Uninstall([MarshalAs(UnmanagedType.BStr)] string uninstallKey, [MarshalAs(UnmanagedType.BStr)] string extraArgs);

        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Stop();
    }
    
    [ComImport()]
    [Guid("0ADD7A02-9491-11D0-9C96-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DTimeLockEvents {

        /// <summary>
        /// The control raises TerminateApp through IDispatch with DispId 1, and
        /// _DTimeLockEvents_SinkHelper implements this method to receive it.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void TerminateApp(short reason);
    }
    
    /// <summary>
    ///    Handles the TimeLock events as delegates.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTimeLockEvents_TerminateAppEventHandler(short reason);
}
