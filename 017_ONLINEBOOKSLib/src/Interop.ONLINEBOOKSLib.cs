/*
 * Connects .NET event handlers to a COM object's event source and declares managed wrappers for
 * COM classes and interfaces in the library. The event provider takes an object that acts as a
 * connection point container. On the first subscription it finds the connection point for the
 * events interface. Each add creates its own sink helper holding one delegate, advises that sink,
 * and keeps the helper and its cookie in a list; the COM source then calls the sink, which
 * forwards to the stored delegate. Remove finds the helper by delegate equality and unadvises it,
 * and after the last helper is gone it releases the connection point so a later add starts over.
 * The ComImport classes and interfaces run no managed bodies: their extern members are dispatched
 * by DispId to the COM object.
 */
namespace ONLINEBOOKSLib {
  [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
  public sealed partial class _IOnlineBooksCtrlEvents_SinkHelper
 : ONLINEBOOKSLib._IOnlineBooksCtrlEvents
  {
    /// <summary>
    /// One delegate slot for each event of the sink interface. The provider's add accessors fill a
    /// single slot on each helper they create, so on that helper every other callback fails its
    /// null check and does nothing.
    /// </summary>
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_LookForBooksDoneEventHandler m_LookForBooksDoneDelegate;
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_FetchDoneEventHandler m_FetchDoneDelegate;
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_LookForBooksProgressEventHandler m_LookForBooksProgressDelegate;
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_FetchProgressEventHandler m_FetchProgressDelegate;
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SearchDoneEventHandler m_SearchDoneDelegate;
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SearchProgressEventHandler m_SearchProgressDelegate;
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_RequestLoginEventHandler m_RequestLoginDelegate;
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_RequestFormatSelectionEventHandler m_RequestFormatSelectionDelegate;
    public ONLINEBOOKSLib._IOnlineBooksCtrlEvents_RequestMemberSelectionEventHandler m_RequestMemberSelectionDelegate;
    
    /// <summary>
    /// Cookie returned by IConnectionPoint.Advise for this helper. Remove passes it to Unadvise to
    /// detach just this sink. It stays 0 until the provider assigns it after a successful Advise.
    /// </summary>
    public int m_dwCookie;
    
    /// <summary>
    /// Called by the COM source through the events interface. It forwards to the attached handler,
    /// or drops the notification when the slot is null. Every callback below follows this same
    /// null-check-then-forward pattern.
    /// </summary>
    public void LookForBooksDone(ONLINEBOOKSLib.BookSite site, int status, string message)
    {
      if (m_LookForBooksDoneDelegate != null) {
        m_LookForBooksDoneDelegate(site, status, message);
      }
    }
    
    /// <summary>
    /// data is forwarded by reference, so if the handler assigns a different array, that assignment
    /// flows back through this method's ref parameter to the caller.
    /// </summary>
    public void FetchDone(ONLINEBOOKSLib.bookInfo info, ref System.Array data, int status, string message)
    {
      if (m_FetchDoneDelegate != null) {
        m_FetchDoneDelegate(info, ref data, status, message);
      }
    }
    
    /// <summary>
    /// The current and total counts pass through unchanged; this helper does not check them against
    /// each other.
    /// </summary>
    public void LookForBooksProgress(ONLINEBOOKSLib.BookSite site, int current, int total)
    {
      if (m_LookForBooksProgressDelegate != null) {
        m_LookForBooksProgressDelegate(site, current, total);
      }
    }
    
    public void FetchProgress(ONLINEBOOKSLib.bookInfo info, int current, int total)
    {
      if (m_FetchProgressDelegate != null) {
        m_FetchProgressDelegate(info, current, total);
      }
    }
    
    /// <summary>
    /// results is handed to the handler as received; the helper neither copies nor inspects it.
    /// </summary>
    public void SearchDone(ONLINEBOOKSLib.BookSite site, ONLINEBOOKSLib.BookInfos results, int status, string message)
    {
      if (m_SearchDoneDelegate != null) {
        m_SearchDoneDelegate(site, results, status, message);
      }
    }
    
    public void SearchProgress(ONLINEBOOKSLib.BookSite site, int current, int total)
    {
      if (m_SearchProgressDelegate != null) {
        m_SearchProgressDelegate(site, current, total);
      }
    }
    
    /// <summary>
    /// This method takes ref parameters, but the delegate takes out parameters. The handler
    /// therefore cannot read the incoming userName, password and cancel, and must assign all three;
    /// those assignments are what the caller gets back. With no handler attached, the ref values
    /// come back unchanged.
    /// </summary>
    public void RequestLogin(ONLINEBOOKSLib.BookSite site, ref string userName, ref string password, ref bool cancel)
    {
      if (m_RequestLoginDelegate != null) {
        m_RequestLoginDelegate(site, out userName, out password, out cancel);
      }
    }
    
    /// <summary>
    /// Unlike RequestLogin, formats, cancel and selection are all forwarded by ref. The handler can
    /// read the caller's current values before overwriting any of them.
    /// </summary>
    public void RequestFormatSelection(ONLINEBOOKSLib.bookInfo info, ref System.Array formats, ref bool cancel, ref int selection)
    {
      if (m_RequestFormatSelectionDelegate != null) {
        m_RequestFormatSelectionDelegate(info, ref formats, ref cancel, ref selection);
      }
    }
    
    /// <summary>
    /// Uses the same ref pass-through as RequestFormatSelection, applied to the members array.
    /// </summary>
    public void RequestMemberSelection(ONLINEBOOKSLib.bookInfo info, ref System.Array members, ref bool cancel, ref int selection)
    {
      if (m_RequestMemberSelectionDelegate != null) {
        m_RequestMemberSelectionDelegate(info, ref members, ref cancel, ref selection);
      }
    }
    
    /// <summary>
    /// Internal, so only code in this assembly can build helpers; the provider's add accessors do
    /// so. All slots start null and the cookie starts at 0 until Advise assigns a real one.
    /// </summary>
    internal _IOnlineBooksCtrlEvents_SinkHelper() {
      m_dwCookie = 0;
      m_LookForBooksDoneDelegate = null;
      m_FetchDoneDelegate = null;
      m_LookForBooksProgressDelegate = null;
      m_FetchProgressDelegate = null;
      m_SearchDoneDelegate = null;
      m_SearchProgressDelegate = null;
      m_RequestLoginDelegate = null;
      m_RequestFormatSelectionDelegate = null;
      m_RequestMemberSelectionDelegate = null;
    }
  }

  internal sealed partial class _IOnlineBooksCtrlEvents_EventProvider
 : _IOnlineBooksCtrlEvents_Event, System.IDisposable
  {
    /// <summary>
    /// Set by the constructor from its argument; Init uses it to find the connection point.
    /// </summary>
    System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// Holds one sink helper per successful add, in subscription order, shared by all nine events.
    /// It is null before the first add and again after the last remove, and remove checks for that
    /// before scanning.
    /// </summary>
    System.Collections.ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Connection point for the events interface. Null means either not initialized yet or released
    /// after the last remove, and add runs Init whenever it finds it null.
    /// </summary>
    System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    
    /// <summary>
    /// Runs only under the provider lock, from an add accessor, and depends on the constructor
    /// having set the container. It fills the connection point and creates a fresh, empty helper
    /// list.
    /// </summary>
    private void Init() {
      System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
      System.Guid eventsGuid = new System.Guid(new byte[] {
        251, 169, 150, 104, 99, 239, 75, 74, 174, 215, 198, 
        120, 187, 100, 169, 165 });
      // A failing HRESULT from FindConnectionPoint surfaces as an exception before either field is
      // assigned. The provider then stays uninitialized, the add is abandoned, and the next add
      // tries Init again.
      this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
      this.m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint) connectionPoint;
      // The list is created together with the connection point, and remove clears both together,
      // so add can rely on a list whenever it has a connection point.
      this.m_aEventSinkHelpers = new System.Collections.ArrayList();
    }
    
    /// <summary>
    /// Each subscription gets its own sink helper and its own Advise connection instead of being
    /// merged into a multicast delegate. Three handlers added here mean three advised sinks and
    /// three cookies.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_LookForBooksDoneEventHandler LookForBooksDone
    {
      add {
        // lockTaken lets the finally block release the monitor only if Enter actually acquired it,
        // including when Enter itself is interrupted by an exception.
        bool lockTaken = false;
        try {
          // Locks on the provider instance. This serializes every add and remove across all nine
          // events, because they share the connection point and the helper list.
          System.Threading.Monitor.Enter(this, ref lockTaken);
          // Lazy setup on the first subscription, or on the first subscription after all handlers
          // were removed.
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          // Advise runs before the delegate is stored and before the helper is listed. If Advise
          // throws, nothing is recorded and the helper is dropped. A callback arriving between
          // Advise and the assignment finds a null slot and is ignored.
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_LookForBooksDoneDelegate = value;
          // Keeping the helper in the list lets remove find it by delegate and recover the cookie
          // it needs for Unadvise.
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          // A null list means nothing is subscribed, so removal does nothing. A delegate that
          // matches no helper also leaves all state unchanged.
          if (this.m_aEventSinkHelpers != null) {
            // count is the list size before any removal. After a match the loop breaks right away,
            // so the shrinking list is never indexed past its end.
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              // Delegate.Equals matches on the same target and method, so a new but equivalent
              // delegate instance also matches. If the same handler was added twice, each call
              // removes only the first matching helper, and one connection remains.
              if (helper.m_LookForBooksDoneDelegate != null && ((System.Delegate) helper.m_LookForBooksDoneDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                // The cookie saved at add time disconnects exactly this sink and leaves the others
                // advised.
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                // count <= 1 means the removed helper was the last one for any event. Example:
                // with one FetchDone and one SearchDone handler, count is 2 and removing either
                // keeps the connection; the later removal sees count 1 and releases it.
                if (count <= 1) {
                  // Drops the runtime wrapper's reference to the connection point. Both fields are
                  // then nulled so that the next add runs Init again.
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Follows the LookForBooksDone scheme, keyed on the FetchDone slot; the sink carries the ref
    /// data argument through to the handler.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_FetchDoneEventHandler FetchDone
    {
      add {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_FetchDoneDelegate = value;
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_aEventSinkHelpers != null) {
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              // Only helpers whose FetchDone slot is set can match. A delegate that was added
              // under a different event of this provider is therefore not removed here.
              if (helper.m_FetchDoneDelegate != null && ((System.Delegate) helper.m_FetchDoneDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                // The same last-helper check applies, counted across every event's helpers, not
                // only FetchDone's.
                if (count <= 1) {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Same add and remove scheme, keyed on the LookForBooksProgress slot.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_LookForBooksProgressEventHandler LookForBooksProgress
    {
      add {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_LookForBooksProgressDelegate = value;
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_aEventSinkHelpers != null) {
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              if (helper.m_LookForBooksProgressDelegate != null && ((System.Delegate) helper.m_LookForBooksProgressDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (count <= 1) {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Same scheme, keyed on the FetchProgress slot; progress counts reach the handler exactly as
    /// the source sends them.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_FetchProgressEventHandler FetchProgress
    {
      add {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_FetchProgressDelegate = value;
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_aEventSinkHelpers != null) {
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              if (helper.m_FetchProgressDelegate != null && ((System.Delegate) helper.m_FetchProgressDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (count <= 1) {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Same scheme, keyed on the SearchDone slot.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SearchDoneEventHandler SearchDone
    {
      add {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_SearchDoneDelegate = value;
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_aEventSinkHelpers != null) {
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              if (helper.m_SearchDoneDelegate != null && ((System.Delegate) helper.m_SearchDoneDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (count <= 1) {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Same scheme, keyed on the SearchProgress slot.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SearchProgressEventHandler SearchProgress
    {
      add {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_SearchProgressDelegate = value;
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_aEventSinkHelpers != null) {
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              if (helper.m_SearchProgressDelegate != null && ((System.Delegate) helper.m_SearchProgressDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (count <= 1) {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Subscribed like the other events. The ref-to-out handling of the login values happens in the
    /// sink's RequestLogin, not here.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_RequestLoginEventHandler RequestLogin
    {
      add {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_RequestLoginDelegate = value;
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_aEventSinkHelpers != null) {
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              if (helper.m_RequestLoginDelegate != null && ((System.Delegate) helper.m_RequestLoginDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (count <= 1) {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Same scheme, keyed on the RequestFormatSelection slot; the sink forwards all three ref
    /// arguments.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_RequestFormatSelectionEventHandler RequestFormatSelection
    {
      add {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_RequestFormatSelectionDelegate = value;
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_aEventSinkHelpers != null) {
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              if (helper.m_RequestFormatSelectionDelegate != null && ((System.Delegate) helper.m_RequestFormatSelectionDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (count <= 1) {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Same scheme, keyed on the RequestMemberSelection slot.
    /// </summary>
    public event ONLINEBOOKSLib._IOnlineBooksCtrlEvents_RequestMemberSelectionEventHandler RequestMemberSelection
    {
      add {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_ConnectionPoint == null) {
            this.Init();
          }
          _IOnlineBooksCtrlEvents_SinkHelper helper = new _IOnlineBooksCtrlEvents_SinkHelper();
          int cookie = 0;
          this.m_ConnectionPoint.Advise(helper, out cookie);
          helper.m_dwCookie = cookie;
          helper.m_RequestMemberSelectionDelegate = value;
          this.m_aEventSinkHelpers.Add(helper);
        }
        finally {
          if (lockTaken) {
            System.Threading.Monitor.Exit(this);
          }
        }
      }
      remove {
        bool lockTaken = false;
        try {
          System.Threading.Monitor.Enter(this, ref lockTaken);
          if (this.m_aEventSinkHelpers != null) {
            int count = this.m_aEventSinkHelpers.Count;
            for (int index = 0; index < count; index++) {
              ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper helper = (ONLINEBOOKSLib._IOnlineBooksCtrlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
              if (helper.m_RequestMemberSelectionDelegate != null && ((System.Delegate) helper.m_RequestMemberSelectionDelegate).Equals(value)) {
                this.m_aEventSinkHelpers.RemoveAt(index);
                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (count <= 1) {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                  this.m_ConnectionPoint = null;
                  this.m_aEventSinkHelpers = null;
                }
                break;
              }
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
    /// Stores the container for Init and makes no connection until the first add. The cast throws
    /// InvalidCastException if the object does not implement IConnectionPointContainer.
    /// </summary>
    public _IOnlineBooksCtrlEvents_EventProvider(object pContainer) {
      this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) pContainer;
    }
    
    /// <summary>
    /// Runs Unadvise, then GC.SuppressFinalize, which tells the runtime not to run a finalizer for
    /// this instance.
    /// </summary>
    public void Dispose() {
      this.Unadvise();
      System.GC.SuppressFinalize(this);
    }
  }

  /// <summary>
  /// ComImport with extern InternalCall members means no body here runs in .NET; each call goes to
  /// the underlying COM object. ClassInterfaceType.None means no class interface is generated, so
  /// callers work through the listed interfaces.
  /// </summary>
  [System.Runtime.InteropServices.ComImport]
  [System.Runtime.InteropServices.Guid("748F44F7-2BD2-45AA-9D35-A62335BBF62F")]
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
  [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
  public class BookInfosClass
 : ONLINEBOOKSLib.IBookInfos, ONLINEBOOKSLib.BookInfos,
 System.Collections.IEnumerable {
    /// <summary>
    /// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the returned
    /// IEnumVARIANT as an IEnumerator, which is what makes foreach work over the collection.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(-4)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public virtual extern System.Collections.IEnumerator GetEnumerator();
    
    /// <summary>
    /// The @ only escapes the identifier, so the parameter is named field. Its string is marshaled
    /// as a BSTR and ascending as a COM boolean.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(2)]
    public virtual extern void Sort([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string @field, bool ascending);
    
    /// <summary>
    /// spec is sent as a BSTR, and the result comes back as a BookInfos interface pointer wrapped
    /// by the runtime.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(3)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
    public virtual extern ONLINEBOOKSLib.BookInfos Search([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string spec);
  }

  /// <summary>
  /// Creatable COM class whose extern members are routed by DispId to the COM object's
  /// implementation.
  /// </summary>
  [System.Runtime.InteropServices.ComImport]
  [System.Runtime.InteropServices.Guid("B47D7DD3-8BAF-4B48-8B47-220044408710")]
  [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
  public class BookSiteClass
 : ONLINEBOOKSLib.IBookSite, ONLINEBOOKSLib.BookSite {
    /// <summary>
    /// The DispIds here are not contiguous (2, 4, 6, 7, 9, 10). They must match the COM type
    /// library, or calls would reach the wrong member.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(2)]
    public virtual extern void LookForBooks();
    
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(4)]
    public virtual extern void TerminateLookForBooks();
    
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(6)]
    public virtual extern void Search([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string spec);
    
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(7)]
    public virtual extern void TerminateSearch();
    
    /// <summary>
    /// Takes no arguments and returns nothing; what is discarded is decided by the COM object.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(9)]
    public virtual extern void DiscardCache();
    
    /// <summary>
    /// spec is marshaled as a BSTR, as in Search.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(10)]
    public virtual extern void SearchMag([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string spec);
  }

  /// <summary>
  /// Collection class using the same DISPID_NEWENUM enumerator and marshaler pattern as
  /// BookInfosClass, so foreach works over it too.
  /// </summary>
  [System.Runtime.InteropServices.ComImport]
  [System.Runtime.InteropServices.Guid("BCFD7ED5-E58C-4EC1-BCAE-0BC52F18E83F")]
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
  [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
  public class BookSitesClass
 : ONLINEBOOKSLib.IBookSites, ONLINEBOOKSLib.BookSites,
 System.Collections.IEnumerable {
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(-4)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public virtual extern System.Collections.IEnumerator GetEnumerator();
    
    /// <summary>
    /// index is passed as a plain int; its base and valid range are set by the COM object, and this
    /// wrapper checks neither.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(2)]
    public virtual extern void Remove(int index);
    
    /// <summary>
    /// maxSessions is passed through unchanged, and this wrapper applies no limit or validation to
    /// it.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(3)]
    public virtual extern void LookForBooksAll(int maxSessions);
    
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(4)]
    public virtual extern void TerminateLookForBooksAll();
  }

  /// <summary>
  /// A dual interface, reachable through IDispatch by DispId or directly through its vtable. Member
  /// order and DispIds must therefore match the type library.
  /// </summary>
  [System.Runtime.InteropServices.ComImport]
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
  [System.Runtime.InteropServices.Guid("29A01F90-A2A9-400F-B70D-CF0C181CD0D0")]
  public interface IBookInfo {
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(3)]
    void Fetch();
    
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(4)]
    void TerminateFetch();
  }

  /// <summary>
  /// The new modifier on GetEnumerator hides IEnumerable.GetEnumerator, so calls bind to the
  /// COM-marshaled version with DispId -4.
  /// </summary>
  [System.Runtime.InteropServices.ComImport]
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
  [System.Runtime.InteropServices.Guid("83D5262E-C9E4-451D-B594-92542A5D5045")]
  public interface IBookInfos
 : System.Collections.IEnumerable {
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(-4)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new System.Collections.IEnumerator GetEnumerator();
    
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(2)]
    void Sort([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string @field, bool ascending);
    
    /// <summary>
    /// Declared the same as BookInfosClass.Search, so a call through this interface reaches the
    /// same COM member as a call on the class.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [System.Runtime.InteropServices.DispId(3)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
    ONLINEBOOKSLib.BookInfos Search([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string spec);
  }
}
