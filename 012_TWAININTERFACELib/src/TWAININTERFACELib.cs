/*
 * Connects managed handlers to a COM object's outgoing event interface and exposes a creatable COM
 * class with six dispatch methods. The event provider wraps an object that must implement
 * IConnectionPointContainer. The first handler added for any of its nine events looks up one
 * connection point, and each added handler gets its own sink helper, which is advised separately
 * and kept with its cookie in a shared list. When the COM object raises an event it calls the sink
 * methods, and each sink forwards only to the single delegate it was created with. Removing a
 * handler unadvises the first sink holding an equal delegate, and removing the last one releases
 * the connection point so the next add looks it up again; all add and remove work runs under a
 * lock on the provider instance.
 */
using Microsoft;
using System;
using System.Collections;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Runtime.Versioning;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Security;
using System.Threading;

namespace TWAININTERFACELib
{
    /// <summary>
    /// Sink object handed to the connection point's Advise call. With ClassInterfaceType.None, COM
    /// sees only the event interface it implements, and FHidden keeps it out of type browsers. Each
    /// instance is created by one add accessor, which fills exactly one delegate field; the other
    /// eight stay null, so their callbacks on this sink do nothing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DTWAINInterfaceEvents_SinkHelper : _DTWAINInterfaceEvents
    {
        /// <summary>
        /// Target for ScanPercentDone callbacks; stays null unless this sink was created by the
        /// ScanPercentDone add accessor.
        /// </summary>
        public _DTWAINInterfaceEvents_ScanPercentDoneEventHandler m_ScanPercentDoneDelegate;

        /// <summary>
        /// Set only by the ScanStarted add accessor; the remove accessor matches sinks by comparing
        /// this field to the handler being removed.
        /// </summary>
        public _DTWAINInterfaceEvents_ScanStartedEventHandler m_ScanStartedDelegate;

        public _DTWAINInterfaceEvents_ScanDoneEventHandler m_ScanDoneDelegate;

        public _DTWAINInterfaceEvents_ScanCanceledEventHandler m_ScanCanceledDelegate;

        public _DTWAINInterfaceEvents_ScanFailedEventHandler m_ScanFailedDelegate;

        public _DTWAINInterfaceEvents_InitializationDoneEventHandler m_InitializationDoneDelegate;

        /// <summary>
        /// Receives ScannedPicture callbacks, including the by-reference second argument.
        /// </summary>
        public _DTWAINInterfaceEvents_ScannedPictureEventHandler m_ScannedPictureDelegate;

        public _DTWAINInterfaceEvents_TransferReadyEventHandler m_TransferReadyDelegate;

        /// <summary>
        /// The only delegate field whose callback carries an enumLaunchType argument.
        /// </summary>
        public _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler m_ScannerButtonPressedDelegate;

        /// <summary>
        /// Cookie returned by Advise for this sink. The remove accessors pass it to Unadvise, so it
        /// must belong to the connection point this sink was advised on.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The field is copied into a local before the null check, so another thread setting it to
        /// null between the check and the call cannot cause a NullReferenceException. When no
        /// delegate is set, the percentage is silently dropped.
        /// </summary>
        public void ScanPercentDone(int a)
        {
            _DTWAINInterfaceEvents_ScanPercentDoneEventHandler scanPercentDoneDelegate = m_ScanPercentDoneDelegate;
            if (scanPercentDoneDelegate != null)
            {
                scanPercentDoneDelegate(a);
            }
        }

        /// <summary>
        /// Same copy-then-check pattern. A callback that arrives after Advise but before the add
        /// accessor assigns the delegate finds null here and is ignored.
        /// </summary>
        public void ScanStarted()
        {
            _DTWAINInterfaceEvents_ScanStartedEventHandler scanStartedDelegate = m_ScanStartedDelegate;
            if (scanStartedDelegate != null)
            {
                scanStartedDelegate();
            }
        }

        /// <summary>
        /// Forwards to the ScanDone handler only when this sink was created for it; otherwise it
        /// returns without effect.
        /// </summary>
        public void ScanDone()
        {
            _DTWAINInterfaceEvents_ScanDoneEventHandler scanDoneDelegate = m_ScanDoneDelegate;
            if (scanDoneDelegate != null)
            {
                scanDoneDelegate();
            }
        }

        /// <summary>
        /// No arguments are passed through. If no handler is attached, nothing happens.
        /// </summary>
        public void ScanCanceled()
        {
            _DTWAINInterfaceEvents_ScanCanceledEventHandler scanCanceledDelegate = m_ScanCanceledDelegate;
            if (scanCanceledDelegate != null)
            {
                scanCanceledDelegate();
            }
        }

        /// <summary>
        /// Forwards the failure notification without any details, because the callback itself
        /// carries none.
        /// </summary>
        public void ScanFailed()
        {
            _DTWAINInterfaceEvents_ScanFailedEventHandler scanFailedDelegate = m_ScanFailedDelegate;
            if (scanFailedDelegate != null)
            {
                scanFailedDelegate();
            }
        }

        /// <summary>
        /// Invoked on every advised sink, but it reaches a handler only on the sink created by the
        /// InitializationDone add accessor.
        /// </summary>
        public void InitializationDone()
        {
            _DTWAINInterfaceEvents_InitializationDoneEventHandler initializationDoneDelegate = m_InitializationDoneDelegate;
            if (initializationDoneDelegate != null)
            {
                initializationDoneDelegate();
            }
        }

        /// <summary>
        /// b is passed by reference, so a value the handler writes to it flows back to the COM
        /// caller. With no handler attached, b is returned unchanged.
        /// </summary>
        public void ScannedPicture(int a, ref int b)
        {
            _DTWAINInterfaceEvents_ScannedPictureEventHandler scannedPictureDelegate = m_ScannedPictureDelegate;
            if (scannedPictureDelegate != null)
            {
                scannedPictureDelegate(a, ref b);
            }
        }

        /// <summary>
        /// Uses the same null-guarded forwarding as the other callbacks; no data accompanies it.
        /// </summary>
        public void TransferReady()
        {
            _DTWAINInterfaceEvents_TransferReadyEventHandler transferReadyDelegate = m_TransferReadyDelegate;
            if (transferReadyDelegate != null)
            {
                transferReadyDelegate();
            }
        }

        /// <summary>
        /// Passes the enumLaunchType value through unchanged to the handler.
        /// </summary>
        public void ScannerButtonPressed(enumLaunchType a)
        {
            _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler scannerButtonPressedDelegate = m_ScannerButtonPressedDelegate;
            if (scannerButtonPressedDelegate != null)
            {
                scannerButtonPressedDelegate(a);
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly, such as the provider's add accessors, can
        /// create sinks. The explicit zero and null assignments match the fields' default values;
        /// the cookie is overwritten right after Advise succeeds.
        /// </summary>
        internal _DTWAINInterfaceEvents_SinkHelper()
        {
            int num = 0;
            m_dwCookie = num;
            _DTWAINInterfaceEvents_ScanPercentDoneEventHandler scanPercentDoneDelegate = null;
            m_ScanPercentDoneDelegate = scanPercentDoneDelegate;
            _DTWAINInterfaceEvents_ScanStartedEventHandler scanStartedDelegate = null;
            m_ScanStartedDelegate = scanStartedDelegate;
            _DTWAINInterfaceEvents_ScanDoneEventHandler scanDoneDelegate = null;
            m_ScanDoneDelegate = scanDoneDelegate;
            _DTWAINInterfaceEvents_ScanCanceledEventHandler scanCanceledDelegate = null;
            m_ScanCanceledDelegate = scanCanceledDelegate;
            _DTWAINInterfaceEvents_ScanFailedEventHandler scanFailedDelegate = null;
            m_ScanFailedDelegate = scanFailedDelegate;
            _DTWAINInterfaceEvents_InitializationDoneEventHandler initializationDoneDelegate = null;
            m_InitializationDoneDelegate = initializationDoneDelegate;
            _DTWAINInterfaceEvents_ScannedPictureEventHandler scannedPictureDelegate = null;
            m_ScannedPictureDelegate = scannedPictureDelegate;
            _DTWAINInterfaceEvents_TransferReadyEventHandler transferReadyDelegate = null;
            m_TransferReadyDelegate = transferReadyDelegate;
            _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler scannerButtonPressedDelegate = null;
            m_ScannerButtonPressedDelegate = scannerButtonPressedDelegate;
        }
    }

    internal sealed partial class _DTWAINInterfaceEvents_EventProvider : _DTWAINInterfaceEvents_Event, IDisposable
    {
        /// <summary>
        /// Source object supplied to the constructor. It is used only by Init to find the
        /// connection point and is never released here.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds every sink advised through this provider, one per added handler, in the order they
        /// were added. It is null both before the first add and after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Lazily found connection point; null means Init must run before the next Advise. The
        /// remove accessors reset it to null after releasing it.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Called only from the add accessors while the lock is held and only when
        /// m_ConnectionPoint is null. It also replaces the sink list with a new empty one, so any
        /// previous list contents are dropped.
        /// </summary>
        private void Init()
        {
            IConnectionPoint destinationValue = null;
            // Identifier of the outgoing event interface the container is asked for.
            Guid guid = new Guid(new byte[] { 226, 202, 211, 93, 106, 251, 207, 17, 156, 150, 68, 69, 83, 84, 0, 0 });
            // The ComTypes declaration of FindConnectionPoint does not preserve the HRESULT, so if
            // the container does not support this interface the call throws. In that case
            // m_ConnectionPoint stays null, no list is created, and the add accessor fails.
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out destinationValue);
            m_ConnectionPoint = (destinationValue as IConnectionPoint);
            // The list is created after the lookup succeeds, so a failed lookup leaves both fields
            // unchanged.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Every add creates a new sink and a new Advise call, even for a delegate that is already
        /// attached. A handler added twice is therefore called twice and must be removed twice.
        /// </summary>
        public event _DTWAINInterfaceEvents_ScanPercentDoneEventHandler ScanPercentDone
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                // lockTaken tells the finally block whether Monitor.Enter actually acquired the
                // lock, so Exit is never called on a lock that was not taken.
                bool lockTaken = false;
                try
                {
                    // The lock is on the provider instance itself and is shared by all nine
                    // events' add and remove accessors, so they never run concurrently on one
                    // provider.
                    Monitor.Enter(this, ref lockTaken);
                    // The first add, or the first add after the last remove released the
                    // connection point, performs the lookup.
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    // If Advise throws, the sink is neither given its delegate nor added to the
                    // list, so no cookie is left unaccounted for; the finally block still releases
                    // the lock.
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    // The cookie is stored before the delegate is assigned. Between Advise and the
                    // delegate assignment, a callback on this sink sees null and is ignored.
                    sinkHelper.m_dwCookie = num;
                    sinkHelper.m_ScanPercentDoneDelegate = value;
                    // Without this entry the sink could never be unadvised, because the cookie
                    // lives only on the sink.
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            // Finds the first sink whose ScanPercentDone delegate equals value. Delegate equality
            // compares target and method, so an equal but separately created delegate also
            // matches. Removing a handler that was never added does nothing.
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    // The list is null before any add and after the last sink was removed; in both
                    // cases there is nothing to remove.
                    if (m_aEventSinkHelpers != null)
                    {
                        // count is taken before any removal. It decides below whether this removal
                        // empties the list.
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        // Guards the do-while so an empty list skips the loop entirely.
                        if (num < count)
                        {
                            do
                            {
                                // Every sink in the shared list is examined, including sinks
                                // created for other events; their ScanPercentDone field is null,
                                // so the null check skips them.
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                if (sinkHelper.m_ScanPercentDoneDelegate != null &&
                                    sinkHelper.m_ScanPercentDoneDelegate.Equals(value))
                                {
                                    // The entry is removed before Unadvise. If Unadvise throws,
                                    // the sink is already gone from the list and the lock is still
                                    // released by the finally block.
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // Example: with two sinks, count is 2, so the connection point
                                    // stays and the loop ends after the one match. With one sink,
                                    // count is 1, so the code falls through to release the
                                    // connection point.
                                    if (count > 1)
                                    {
                                        break;
                                    }
                                    // Releases this runtime wrapper's reference to the connection
                                    // point; the container reference in m_ConnectionPointContainer
                                    // is kept for a later Init.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // Nulling both fields returns the provider to its initial
                                    // state, so the next add calls Init and starts a fresh list.
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                // The index advances only when there is no match, because every
                                // match ends the loop with break.
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Follows the same per-handler sink pattern as ScanPercentDone, storing the handler in
        /// m_ScanStartedDelegate.
        /// </summary>
        public event _DTWAINInterfaceEvents_ScanStartedEventHandler ScanStarted
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    sinkHelper.m_dwCookie = num;
                    // Only this field is set on the new sink, so it responds solely to ScanStarted
                    // callbacks.
                    sinkHelper.m_ScanStartedDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        if (num < count)
                        {
                            do
                            {
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                // Matches on m_ScanStartedDelegate; sinks created for other events
                                // are skipped because this field is null on them.
                                if (sinkHelper.m_ScanStartedDelegate != null &&
                                    sinkHelper.m_ScanStartedDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count > 1)
                                    {
                                        // The break happens after the list has shrunk, so count is
                                        // not updated; it is not read again after this point.
                                        break;
                                    }
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Handlers attach through their own sink and cookie, using the shared list and lock.
        /// </summary>
        public event _DTWAINInterfaceEvents_ScanDoneEventHandler ScanDone
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    sinkHelper.m_dwCookie = num;
                    // The ScanDone sink is identified later only by this field, so the remove
                    // accessor must be given an equal delegate.
                    sinkHelper.m_ScanDoneDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        if (num < count)
                        {
                            do
                            {
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                if (sinkHelper.m_ScanDoneDelegate != null &&
                                    sinkHelper.m_ScanDoneDelegate.Equals(value))
                                {
                                    // Removes one entry at most; a second subscription of the same
                                    // handler stays attached.
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count > 1)
                                    {
                                        break;
                                    }
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Uses the same lazy lookup, one sink per handler, and release-on-last-removal logic as
        /// the other events.
        /// </summary>
        public event _DTWAINInterfaceEvents_ScanCanceledEventHandler ScanCanceled
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    sinkHelper.m_dwCookie = num;
                    // Stores the handler on a sink that already has its cookie from the Advise
                    // call above.
                    sinkHelper.m_ScanCanceledDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        if (num < count)
                        {
                            do
                            {
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                if (sinkHelper.m_ScanCanceledDelegate != null &&
                                    sinkHelper.m_ScanCanceledDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count > 1)
                                    {
                                        break;
                                    }
                                    // Reached only when this sink was the sole entry, even if it
                                    // belonged to a different event type's handlers than earlier
                                    // removals.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// On a first add, or on an add after a full release, Init runs before the Advise call.
        /// </summary>
        public event _DTWAINInterfaceEvents_ScanFailedEventHandler ScanFailed
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    sinkHelper.m_dwCookie = num;
                    // The sink receives every event the source raises, but it forwards only
                    // ScanFailed.
                    sinkHelper.m_ScanFailedDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        if (num < count)
                        {
                            do
                            {
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                if (sinkHelper.m_ScanFailedDelegate != null &&
                                    sinkHelper.m_ScanFailedDelegate.Equals(value))
                                {
                                    // Removal order follows list position, so among equal handlers
                                    // the one added earliest is unadvised first.
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count > 1)
                                    {
                                        break;
                                    }
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Like the other events, this add looks up the connection point on demand and advises a
        /// new sink for each handler.
        /// </summary>
        public event _DTWAINInterfaceEvents_InitializationDoneEventHandler InitializationDone
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    sinkHelper.m_dwCookie = num;
                    // Stores the handler whose sink forwards InitializationDone callbacks.
                    sinkHelper.m_InitializationDoneDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        if (num < count)
                        {
                            do
                            {
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                if (sinkHelper.m_InitializationDoneDelegate != null &&
                                    sinkHelper.m_InitializationDoneDelegate.Equals(value))
                                {
                                    // The indices of later entries shift down by one, which is
                                    // harmless because the loop breaks right after.
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count > 1)
                                    {
                                        break;
                                    }
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// The handler can write to the by-reference argument; the sink passes the change back to
        /// the COM caller.
        /// </summary>
        public event _DTWAINInterfaceEvents_ScannedPictureEventHandler ScannedPicture
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    sinkHelper.m_dwCookie = num;
                    // Only ScannedPicture callbacks reach this handler through the sink.
                    sinkHelper.m_ScannedPictureDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        if (num < count)
                        {
                            do
                            {
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                if (sinkHelper.m_ScannedPictureDelegate != null &&
                                    sinkHelper.m_ScannedPictureDelegate.Equals(value))
                                {
                                    // After this removal, a handler still attached for another
                                    // event keeps the connection point alive when count was
                                    // greater than one.
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count > 1)
                                    {
                                        break;
                                    }
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Uses the same sink, cookie and lock handling as the other eight events.
        /// </summary>
        public event _DTWAINInterfaceEvents_TransferReadyEventHandler TransferReady
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    sinkHelper.m_dwCookie = num;
                    // The new sink forwards only TransferReady; its other callbacks find null
                    // delegates.
                    sinkHelper.m_TransferReadyDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        if (num < count)
                        {
                            do
                            {
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                if (sinkHelper.m_TransferReadyDelegate != null &&
                                    sinkHelper.m_TransferReadyDelegate.Equals(value))
                                {
                                    // The sink is taken out of the shared list here, and its
                                    // cookie is unadvised on the next line.
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count > 1)
                                    {
                                        break;
                                    }
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Each handler receives the enumLaunchType value forwarded by its own sink.
        /// </summary>
        public event _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler ScannerButtonPressed
        {
            add
            {
                _DTWAINInterfaceEvents_SinkHelper sinkHelper;
                int num;
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    sinkHelper = new _DTWAINInterfaceEvents_SinkHelper();
                    num = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out num);
                    sinkHelper.m_dwCookie = num;
                    // A handler is needed on this field for the button callback to reach managed
                    // code.
                    sinkHelper.m_ScannerButtonPressedDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    Monitor.Enter(this, ref lockTaken);
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        var num = 0;
                        if (num < count)
                        {
                            do
                            {
                                _DTWAINInterfaceEvents_SinkHelper sinkHelper =
                                    (_DTWAINInterfaceEvents_SinkHelper) m_aEventSinkHelpers[num];
                                if (sinkHelper.m_ScannerButtonPressedDelegate != null &&
                                    sinkHelper.m_ScannerButtonPressedDelegate.Equals(value))
                                {
                                    // Matching and removal here work the same way as in the other
                                    // event remove accessors.
                                    m_aEventSinkHelpers.RemoveAt(num);
                                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    if (count > 1)
                                    {
                                        break;
                                    }
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                                num++;
                            } while (num < count);
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Nothing is looked up here; the connection point is found only when the first handler is
        /// added.
        /// </summary>
        public _DTWAINInterfaceEvents_EventProvider(object container)
        {
            // A cast to a COM interface queries the object, so a container that does not implement
            // IConnectionPointContainer fails here with InvalidCastException rather than later.
            m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }


        /// <summary>
        /// Called on deterministic cleanup of the provider.
        /// </summary>
        public void Dispose()
        {
            Unadvise();
            // Stops the runtime from running a finalizer for this instance after explicit
            // disposal.
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Dispatch interface with six members identified by DispIds 1 to 6. Calls go through IDispatch
    /// using these IDs, so the DispId values, not the method order, tie each method to the COM
    /// implementation.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("0A1174BB-8BD9-4AEE-84D0-B05E041E887D")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ISTIInterface
    {
        /// <summary>
        /// Both names cross as BSTRs; PreserveSig keeps the signature exactly as declared.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void RegisterSTILaunch([MarshalAs(UnmanagedType.BStr)] string appName,
            [MarshalAs(UnmanagedType.BStr)] string appPath);

        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void UnregisterSTILaunch([MarshalAs(UnmanagedType.BStr)] string appName);

        /// <summary>
        /// deviceName is passed as a by-reference BSTR, so the COM side can replace the string the
        /// caller sees after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        enumLaunchType GetSTILaunchInformation([MarshalAs(UnmanagedType.BStr)] ref string deviceName);

        /// <summary>
        /// Returns a bool together with the launch type and an integer index chosen by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        bool SendLaunchInformationToReceiver(enumLaunchType launchType, int appIndex);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void ConfigureLaunchTypeForButton(enumLaunchType launchType);

        /// <summary>
        /// UnmanagedType.Struct on an object return marshals it as a VARIANT, so the caller
        /// receives whatever managed type that VARIANT converts to.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        object GetRunningApplications();
    }

    /// <summary>
    /// ComImport class whose Guid is the COM class identifier, so creating it with new creates the
    /// COM object, and FCanCreate marks it as creatable. It has no managed bodies of its own; every
    /// extern method forwards to the COM object behind it.
    /// </summary>
    [Guid("88865A5A-F269-48EC-B97E-9EA2B0D5E7AB")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class STIInterfaceClass : ISTIInterface, STIInterface
    {
        /// <summary>
        /// Carries the same DispId as the interface member, so the call reaches the same COM method
        /// through either this class or ISTIInterface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void RegisterSTILaunch([MarshalAs(UnmanagedType.BStr)] string appName,
            [MarshalAs(UnmanagedType.BStr)] string appPath);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void UnregisterSTILaunch([MarshalAs(UnmanagedType.BStr)] string appName);

        /// <summary>
        /// The by-reference string behaves as on the interface: the COM side may change deviceName.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern enumLaunchType GetSTILaunchInformation([MarshalAs(UnmanagedType.BStr)] ref string deviceName);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool SendLaunchInformationToReceiver(enumLaunchType launchType, int appIndex);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ConfigureLaunchTypeForButton(enumLaunchType launchType);

        /// <summary>
        /// Returns the VARIANT result converted to a managed object, in the same way as the
        /// interface declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRunningApplications();
    }
}
