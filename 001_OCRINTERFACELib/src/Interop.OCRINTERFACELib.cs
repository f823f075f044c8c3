/*
 * Declares the .NET side of a COM OCR type library: imported classes and dispatch interfaces whose
 * extern methods are forwarded to the registered COM component by DispId, plus the plumbing that
 * turns COM connection-point callbacks into .NET events. For each subscription, an event
 * provider's add accessor finds the connection point on first use through the wrapped object's
 * IConnectionPointContainer. It then creates a fresh sink helper holding just that delegate,
 * advises it, and keeps it with its cookie in a list. The COM source calls every advised sink, and
 * each sink forwards only the callbacks whose delegate it holds. Removing a handler unadvises its
 * sink; removing the last one releases the connection point, so the next subscription starts again
 * from Init.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace OCRINTERFACELib {
    /// <summary>
    /// Sink object advised on the _DEasyMoneyEvents source interface; hidden from type library
    /// browsers and exposes no class interface of its own.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DEasyMoneyEvents_SinkHelper : _DEasyMoneyEvents {
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise for this sink; it stays 0 until advised and
        /// is the only key Unadvise accepts.
        /// </summary>
        public int m_dwCookie;

        internal _DEasyMoneyEvents_SinkHelper() { m_dwCookie = 0; }
    }


    internal sealed partial class _DEasyMoneyEvents_EventProvider : _DEasyMoneyEvents_Event, IDisposable {
        /// <summary>
        /// Set once from the runtime callable wrapper in the constructor and used only by Init to
        /// look up the connection point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One entry per advised sink helper; created by Init, so it is null until the first
        /// lookup.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until Init runs; the lazy setup is keyed on this field being null.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the source interface whose IID is built below, and
        /// starts an empty sink list; both fields are filled together so later code can test either
        /// one.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            // The Guid(byte[]) constructor requires exactly 16 bytes and throws ArgumentException
            // for any other length.
            var iID = new Guid(new byte[] {
                37, 112, 94, 131, 21, 235, 209, 17, 155, 245, 68, 69, 83, 84, 0, 0
            });
            // Through the ComTypes interface a failing HRESULT, such as no connection point for
            // this IID, surfaces as an exception before either field is assigned.
            m_ConnectionPointContainer.FindConnectionPoint(ref iID, out connectionPoint);
            m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)connectionPoint;
            // A new list is made on every Init, so sinks from an earlier connection point are
            // never carried over.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// The cast throws InvalidCastException if the wrapped object is not a connection-point
        /// container; no COM call is made until something triggers Init.
        /// </summary>
        public _DEasyMoneyEvents_EventProvider(object RCWObj) { m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCWObj; }

        /// <summary>
        /// Teardown is handed to Unadvise first, then the GC is told not to run a finalizer for
        /// this object.
        /// </summary>
        public void Dispose() {
            Unadvise();
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Sink object for the _DOCRInterfaceEvents source interface; the COM source calls its methods,
    /// and each one forwards to a delegate field if that field is set.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DOCRInterfaceEvents_SinkHelper : _DOCRInterfaceEvents {
        /// <summary>
        /// Each helper gets exactly one of these delegates, set by the add accessor of the matching
        /// event; the rest stay null, so that helper ignores every other callback.
        /// </summary>
        public _DOCRInterfaceEvents_AsyncRecognizeDoneEventHandler m_AsyncRecognizeDoneDelegate;
        public _DOCRInterfaceEvents_AsyncLocateDoneEventHandler m_AsyncLocateDoneDelegate;
        public _DOCRInterfaceEvents_AsyncAutoRotateDoneEventHandler m_AsyncAutoRotateDoneDelegate;
        public _DOCRInterfaceEvents_AutoRotateProgressEventHandler m_AutoRotateProgressDelegate;
        public _DOCRInterfaceEvents_RecognizeProgressEventHandler m_RecognizeProgressDelegate;
        public _DOCRInterfaceEvents_AsyncMultipleTasksDoneEventHandler m_AsyncMultipleTasksDoneDelegate;
        public _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEventHandler m_AsyncWhiteOnBlackDoneDelegate;
        public _DOCRInterfaceEvents_RequestPDFPasswordEventHandler m_RequestPDFPasswordDelegate;
        public _DOCRInterfaceEvents_AsyncRecognitionHintEventHandler m_AsyncRecognitionHintDelegate;
        /// <summary>
        /// Cookie from Advise, stored by the add accessor and passed back to Unadvise by the remove
        /// accessor.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// A null check guards each forward, so callbacks for events this helper was not created
        /// for return without effect.
        /// </summary>
        public void AsyncRecognizeDone(int NumberOfPages, bool Method) {
            if (m_AsyncRecognizeDoneDelegate != null) m_AsyncRecognizeDoneDelegate(NumberOfPages, Method);
        }

        public void AsyncLocateDone(int NumberOfPages, bool Method) {
            if (m_AsyncLocateDoneDelegate != null) m_AsyncLocateDoneDelegate(NumberOfPages, Method);
        }

        /// <summary>
        /// Both counts are passed through unchanged; no interpretation of Requested happens here.
        /// </summary>
        public void AsyncAutoRotateDone(int NumberOfPages, int Requested) {
            if (m_AsyncAutoRotateDoneDelegate != null) m_AsyncAutoRotateDoneDelegate(NumberOfPages, Requested);
        }

        /// <summary>
        /// Done and Total go to the handler as raw counts; any ratio or percentage is left to the
        /// handler.
        /// </summary>
        public void AutoRotateProgress(int Done, int Total) { if (m_AutoRotateProgressDelegate != null) m_AutoRotateProgressDelegate(Done, Total); }

        public void RecognizeProgress(int Done, int Total) { if (m_RecognizeProgressDelegate != null) m_RecognizeProgressDelegate(Done, Total); }

        /// <summary>
        /// The request id is handed over as received so the handler can match it to the request it
        /// started.
        /// </summary>
        public void AsyncMultipleTasksDone(int RequestID) { if (m_AsyncMultipleTasksDoneDelegate != null) m_AsyncMultipleTasksDoneDelegate(RequestID); }

        public void AsyncWhiteOnBlackDone(int RequestID) { if (m_AsyncWhiteOnBlackDoneDelegate != null) m_AsyncWhiteOnBlackDoneDelegate(RequestID); }

        /// <summary>
        /// GiveUp and UserPassword are by-reference, so a handler's assignments flow back to the
        /// COM caller; with no handler attached they return exactly as received.
        /// </summary>
        public void RequestPDFPassword(bool IfPDFpassword, bool ifOpenPasswordNeeded, ref bool GiveUp, ref string UserPassword) {
            if (m_RequestPDFPasswordDelegate != null) m_RequestPDFPasswordDelegate(IfPDFpassword, ifOpenPasswordNeeded, ref GiveUp, ref UserPassword);
        }

        /// <summary>
        /// Hints is forwarded as the string the COM side marshals in, with no parsing.
        /// </summary>
        public void AsyncRecognitionHint(int RequestID, string Hints) { if (m_AsyncRecognitionHintDelegate != null) m_AsyncRecognitionHintDelegate(RequestID, Hints); }

        /// <summary>
        /// Starts with cookie 0 and every delegate null; the add accessor sets the cookie and then
        /// one delegate after Advise succeeds.
        /// </summary>
        internal _DOCRInterfaceEvents_SinkHelper() {
            m_dwCookie = 0;
            m_AsyncRecognizeDoneDelegate = null;
            m_AsyncLocateDoneDelegate = null;
            m_AsyncAutoRotateDoneDelegate = null;
            m_AutoRotateProgressDelegate = null;
            m_RecognizeProgressDelegate = null;
            m_AsyncMultipleTasksDoneDelegate = null;
            m_AsyncWhiteOnBlackDoneDelegate = null;
            m_RequestPDFPasswordDelegate = null;
            m_AsyncRecognitionHintDelegate = null;
        }
    }


    internal sealed partial class _DOCRInterfaceEvents_EventProvider : _DOCRInterfaceEvents_Event, IDisposable {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            var iID = new Guid(new byte[] {
                130, 163, 128, 64, 141, 173, 207, 17, 156, 150, 68, 69, 83, 84, 0, 0
            });
            m_ConnectionPointContainer.FindConnectionPoint(ref iID, out connectionPoint);
            m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)connectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each add advises its own sink helper, so the COM source sees one sink per subscribed
        /// handler rather than one per provider.
        /// </summary>
        public event _DOCRInterfaceEvents_AsyncRecognizeDoneEventHandler AsyncRecognizeDone {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                // The lock makes lazy Init, Advise and the list update one step relative to other
                // add or remove calls on this provider.
                lock(this) {
                    // The first subscription on any event, or the first after the last handler was
                    // removed, triggers the connection point lookup.
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    // A new helper per call means subscribing the same delegate twice creates two
                    // sinks, and the handler then runs twice per callback.
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise happens before the delegate is stored, so a callback arriving in
                    // between finds a null delegate and is dropped.
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_AsyncRecognizeDoneDelegate = value;
                    // The helper is listed only after Advise returns; if Advise throws, nothing is
                    // added.
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    // After the last handler has been removed the list is null, so a further
                    // remove does nothing.
                    if (m_aEventSinkHelpers != null) {
                        // The count is captured before any removal and includes sinks for every
                        // event, not just this one.
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                // Delegate equality compares target and method, so only a delegate
                                // equal to the one added here matches; only the first match is
                                // removed.
                                if (eventSinkHelper.m_AsyncRecognizeDoneDelegate != null && eventSinkHelper.m_AsyncRecognizeDoneDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    // Unadvise uses the cookie saved when this sink was advised,
                                    // which tells the COM source to stop calling it.
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    // With num greater than 1 other sinks remain advised: with two
                                    // sinks, removing one leaves one and keeps the connection
                                    // point.
                                    if (num > 1) break;
                                    // Only when the removed sink was the last one is the
                                    // connection point released and both fields cleared, so a
                                    // later add runs Init again.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same per-subscription scheme, storing the handler in the locate-done slot; handlers for
        /// all events share one connection point and one list.
        /// </summary>
        public event _DOCRInterfaceEvents_AsyncLocateDoneEventHandler AsyncLocateDone {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                lock(this) {
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_AsyncLocateDoneDelegate = value;
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    if (m_aEventSinkHelpers != null) {
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                // Matching looks only at this event's delegate field, so the same
                                // delegate subscribed to another event is left in place.
                                if (eventSinkHelper.m_AsyncLocateDoneDelegate != null && eventSinkHelper.m_AsyncLocateDoneDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    // Example: one RecognizeProgress sink and one AsyncLocateDone
                                    // sink give num 2, so removing the locate handler keeps the
                                    // connection point for the other.
                                    if (num > 1) break;
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Handler is stored in the auto-rotate-done slot of its own sink; the rest of the add and
        /// remove logic matches the other events.
        /// </summary>
        public event _DOCRInterfaceEvents_AsyncAutoRotateDoneEventHandler AsyncAutoRotateDone {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                lock(this) {
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_AsyncAutoRotateDoneDelegate = value;
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    if (m_aEventSinkHelpers != null) {
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                // Removal scans from index 0 and stops at the first equal
                                // delegate, so a handler added twice needs two removes.
                                if (eventSinkHelper.m_AsyncAutoRotateDoneDelegate != null && eventSinkHelper.m_AsyncAutoRotateDoneDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    // Example: with a single sink in the list num is 1, so this
                                    // removal also releases the connection point and nulls the
                                    // list.
                                    if (num > 1) break;
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Progress handlers are advised like the others, so each subscribed handler receives every
        /// AutoRotateProgress callback through its own sink.
        /// </summary>
        public event _DOCRInterfaceEvents_AutoRotateProgressEventHandler AutoRotateProgress {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                lock(this) {
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_AutoRotateProgressDelegate = value;
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    if (m_aEventSinkHelpers != null) {
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                // A null delegate field in a helper means it belongs to another
                                // event and is skipped here.
                                if (eventSinkHelper.m_AutoRotateProgressDelegate != null && eventSinkHelper.m_AutoRotateProgressDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    if (num > 1) break;
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Recognition progress subscription; the sink forwards Done and Total from the COM source
        /// to this handler.
        /// </summary>
        public event _DOCRInterfaceEvents_RecognizeProgressEventHandler RecognizeProgress {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                lock(this) {
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_RecognizeProgressDelegate = value;
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    if (m_aEventSinkHelpers != null) {
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                if (eventSinkHelper.m_RecognizeProgressDelegate != null && eventSinkHelper.m_RecognizeProgressDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    // Releasing is skipped whenever any other sink, for this event
                                    // or another, was still listed when the removal began.
                                    if (num > 1) break;
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Subscription for the multiple-task completion callback, carrying only a request id.
        /// </summary>
        public event _DOCRInterfaceEvents_AsyncMultipleTasksDoneEventHandler AsyncMultipleTasksDone {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                lock(this) {
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_AsyncMultipleTasksDoneDelegate = value;
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    if (m_aEventSinkHelpers != null) {
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                if (eventSinkHelper.m_AsyncMultipleTasksDoneDelegate != null && eventSinkHelper.m_AsyncMultipleTasksDoneDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    if (num > 1) break;
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Subscription for the white-on-black completion callback, handled with the same
        /// sink-per-handler scheme.
        /// </summary>
        public event _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEventHandler AsyncWhiteOnBlackDone {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                lock(this) {
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_AsyncWhiteOnBlackDoneDelegate = value;
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    if (m_aEventSinkHelpers != null) {
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                if (eventSinkHelper.m_AsyncWhiteOnBlackDoneDelegate != null && eventSinkHelper.m_AsyncWhiteOnBlackDoneDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    if (num > 1) break;
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Each password handler gets its own sink, so with several handlers the COM source makes
        /// one callback per sink and reads the by-reference values each returns.
        /// </summary>
        public event _DOCRInterfaceEvents_RequestPDFPasswordEventHandler RequestPDFPassword {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                lock(this) {
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_RequestPDFPasswordDelegate = value;
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    if (m_aEventSinkHelpers != null) {
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                // Only sinks created through this event hold a password delegate,
                                // so only they can match here.
                                if (eventSinkHelper.m_RequestPDFPasswordDelegate != null && eventSinkHelper.m_RequestPDFPasswordDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    if (num > 1) break;
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Subscription for recognition hints; the hint string reaches the handler through its sink
        /// unchanged.
        /// </summary>
        public event _DOCRInterfaceEvents_AsyncRecognitionHintEventHandler AsyncRecognitionHint {
            add {
                _DOCRInterfaceEvents_SinkHelper handler;
                int dwCookie;
                lock(this) {
                    if (m_ConnectionPoint == null) {
                        Init();
                    }
                    handler = new _DOCRInterfaceEvents_SinkHelper();
                    dwCookie = 0;
                    m_ConnectionPoint.Advise(handler, out dwCookie);
                    handler.m_dwCookie = dwCookie;
                    handler.m_AsyncRecognitionHintDelegate = value;
                    m_aEventSinkHelpers.Add(handler);
                }
            }
            remove {
                lock(this) {
                    if (m_aEventSinkHelpers != null) {
                        int num = m_aEventSinkHelpers.Count;
                        int i = 0;
                        if (i < num) {
                            do {
                                _DOCRInterfaceEvents_SinkHelper eventSinkHelper = (_DOCRInterfaceEvents_SinkHelper)m_aEventSinkHelpers[i];
                                if (eventSinkHelper.m_AsyncRecognitionHintDelegate != null && eventSinkHelper.m_AsyncRecognitionHintDelegate.Equals(value)) {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                                    // Example: two hint handlers give num 2, so removing one
                                    // leaves the other advised and the connection point in place.
                                    if (num > 1) break;
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                i++;
                            } while (i < num);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Stores the container only; the connection point is found lazily on the first event
        /// subscription.
        /// </summary>
        public _DOCRInterfaceEvents_EventProvider(object RCWObj) { m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCWObj; }

        /// <summary>
        /// Teardown is left to Unadvise, after which finalization is suppressed for this provider.
        /// </summary>
        public void Dispose() {
            Unadvise();
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// COM-imported class whose Guid is the CLSID; creating it with new activates the registered
    /// COM object, and its extern members are implemented by the runtime through COM.
    /// </summary>
    [Guid("D559ECA5-B2EC-11CF-9C96-444553540000")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class AREAClass : IArea, AREA {
        /// <summary>
        /// DispId 7 matches IArea.Modify, so calls through either the class or the interface reach
        /// the same dispatch member.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Modify(int Left, int Top, int Right, int Bottom);
    }

    /// <summary>
    /// The source-interface list names _DEasyMoneyEvents; the attribute's string holds
    /// null-separated names ending in an extra null.
    /// </summary>
    [Guid("835E7026-EB15-11D1-9BF5-444553540000")]
    [ComSourceInterfaces("OCRINTERFACELib._DEasyMoneyEvents\0\0")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    public class EasyMoneyClass : _DEasyMoney, EasyMoney, _DEasyMoneyEvents_Event {
        /// <summary>
        /// The component writes its results back through the by-reference ints; the short return
        /// value comes directly from the COM method.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern short IdentifyCurrency([MarshalAs(UnmanagedType.BStr)] string TiffFileName, ref int Denomination, ref int Side, ref int orientation, ref int Probability);

        /// <summary>
        /// All three parameters are by-reference, so the component can write back the values it
        /// expects.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void GetExpectations(ref bool isColorExpected, ref int Height, ref int Width);
    }

    /// <summary>
    /// Calls on this dispatch-only interface go through IDispatch by DispId, so each DispId must
    /// agree with the type library.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("D559ECA4-B2EC-11CF-9C96-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IArea {
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Modify(int Left, int Top, int Right, int Bottom);
    }

    /// <summary>
    /// Dispatch interface for image operations; each member is invoked by its DispId rather than by
    /// vtable slot.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("A7A664A0-AF09-11CF-9C96-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IImage {
        /// <summary>
        /// The file name is marshaled as a BSTR; filetype and PAGE are passed as 16-bit values
        /// exactly as given.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void LoadImage([MarshalAs(UnmanagedType.BStr)] string filename, short filetype, short PAGE);

        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveImage([MarshalAs(UnmanagedType.BStr)] string filename);

        /// <summary>
        /// Same call as LoadImage with an extra orientation argument, also passed as a 16-bit
        /// value.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void LoadImageOrient([MarshalAs(UnmanagedType.BStr)] string filename, short filetype, short PAGE, short orientation);

        /// <summary>
        /// The buffer address is passed as a plain int, as declared here.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CopyImageToBuffer(int ptr);

        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void EraseGarbage();

        /// <summary>
        /// Returns the component's answer as a bool marshaled from the dispatch call.
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool IsColor();

        /// <summary>
        /// The target file name is marshaled as a BSTR like the other save call.
        /// </summary>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveBWImage([MarshalAs(UnmanagedType.BStr)] string filename);
    }
}
