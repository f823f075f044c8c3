/*
 * Bridges the COM events of a source object to .NET delegates, with one add/remove pair for each
 * event kind. The constructor only keeps the source as an IConnectionPointContainer. The first add
 * call of any kind runs Init, which looks up a single connection point by a fixed interface ID and
 * creates the list of sink helpers that every event kind shares. Each add advises a new helper on
 * that connection point and stores the returned cookie and the handler on the helper. Each remove
 * finds the first listed helper holding that handler, unadvises its cookie, and, if it was the
 * last helper of any kind, releases the connection point and clears both fields so the next add
 * starts over. Every add and remove method locks on the provider instance itself.
 */
namespace ATX45Lib {
    
    
    internal sealed partial class _DATX45Events_EventProvider : System.IDisposable {
        
        /// <summary>
        /// Runs only from the add methods, under the instance lock, and only while
        /// m_ConnectionPoint is null: on first use, and again after a remove has taken out the last
        /// helper. It needs m_ConnectionPointContainer, which the constructor sets. It always
        /// installs a new empty list. In the shown code that never drops helpers, because
        /// m_ConnectionPoint and m_aEventSinkHelpers are set together here and cleared together in
        /// the remove methods.
        /// </summary>
        private void Init() {
            // Starts as null because FindConnectionPoint fills it through its out parameter.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = default(System.Runtime.InteropServices.ComTypes.IConnectionPoint);
            // The sixteen bytes go through the Guid(byte[]) constructor to form the interface ID
            // passed to FindConnectionPoint, so the container is asked for the connection point of
            // exactly that outgoing interface. The array must stay sixteen bytes long, because
            // that constructor throws ArgumentException for any other length.
            System.Guid tempGuid = new System.Guid(new byte[] {
                        229,
                        167,
                        120,
                        218,
                        10,
                        198,
                        212,
                        17,
                        160,
                        148,
                        0,
                        16,
                        75,
                        42,
                        140,
                        205});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            // The field is written only after the lookup succeeded. Whether it is null is the test
            // every add method uses to decide whether Init has to run.
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tempConnectionPoint));
            // The list holds one sink helper per successful add call, across all event kinds, in
            // the order they were added. The remove methods scan it from the front.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes handler to ATXChange by opening a separate connection for it. Each call
        /// advises a brand-new sink helper. Adding the same handler twice therefore yields two
        /// helpers and two cookies, and it takes two calls to remove_ATXChange to undo.
        /// </summary>
        public void add_ATXChange(_DATX45Events_ATXChangeEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            // lockTaken starts false and Monitor.Enter sets it only once the lock is held. The
            // finally block can therefore tell whether there is anything to exit, even if Enter
            // itself was interrupted.
            bool lockTaken = false;
            try {
                // Locks on the provider instance. Every add and remove method takes this same
                // lock, so no two of them change the lazy Init state, the list or the connection
                // point at the same time.
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // Null means either that no handler has been added yet or that the last one was
                // removed. In both cases Init must run first, because Advise below needs a
                // connection point.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // The helper is the sink object handed to the connection point. It carries one
                // delegate field per event kind, and this method sets only the ATXChange field.
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                // Advise registers the helper as a sink and returns a cookie that identifies this
                // one connection. If Advise throws, the helper never gets the handler and is never
                // listed, so the list is left exactly as it was.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                // The cookie is kept on the helper because it is the only value the matching
                // remove can pass to Unadvise to close this connection.
                tempSinkHelper.m_dwCookie = cookie;
                // Only the ATXChange field is filled. That is what lets remove_ATXChange tell this
                // helper apart from helpers added for other events, whose ATXChange field stays
                // null.
                tempSinkHelper.m_ATXChangeDelegate = handler;
                // The helper is listed last. As a result, the list only ever holds helpers whose
                // Advise succeeded and whose cookie and delegate are already set.
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Unsubscribes one registration of handler. It removes the first listed helper whose
        /// ATXChange delegate equals handler and closes that helper's connection. If there is no
        /// list, the list is empty, or nothing matches, it changes nothing and raises no error.
        /// </summary>
        public void remove_ATXChange(_DATX45Events_ATXChangeEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // The list is null before the first add and after the last remove, so this guard
                // turns a remove in either state into a no-op.
                if ((this.m_aEventSinkHelpers != null)) {
                    // Count is read once, before the loop. This works because the loop breaks
                    // right after RemoveAt: it never reads an index of the shortened list. It also
                    // means helperCount still holds the size from before the removal when the
                    // teardown test reads it.
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            // Helpers added for other events have a null ATXChange field, so the
                            // null test skips them before Equals runs. Delegate Equals compares
                            // target and method, so a newly built delegate for the same method on
                            // the same object matches the one that was added. A null handler never
                            // matches, since Equals(null) is false.
                            if ((((tempSinkHelper.m_ATXChangeDelegate != null) 
                                        && ((tempSinkHelper.m_ATXChangeDelegate.Equals(handler) == true))) 
                                        == true)) {
                                // The helper leaves the list before Unadvise runs. If Unadvise
                                // throws, the entry is already gone, the connection point is kept,
                                // and the exception leaves through the finally block with the lock
                                // released.
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                // The stored cookie tells the shared connection point which of its
                                // possibly many advised sinks to drop.
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                // helperCount is the size before removal. Example: with one Click
                                // helper and one ATXChange helper listed, it is 2, so the method
                                // stops here and the connection point stays open for the Click
                                // helper. With only this helper listed it is 1, and the teardown
                                // below runs.
                                if ((helperCount > 1)) {
                                    break;
                                }
                                // The list is now empty. ReleaseComObject drops the runtime
                                // callable wrapper's reference to the connection point right away
                                // instead of leaving it to garbage collection.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Both fields return to null together, which is the state the
                                // constructor leaves. The next add of any event runs Init again
                                // and gets a fresh connection point and list.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXError along the same path as every add method: take the lock,
        /// run Init if needed, advise a new helper, then record the cookie and the handler. Init is
        /// shared, so the first add of any event opens the one connection point that all event
        /// kinds use.
        /// </summary>
        public void add_ATXError(_DATX45Events_ATXErrorEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                // Every helper is advised on the same m_ConnectionPoint, whatever event it was
                // added for.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXErrorDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works like remove_ATXChange but compares the ATXError field. Example: after
        /// add_ATXError(h) has been called twice, the list holds two helpers carrying h. One call
        /// removes and unadvises only the first. The count was 2, so the second helper and the
        /// connection point stay.
        /// </summary>
        public void remove_ATXError(_DATX45Events_ATXErrorEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ATXErrorDelegate != null) 
                                        && ((tempSinkHelper.m_ATXErrorDelegate.Equals(handler) == true))) 
                                        == true)) {
                                // Removal by index is possible because helperIndex points at the
                                // entry just read, and the loop goes no further.
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXGet. If the lookup in Init throws, the exception leaves this
        /// method before any helper exists and m_ConnectionPoint stays null, so the next add tries
        /// the lookup again.
        /// </summary>
        public void add_ATXGet(_DATX45Events_ATXGetEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                // Advise assigns the cookie through its out parameter, so this zero is never what
                // gets stored on the helper.
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXGetDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ATXGet registration. A handler that was never added, or was already removed,
        /// passes through the loop without effect.
        /// </summary>
        public void remove_ATXGet(_DATX45Events_ATXGetEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            // A helper added with a null ATXGet handler fails this null test, so
                            // it is never matched here.
                            if ((((tempSinkHelper.m_ATXGetDelegate != null) 
                                        && ((tempSinkHelper.m_ATXGetDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXPut. The lock is held across the COM Advise call, so while
        /// Advise runs, add and remove calls from other threads wait for it to return.
        /// </summary>
        public void add_ATXPut(_DATX45Events_ATXPutEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                // Writing the cookie before the handler is harmless here, because the helper
                // reaches the list only after both are set.
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXPutDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ATXPut registration. When this empties the list, the provider returns to its
        /// just-constructed state. It still holds m_ConnectionPointContainer, so handlers can be
        /// added again afterwards.
        /// </summary>
        public void remove_ATXPut(_DATX45Events_ATXPutEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ATXPutDelegate != null) 
                                        && ((tempSinkHelper.m_ATXPutDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    // Breaking right after a match limits each call to one
                                    // removal, even if several helpers hold the same handler.
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXVScrollClick. The helper joins the list only after its cookie
        /// and delegate are written, so a remove running later always finds a usable cookie on it.
        /// </summary>
        public void add_ATXVScrollClick(_DATX45Events_ATXVScrollClickEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXVScrollClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ATXVScrollClick registration. The scan runs in insertion order, so when the
        /// same handler was added more than once, the oldest registration goes first.
        /// </summary>
        public void remove_ATXVScrollClick(_DATX45Events_ATXVScrollClickEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ATXVScrollClickDelegate != null) 
                                        && ((tempSinkHelper.m_ATXVScrollClickDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                // Reached only when helperCount was 1, meaning this helper was the
                                // only entry of any event kind.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to Click. The steps run in a fixed order: Init, then Advise, then the
        /// fields on the helper, then the list. Moving Advise before Init would call it on a null
        /// connection point on first use.
        /// </summary>
        public void add_Click(_DATX45Events_ClickEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                // Runs both on success and when Init or Advise throws, so a failed subscription
                // never leaves the provider locked.
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one Click registration. Example with three helpers listed as Click h1, KeyDown
        /// k, Click h2: remove_Click(h2) skips index 0 because h1 is not equal, skips index 1
        /// because its Click field is null, removes index 2, unadvises its cookie, and stops
        /// because the count was 3.
        /// </summary>
        public void remove_Click(_DATX45Events_ClickEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ClickDelegate != null) 
                                        && ((tempSinkHelper.m_ClickDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                // The connection point is released only after its last cookie has
                                // been unadvised, so the release never drops a connection point
                                // that still has a listed sink.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to DblClick. Init is called only while m_ConnectionPoint is null, and
        /// the list is null then too, so the list Init creates never replaces one that still holds
        /// helpers.
        /// </summary>
        public void add_DblClick(_DATX45Events_DblClickEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_DblClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one DblClick registration. Only the matching entry is taken out and the loop
        /// ends at once, so the remaining helpers keep their relative order.
        /// </summary>
        public void remove_DblClick(_DATX45Events_DblClickEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_DblClickDelegate != null) 
                                        && ((tempSinkHelper.m_DblClickDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to DropFile. Each registration costs its own Advise connection, so n
        /// handlers across all events mean n sinks on the one connection point rather than one sink
        /// shared among them.
        /// </summary>
        public void add_DropFile(_DATX45Events_DropFileEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_DropFileDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one DropFile registration. Matching uses delegate equality, not reference
        /// identity: a freshly created delegate for the same method and target removes the
        /// registration, while a delegate for a different method never matches.
        /// </summary>
        public void remove_DropFile(_DATX45Events_DropFileEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_DropFileDelegate != null) 
                                        && ((tempSinkHelper.m_DropFileDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to DropFileStart. The handler is not checked for null. A null handler
        /// is still advised and listed, leaving a helper with a null DropFileStart field.
        /// </summary>
        public void add_DropFileStart(_DATX45Events_DropFileStartEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_DropFileStartDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one DropFileStart registration. A helper added with a null handler is skipped by
        /// the null test, so this method leaves it listed and advised.
        /// </summary>
        public void remove_DropFileStart(_DATX45Events_DropFileStartEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_DropFileStartDelegate != null) 
                                        && ((tempSinkHelper.m_DropFileStartDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                // Clearing only when the count was 1 keeps the connection point
                                // alive as long as any event kind has a listed helper.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ExternOleAction. The lock covers the whole span from the null test
        /// to the list Add, so two threads adding at once cannot both run Init, and neither can
        /// replace the list the other just filled.
        /// </summary>
        public void add_ExternOleAction(_DATX45Events_ExternOleActionEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ExternOleActionDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ExternOleAction registration. The null check on the list, the removal and
        /// the teardown all happen under one lock, so no add can slip in between the last removal
        /// and the clearing of the fields.
        /// </summary>
        public void remove_ExternOleAction(_DATX45Events_ExternOleActionEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ExternOleActionDelegate != null) 
                                        && ((tempSinkHelper.m_ExternOleActionDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to KeyDown. Advise needs m_ConnectionPoint to be set, which is why
        /// the null test and Init come first in every add method.
        /// </summary>
        public void add_KeyDown(_DATX45Events_KeyDownEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_KeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one KeyDown registration. Example: the list holds only a KeyDown helper with
        /// handler k and cookie c. remove_KeyDown(k) sees helperCount 1, removes index 0, unadvises
        /// c, then releases the connection point and sets both fields to null.
        /// </summary>
        public void remove_KeyDown(_DATX45Events_KeyDownEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_KeyDownDelegate != null) 
                                        && ((tempSinkHelper.m_KeyDownDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to KeyPress. Until the list Add, the local tempSinkHelper is the
        /// provider's only reference to the new helper. Afterwards the list keeps it reachable so
        /// its cookie can be found again.
        /// </summary>
        public void add_KeyPress(_DATX45Events_KeyPressEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_KeyPressDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one KeyPress registration. helperCount and helperIndex are locals and the list
        /// is read under the lock, so a concurrent add cannot change the list during the scan.
        /// </summary>
        public void remove_KeyPress(_DATX45Events_KeyPressEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_KeyPressDelegate != null) 
                                        && ((tempSinkHelper.m_KeyPressDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to KeyUp. The caller gets no cookie back, so to end the subscription
        /// it must pass an equal handler to remove_KeyUp.
        /// </summary>
        public void add_KeyUp(_DATX45Events_KeyUpEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_KeyUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one KeyUp registration. The teardown decision looks at the whole list, not at
        /// KeyUp alone. Removing the last KeyUp handler therefore keeps the connection open while
        /// any other event still has a helper.
        /// </summary>
        public void remove_KeyUp(_DATX45Events_KeyUpEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_KeyUpDelegate != null) 
                                        && ((tempSinkHelper.m_KeyUpDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to MouseDown. Only the MouseDown field is set, so one helper serves
        /// one handler of one event, however many events the sink could deliver.
        /// </summary>
        public void add_MouseDown(_DATX45Events_MouseDownEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_MouseDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one MouseDown registration. If the handler was added for a different event
        /// instead, this method does not see it, because it compares only the MouseDown field.
        /// </summary>
        public void remove_MouseDown(_DATX45Events_MouseDownEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_MouseDownDelegate != null) 
                                        && ((tempSinkHelper.m_MouseDownDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                // Reached only when helperCount was 1. Leaving out the two lines
                                // after this release would leave m_ConnectionPoint pointing at a
                                // released wrapper, and the next add would skip Init and call
                                // Advise on it.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to MouseMove. Because of the shared lock, concurrent adds for
        /// different events run one after another, and each gets its own cookie from its own
        /// Advise.
        /// </summary>
        public void add_MouseMove(_DATX45Events_MouseMoveEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_MouseMoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one MouseMove registration. With helperCount 0, which cannot occur while the
        /// list exists in the shown code, the guard would skip the loop entirely.
        /// </summary>
        public void remove_MouseMove(_DATX45Events_MouseMoveEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_MouseMoveDelegate != null) 
                                        && ((tempSinkHelper.m_MouseMoveDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to MouseUp. After a teardown by any remove method, this add finds
        /// m_ConnectionPoint null and runs Init again, repeating the lookup on the same container.
        /// </summary>
        public void add_MouseUp(_DATX45Events_MouseUpEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_MouseUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one MouseUp registration. If the match is at index 0 of a one-entry list, the
        /// code removes it, unadvises it, then releases and clears. Any other position or count
        /// stops after the unadvise.
        /// </summary>
        public void remove_MouseUp(_DATX45Events_MouseUpEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_MouseUpDelegate != null) 
                                        && ((tempSinkHelper.m_MouseUpDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to PrintEndPage. The returned cookie is stored on the helper before
        /// the helper is listed, so the helper's entry and its cookie are always seen together.
        /// </summary>
        public void add_PrintEndPage(_DATX45Events_PrintEndPageEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_PrintEndPageDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one PrintEndPage registration. The order within the match is fixed: take the
        /// entry off the list, unadvise its cookie, then decide on teardown using the count from
        /// before removal.
        /// </summary>
        public void remove_PrintEndPage(_DATX45Events_PrintEndPageEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_PrintEndPageDelegate != null) 
                                        && ((tempSinkHelper.m_PrintEndPageDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to PrintStartPage. The returned cookie is kept on the helper, and its
        /// value is used only as the key passed back to Unadvise.
        /// </summary>
        public void add_PrintStartPage(_DATX45Events_PrintStartPageEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_PrintStartPageDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one PrintStartPage registration. Example: the list holds PrintStartPage p and
        /// PrintEndPage q. remove_PrintStartPage(p) removes index 0 and unadvises it, and stops
        /// because the count was 2. q stays advised on the open connection point.
        /// </summary>
        public void remove_PrintStartPage(_DATX45Events_PrintStartPageEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_PrintStartPageDelegate != null) 
                                        && ((tempSinkHelper.m_PrintStartPageDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to PrintThisPage. Like the other add methods, it returns normally
        /// only after the connection is advised and listed. Any failure on the way is thrown to the
        /// caller.
        /// </summary>
        public void add_PrintThisPage(_DATX45Events_PrintThisPageEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_PrintThisPageDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one PrintThisPage registration. Calling it on a provider whose helpers were all
        /// removed hits the null list guard and returns at once.
        /// </summary>
        public void remove_PrintThisPage(_DATX45Events_PrintThisPageEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_PrintThisPageDelegate != null) 
                                        && ((tempSinkHelper.m_PrintThisPageDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXHScrollClick. This is independent of add_ATXVScrollClick: each
        /// stores into its own delegate field, so the two never match in each other's remove
        /// method.
        /// </summary>
        public void add_ATXHScrollClick(_DATX45Events_ATXHScrollClickEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXHScrollClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ATXHScrollClick registration. Only the ATXHScrollClick field is compared, so
        /// a helper added through add_ATXVScrollClick with the same handler is left alone.
        /// </summary>
        public void remove_ATXHScrollClick(_DATX45Events_ATXHScrollClickEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ATXHScrollClickDelegate != null) 
                                        && ((tempSinkHelper.m_ATXHScrollClickDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to TagProtectionFault. The lock is taken on this, so code elsewhere
        /// that locks the same provider object also waits on these calls.
        /// </summary>
        public void add_TagProtectionFault(_DATX45Events_TagProtectionFaultEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_TagProtectionFaultDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one TagProtectionFault registration. Unsubscribing twice with the same handler
        /// after a single add removes it the first time and finds no match the second time.
        /// </summary>
        public void remove_TagProtectionFault(_DATX45Events_TagProtectionFaultEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_TagProtectionFaultDelegate != null) 
                                        && ((tempSinkHelper.m_TagProtectionFaultDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                // The release and the two null assignments run under the lock, so
                                // no add can see m_ConnectionPoint released while it is not yet
                                // null.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXHtmlEndParsing. If this is the first add after a teardown, Init
        /// builds a new list, and the helpers from before the teardown are not in it, since they
        /// were all removed.
        /// </summary>
        public void add_ATXHtmlEndParsing(_DATX45Events_ATXHtmlEndParsingEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXHtmlEndParsingDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ATXHtmlEndParsing registration. Only the first equal delegate in list order
        /// is removed. Others equal to it stay until later calls.
        /// </summary>
        public void remove_ATXHtmlEndParsing(_DATX45Events_ATXHtmlEndParsingEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ATXHtmlEndParsingDelegate != null) 
                                        && ((tempSinkHelper.m_ATXHtmlEndParsingDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXHtmlTag. Whether handler is already listed is not checked, so
        /// repeated calls keep adding helpers and connections.
        /// </summary>
        public void add_ATXHtmlTag(_DATX45Events_ATXHtmlTagEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXHtmlTagDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ATXHtmlTag registration. Each successful call shortens the list by exactly
        /// one entry and ends exactly one Advise connection.
        /// </summary>
        public void remove_ATXHtmlTag(_DATX45Events_ATXHtmlTagEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ATXHtmlTagDelegate != null) 
                                        && ((tempSinkHelper.m_ATXHtmlTagDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXRtfTag. It goes through the same shared connection point as the
        /// HTML-related events rather than a separate one for each event.
        /// </summary>
        public void add_ATXRtfTag(_DATX45Events_ATXRtfTagEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXRtfTagDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ATXRtfTag registration. If this was the last helper of any event, the
        /// teardown clears the connection point for every event kind at once.
        /// </summary>
        public void remove_ATXRtfTag(_DATX45Events_ATXRtfTagEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ATXRtfTagDelegate != null) 
                                        && ((tempSinkHelper.m_ATXRtfTagDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to ATXHtmlDeleteUnknownTag. The handler lands in that event's own
        /// field on a new helper, and every other delegate field of that helper stays null.
        /// </summary>
        public void add_ATXHtmlDeleteUnknownTag(_DATX45Events_ATXHtmlDeleteUnknownTagEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ATXHtmlDeleteUnknownTagDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ATXHtmlDeleteUnknownTag registration. It compares only that field, so
        /// registrations made through add_ATXHtmlTag or add_HtmlTagFound are never touched.
        /// </summary>
        public void remove_ATXHtmlDeleteUnknownTag(_DATX45Events_ATXHtmlDeleteUnknownTagEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_ATXHtmlDeleteUnknownTagDelegate != null) 
                                        && ((tempSinkHelper.m_ATXHtmlDeleteUnknownTagDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Subscribes handler to HtmlTagFound. Like every add method, it ends with the helper
        /// listed and its connection advised, or throws and leaves the list unchanged.
        /// </summary>
        public void add_HtmlTagFound(_DATX45Events_HtmlTagFoundEventHandler handler) {
            _DATX45Events_SinkHelper tempSinkHelper;
            int cookie;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new _DATX45Events_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_HtmlTagFoundDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one HtmlTagFound registration. Like the other remove methods, it leaves
        /// m_ConnectionPointContainer untouched, so the provider can always be subscribed again.
        /// </summary>
        public void remove_HtmlTagFound(_DATX45Events_HtmlTagFoundEventHandler handler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    if ((0 < helperCount)) {
                        for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                            _DATX45Events_SinkHelper tempSinkHelper = ((_DATX45Events_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                            if ((((tempSinkHelper.m_HtmlTagFoundDelegate != null) 
                                        && ((tempSinkHelper.m_HtmlTagFoundDelegate.Equals(handler) == true))) 
                                        == true)) {
                                this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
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
        
        /// <summary>
        /// Keeps the source object as its connection point container through a cast. For a COM
        /// object, that cast queries the object for the interface and throws InvalidCastException
        /// if the object does not support it. No connection is made here; that waits for the first
        /// add call.
        /// </summary>
        public _DATX45Events_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Calls this class's own parameterless Unadvise, which is a different method from the
        /// connection point's cookie-based Unadvise. It then calls GC.SuppressFinalize, so the
        /// runtime does not run a finalizer for this instance after disposal.
        /// </summary>
        public void Dispose() {
            this.Unadvise();
            System.GC.SuppressFinalize(this);
        }
    }
}
