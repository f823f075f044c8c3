/*
 * Lets .NET code subscribe to a COM object's outgoing events through ordinary add and remove
 * accessors, one pair per event kind. Each add wraps the handler in a new sink helper, registers
 * that sink with the source's connection point through Advise, stores the returned cookie and the
 * handler on the sink, and appends the sink to a list. Each remove scans that list for the first
 * sink holding an equal handler in that event's field, unregisters it by cookie, and releases the
 * connection point when it was the last sink. The connection point is found lazily from the
 * container given to the constructor, and is looked up again after a full teardown. Every accessor
 * locks the provider instance, so all of them share the list and the connection point one call at
 * a time.
 */
namespace MCI
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class DmciEvents_EventProvider : MCI.DmciEvents_Event, IDisposable
    {
        /// <summary>
        /// The event source, cast once in the constructor. Init asks it for the connection point,
        /// and it is kept for the provider's whole lifetime. This lets the next add look the
        /// connection point up again after remove has released and nulled it.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per successful add, in subscription order, mixing every event
        /// kind. It is null before the first add and again after the last sink is removed. Every
        /// remove tests it for null before reading it. Init replaces it with a new empty list each
        /// time it runs.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// The connection point shared by every event kind in this class. Null means it has not
        /// been looked up yet or was released when the last sink went away. Each add tests it to
        /// decide whether to call Init. Each remove uses it to Unadvise and releases it only when
        /// the list empties.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point and starts an empty sink list. It is called only from add
        /// accessors, under the provider lock, when m_ConnectionPoint is null. It relies on the
        /// constructor having set m_ConnectionPointContainer, and a null container makes the lookup
        /// throw NullReferenceException. A failing FindConnectionPoint surfaces as an exception
        /// through interop, so neither field is assigned and the calling add throws with the lock
        /// released.
        /// </summary>
        void Init()
        {
            IConnectionPoint pCP = null;
            // The interface id handed to FindConnectionPoint, from which the container picks the
            // connection point to return. It is built from a fixed 16-byte array with the
            // Guid(byte[]) constructor, which accepts exactly 16 bytes in Guid's own byte-array
            // layout.
            Guid riid = new Guid(new byte[]
            {
                39,
                175,
                168,
                193,
                87,
                18,
                27,
                16,
                143,
                176,
                0,
                32,
                175,
                3,
                156,
                163
            });
            // riid is passed by ref because the ComTypes signature declares it that way. It is a
            // fresh local, so nothing else observes it.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pCP);
            // Assigned only after the lookup returns. If the lookup throws, m_ConnectionPoint
            // stays null and the next add runs Init again.
            this.m_ConnectionPoint = (IConnectionPoint)pCP;
            // Each run of Init starts with an empty list. The list is created after the lookup, so
            // a failed lookup never leaves a list without a connection point.
            this.m_aEventSinkHelpers = new ArrayList();
        }


        /// <summary>
        /// Subscribes handler to Done. Under the provider lock it makes sure the connection point
        /// exists, registers a brand-new sink with the COM source, then records the cookie and the
        /// handler on that sink before listing it. Adding the same handler twice creates two sinks
        /// with two cookies, so the handler then runs once per subscription.
        /// </summary>
        public void add_Done(MCI.DmciEvents_DoneEventHandler handler)
        {
            try
            {
                // Each accessor locks the provider instance itself, so adds and removes for any
                // event kind, and the Init they may trigger, run one at a time.
                System.Threading.Monitor.Enter(this);
                // Only a placeholder for the out argument. The registration cookie is whatever
                // Advise writes back.
                int cookie = 0;
                // True on the first subscription, or on the first one after the last sink was
                // removed. In both cases the connection point is looked up afresh, and later adds
                // reuse it.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                // A new sink for every subscription, never shared, so each one has its own cookie
                // and exactly one handler field assigned by this method.
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                // Registers the sink with the COM source, which can call into it from then on. If
                // Advise throws, the sink is never listed, finally releases the lock, and the
                // exception reaches the caller.
                this.m_ConnectionPoint.Advise(sink, out cookie);
                // The cookie stays with the sink so that remove can hand the same value back to
                // Unadvise.
                sink.m_dwCookie = cookie;
                // Only the Done field is set here, and remove_Done matches sinks by that field
                // alone.
                sink.m_DoneDelegate = handler;
                // Listing the sink is what makes it findable by remove. List order is subscription
                // order, which decides which duplicate a later remove finds first.
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                // Runs even when Init or Advise threw, so a failed add never leaves the provider
                // locked.
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes handler from Done. It scans the sinks in order and stops at the first whose
        /// Done field equals handler. It removes and unregisters that sink and, if it was the only
        /// sink of any kind, releases the connection point. A handler that was never added, or a
        /// provider with no sinks, leaves everything untouched.
        /// </summary>
        public void remove_Done(MCI.DmciEvents_DoneEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                // The list is null before any add and after the last sink was removed. Either way
                // there is nothing to unsubscribe, and the method just unlocks.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Count is read once, before the loop. That is enough because the loop exits
                    // right after its only RemoveAt, so the list never shrinks under the index.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    // A do-while reads an element before testing, so an empty list must skip the
                    // scan here.
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // The null test skips sinks whose Done field was never set. Delegate
                            // equality compares target and method rather than reference, so a
                            // separately built delegate for the same method on the same object
                            // still matches.
                            if (sink.m_DoneDelegate != null && sink.m_DoneDelegate.Equals(handler))
                            {
                                // The sink leaves the list before the source is told to stop
                                // calling it. If Unadvise then throws, the sink is already
                                // unlisted and the exception propagates after finally unlocks.
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                // Hands back the cookie Advise returned for this sink, so the
                                // source stops calling it.
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // count is the size before RemoveAt. Example: with sinks [Done,
                                // PlayClick], count is 2, so removing Done just breaks and keeps
                                // the connection point for PlayClick. Removing PlayClick later
                                // sees count 1 and goes on to release it.
                                if (1 < count)
                                {
                                    break;
                                }
                                // The last sink is gone, so this drops the runtime callable
                                // wrapper's reference to the connection point.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Nulling both fields returns the provider to its never-subscribed
                                // state, so the next add of any kind calls Init and gets a fresh
                                // connection point and list.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            // No match at this index, so the scan moves on. If nothing matches,
                            // the loop ends with i equal to count and no field changes.
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                // Releases the lock on every path, including an exception from Unadvise or
                // ReleaseComObject.
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to BackClick by the same steps as the other add accessors: lock, look
        /// up the connection point if there is none, Advise a new sink, then store the cookie and
        /// handler and list the sink.
        /// </summary>
        public void add_BackClick(MCI.DmciEvents_BackClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // A null connection point is the only trigger for Init; the list is not checked
                // separately here.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // The handler goes into the BackClick field only, so this sink is matched only by
                // remove_BackClick.
                sink.m_BackClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one BackClick subscription for handler, the earliest still listed. If the same
        /// handler was added three times, it takes three removes to unsubscribe it fully, each one
        /// unadvising a single cookie.
        /// </summary>
        public void remove_BackClick(MCI.DmciEvents_BackClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Matching uses delegate equality, not identity, so a handler built
                            // again from the same method and target still finds its sink.
                            if (sink.m_BackClickDelegate != null && sink.m_BackClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: with three sinks listed, count is 3. After RemoveAt two
                                // remain, and this break skips the release step.
                                if (1 < count)
                                {
                                    break;
                                }
                                // Reached only when count was 1, meaning this BackClick sink was
                                // the only sink of any kind in the list.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PrevClick. After it returns without throwing, the COM source holds
        /// the new sink and the sink's PrevClick field is handler.
        /// </summary>
        public void add_PrevClick(MCI.DmciEvents_PrevClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                // Advise runs while the lock is held, so a concurrent add waits rather than racing
                // to run Init against a half-set connection point.
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                sink.m_PrevClickDelegate = handler;
                // Appending after Advise means only registered sinks ever appear in the list.
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest PrevClick subscription whose handler equals the argument. The lock
        /// covers the whole scan, so no add or remove on this provider can change the list
        /// mid-search.
        /// </summary>
        public void remove_PrevClick(MCI.DmciEvents_PrevClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    // Zero sinks means nothing is listed, and the method falls through to unlock.
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Sinks created for other events are passed over by this test and keep
                            // their registrations.
                            if (sink.m_PrevClickDelegate != null && sink.m_PrevClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                if (1 < count)
                                {
                                    break;
                                }
                                // Releasing happens only after Unadvise, so the connection point
                                // is still valid for that call.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to NextClick with a sink of its own. Each call costs one Advise round
        /// trip to the COM source, even when other sinks are already registered.
        /// </summary>
        public void add_NextClick(MCI.DmciEvents_NextClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                if (this.m_ConnectionPoint == null)
                {
                    // Init also resets the list, so it runs before any sink is created or added in
                    // this call.
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // The cookie is set before the handler, and both are set before the sink is
                // listed.
                sink.m_NextClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one NextClick subscription matching handler and unregisters it from the COM
        /// source by its cookie. When the list holds nothing else, it also releases and forgets the
        /// connection point.
        /// </summary>
        public void remove_NextClick(MCI.DmciEvents_NextClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the NextClick field is compared. A handler subscribed to a
                            // different event in this class is never removed by this method.
                            if (sink.m_NextClickDelegate != null && sink.m_NextClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // A count above 1 means other sinks, of this or any event kind,
                                // still need the connection point.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Nulling the connection point field is what makes the next add
                                // call Init again.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PlayClick. It never checks for an existing subscription of the
        /// same handler, so repeated adds stack up separate registrations.
        /// </summary>
        public void add_PlayClick(MCI.DmciEvents_PlayClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The connection point and list are created together by Init, so past this point
                // both are usable.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Only the PlayClick field is set, which remove_PlayClick later searches.
                sink.m_PlayClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest PlayClick subscription equal to handler. Unknown handlers are
        /// ignored silently, with no exception.
        /// </summary>
        public void remove_PlayClick(MCI.DmciEvents_PlayClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            // Each element is cast back to the sink helper type, since the
                            // ArrayList stores plain objects.
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (sink.m_PlayClickDelegate != null && sink.m_PlayClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: sinks [PlayClick, StopClick] give count 2, so removing
                                // PlayClick breaks here and StopClick keeps receiving events.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Clearing both fields together keeps them in step: after this,
                                // both are null, as before the first add.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PauseClick through a dedicated sink whose cookie is stored on it
        /// for later removal.
        /// </summary>
        public void add_PauseClick(MCI.DmciEvents_PauseClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The lookup is deferred to the first add, so constructing a provider makes no COM
                // call besides the cast.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // This sink's PauseClick field now holds handler, and its other handler fields are
                // not touched by this method.
                sink.m_PauseClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one PauseClick subscription for handler. With several equal subscriptions it
        /// takes the one added first, since the scan runs from index 0.
        /// </summary>
        public void remove_PauseClick(MCI.DmciEvents_PauseClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Null is never equal to a handler here because the null test comes
                            // first, so a null argument matches nothing.
                            if (sink.m_PauseClickDelegate != null && sink.m_PauseClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // The comparison uses the count taken before RemoveAt, not the
                                // current Count, which is one smaller here.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Both fields become null together.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StepClick. Concurrent adds from several threads each get their own
        /// sink and cookie, and the lock orders their list positions.
        /// </summary>
        public void add_StepClick(MCI.DmciEvents_StepClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The connection point is absent before the first subscription and after the last
                // removal, and then Init runs here.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Subscription data lives on the sink, not on the provider, so removing one sink
                // cannot affect another's handler.
                sink.m_StepClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first StepClick subscription matching handler, unadvises it, and releases
        /// the connection point if no sinks remain.
        /// </summary>
        public void remove_StepClick(MCI.DmciEvents_StepClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Sinks are compared in list order, and the first StepClick match
                            // wins.
                            if (sink.m_StepClickDelegate != null && sink.m_StepClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: a single StepClick sink gives count 1, so the release
                                // below runs and the provider is empty again.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Releasing here matches the single lookup Init made for this
                                // connection point.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StopClick with its own sink registered through Advise under the
        /// provider lock.
        /// </summary>
        public void add_StopClick(MCI.DmciEvents_StopClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // No other code in these accessors creates the connection point, so this test
                // guards the only path to Init.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // The StopClick field is assigned only after Advise succeeds.
                sink.m_StopClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest StopClick subscription equal to handler. With no sinks at all, it
        /// returns at once.
        /// </summary>
        public void remove_StopClick(MCI.DmciEvents_StopClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Because matching stops at the first hit, a duplicate subscription
                            // stays registered until a second remove.
                            if (sink.m_StopClickDelegate != null && sink.m_StopClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 4 means three sinks remain after removal, so the
                                // connection point stays.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // After this the provider holds no COM references from these
                                // accessors until the next add.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to RecordClick. The lock is entered inside try, and finally exits it
        /// on return or exception.
        /// </summary>
        public void add_RecordClick(MCI.DmciEvents_RecordClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Only the first add after construction or full teardown pays for the
                // FindConnectionPoint lookup.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // The RecordClick field stores the handler that this subscription's sink carries.
                sink.m_RecordClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one RecordClick subscription for handler, the earliest listed.
        /// </summary>
        public void remove_RecordClick(
            MCI.DmciEvents_RecordClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // A handler equal to one added for RecordClick matches, even if it is
                            // a new delegate object.
                            if (sink.m_RecordClickDelegate != null && sink.m_RecordClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // A count above 1 means sinks remain and the connection point is
                                // still needed.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // With no sinks left, the connection point is released and both
                                // fields are cleared.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to EjectClick. On success the list grows by one, and the new sink
        /// sits at the end.
        /// </summary>
        public void add_EjectClick(MCI.DmciEvents_EjectClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // A provider fully emptied by removes takes this branch again and builds a new
                // connection point and list.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Stored after the cookie, so the sink is complete before remove can see it.
                sink.m_EjectClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest EjectClick subscription equal to handler and tells the source to
        /// stop calling that sink.
        /// </summary>
        public void remove_EjectClick(MCI.DmciEvents_EjectClickEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // The sink is matched only through its EjectClick field.
                            if (sink.m_EjectClickDelegate != null && sink.m_EjectClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: sinks [EjectClick, Done] give count 2, so removing
                                // EjectClick leaves Done registered and the connection point
                                // alive.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Released only when the removed EjectClick sink was the last sink
                                // of any kind.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PrevGotFocus with its own sink.
        /// </summary>
        public void add_PrevGotFocus(MCI.DmciEvents_PrevGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Without the lookup, the Advise below would dereference a null connection point.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets only PrevGotFocus on this sink, which remove_PrevGotFocus later compares.
                sink.m_PrevGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first PrevGotFocus subscription whose handler equals the argument, and
        /// cleans up entirely if it was the last sink.
        /// </summary>
        public void remove_PrevGotFocus(MCI.DmciEvents_PrevGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // The comparison calls Equals on the stored delegate with handler as
                            // argument, so a null argument matches nothing.
                            if (sink.m_PrevGotFocusDelegate != null && sink.m_PrevGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // count is the pre-removal size, so 1 here means the list is now
                                // empty.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The provider is back at its initial state.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PrevLostFocus. Focus-lost handlers use the same sink type and list
        /// as every other event kind here.
        /// </summary>
        public void add_PrevLostFocus(MCI.DmciEvents_PrevLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The decision to call Init depends only on the connection point field.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // The PrevLostFocus field of the new sink holds handler.
                sink.m_PrevLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one PrevLostFocus subscription for handler, scanning from the oldest sink.
        /// </summary>
        public void remove_PrevLostFocus(
            MCI.DmciEvents_PrevLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // A handler added for PrevGotFocus is not found here, even if it is
                            // the same delegate, because only the PrevLostFocus field is compared.
                            if (sink.m_PrevLostFocusDelegate != null && sink.m_PrevLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Other sinks remain, so the method breaks without releasing.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Zero sinks remain, so both fields are cleared.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to NextGotFocus through a new sink and a new cookie.
        /// </summary>
        public void add_NextGotFocus(MCI.DmciEvents_NextGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // On this path Init also replaces the list with a new empty one.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Only this field is written on the sink.
                sink.m_NextGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest NextGotFocus subscription that equals handler.
        /// </summary>
        public void remove_NextGotFocus(MCI.DmciEvents_NextGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // An equal handler is matched by target and method, not by reference.
                            if (sink.m_NextGotFocusDelegate != null && sink.m_NextGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 2 before removal, so one sink stays and the
                                // connection point remains.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Releases the connection point once no sinks are listed.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to NextLostFocus, adding one sink at the end of the shared list.
        /// </summary>
        public void add_NextLostFocus(MCI.DmciEvents_NextLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Init runs under the same lock, so two threads cannot both find the field null
                // and look it up twice.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's NextLostFocus handler.
                sink.m_NextLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one NextLostFocus subscription for handler. Calling it again removes the next
        /// equal one, if any.
        /// </summary>
        public void remove_NextLostFocus(MCI.DmciEvents_NextLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // The scan stops at the first sink whose NextLostFocus handler equals
                            // the argument.
                            if (sink.m_NextLostFocusDelegate != null && sink.m_NextLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // The break keeps the connection point while other sinks exist.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // When count was 1, the last sink is gone and the connection point
                                // is released.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PlayGotFocus with a sink of its own.
        /// </summary>
        public void add_PlayGotFocus(MCI.DmciEvents_PlayGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The first subscription of any kind pays for the lookup.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // The sink carries handler in its PlayGotFocus field.
                sink.m_PlayGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first PlayGotFocus subscription equal to handler, with the usual release
        /// when nothing is left.
        /// </summary>
        public void remove_PlayGotFocus(MCI.DmciEvents_PlayGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only PlayGotFocus handlers are compared.
                            if (sink.m_PlayGotFocusDelegate != null && sink.m_PlayGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 1 means this was the only sink, so the release
                                // below runs.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The field is cleared so that the next add performs a fresh
                                // lookup.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PlayLostFocus. It takes the provider lock, so it waits for any
        /// other accessor in progress.
        /// </summary>
        public void add_PlayLostFocus(MCI.DmciEvents_PlayLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The field is null before the first add or after the last remove.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Stores handler on the new sink's PlayLostFocus field.
                sink.m_PlayLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest matching PlayLostFocus subscription and unadvises it by its cookie.
        /// </summary>
        public void remove_PlayLostFocus(MCI.DmciEvents_PlayLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // A sink for another event is skipped by this test.
                            if (sink.m_PlayLostFocusDelegate != null && sink.m_PlayLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // More than one sink existed before removal, so the connection
                                // point is kept.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The provider returns to the unsubscribed state.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PauseGotFocus, registering a new sink with the source.
        /// </summary>
        public void add_PauseGotFocus(MCI.DmciEvents_PauseGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Lazy lookup of the connection point on first use.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Only PauseGotFocus is set on this sink.
                sink.m_PauseGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one PauseGotFocus subscription for handler, the oldest listed.
        /// </summary>
        public void remove_PauseGotFocus(
            MCI.DmciEvents_PauseGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Matches by delegate equality on the PauseGotFocus field alone.
                            if (sink.m_PauseGotFocusDelegate != null && sink.m_PauseGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: sinks [PauseGotFocus, PauseLostFocus] give count 2, so
                                // removing the first keeps the connection point for the second.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // With nothing left, the connection point is released and both
                                // fields are cleared.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PauseLostFocus with its own sink and cookie.
        /// </summary>
        public void add_PauseLostFocus(MCI.DmciEvents_PauseLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Init both finds the connection point and creates the empty list that the Add
                // below uses.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's PauseLostFocus handler.
                sink.m_PauseLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest PauseLostFocus subscription equal to handler.
        /// </summary>
        public void remove_PauseLostFocus(
            MCI.DmciEvents_PauseLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Any sink whose PauseLostFocus field is null fails this test.
                            if (sink.m_PauseLostFocusDelegate != null && sink.m_PauseLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Sinks remain, so no release takes place.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The last sink was removed, so the connection point is released.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to BackGotFocus through a fresh sink.
        /// </summary>
        public void add_BackGotFocus(MCI.DmciEvents_BackGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The lookup is repeated only when the connection point has been cleared.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // This sink carries the BackGotFocus handler.
                sink.m_BackGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the oldest BackGotFocus subscription for handler. If none matches, the list
        /// stays as it was.
        /// </summary>
        public void remove_BackGotFocus(MCI.DmciEvents_BackGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // The scan compares only the BackGotFocus field.
                            if (sink.m_BackGotFocusDelegate != null && sink.m_BackGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 3, so two sinks remain after this removal.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Runs only for the final sink.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to BackLostFocus with one new sink.
        /// </summary>
        public void add_BackLostFocus(MCI.DmciEvents_BackLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // If the connection point is absent, Init runs before the sink is created.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets BackLostFocus on this sink.
                sink.m_BackLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first BackLostFocus subscription equal to handler.
        /// </summary>
        public void remove_BackLostFocus(
            MCI.DmciEvents_BackLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // A BackGotFocus sink never matches here.
                            if (sink.m_BackLostFocusDelegate != null && sink.m_BackLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Other sinks still use the connection point, so it is kept.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // No sinks are left, so the provider lets go of the connection
                                // point.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StepGotFocus by advising a new sink.
        /// </summary>
        public void add_StepGotFocus(MCI.DmciEvents_StepGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The first add triggers the lookup.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // This sink's StepGotFocus field receives handler.
                sink.m_StepGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one StepGotFocus subscription for handler.
        /// </summary>
        public void remove_StepGotFocus(MCI.DmciEvents_StepGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Equal handlers match by target and method.
                            if (sink.m_StepGotFocusDelegate != null && sink.m_StepGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 2, so one sink survives and the connection point
                                // stays.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Released only when the list is empty.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StepLostFocus with its own sink.
        /// </summary>
        public void add_StepLostFocus(MCI.DmciEvents_StepLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The connection point is looked up only while it is null.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's StepLostFocus handler.
                sink.m_StepLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest StepLostFocus subscription equal to handler.
        /// </summary>
        public void remove_StepLostFocus(MCI.DmciEvents_StepLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the StepLostFocus field is compared.
                            if (sink.m_StepLostFocusDelegate != null && sink.m_StepLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Sinks remain, so the method breaks without releasing.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The last sink triggers the release.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StopLostFocus through a new sink.
        /// </summary>
        public void add_StopLostFocus(MCI.DmciEvents_StopLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Lazy lookup of the connection point.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Only StopLostFocus is set on this sink.
                sink.m_StopLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one StopLostFocus subscription for handler.
        /// </summary>
        public void remove_StopLostFocus(MCI.DmciEvents_StopLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // A sink matches only when its StopLostFocus handler equals the
                            // argument.
                            if (sink.m_StopLostFocusDelegate != null && sink.m_StopLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 1, so the release below runs.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The provider returns to the never-subscribed state.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StopGotFocus with a fresh sink.
        /// </summary>
        public void add_StopGotFocus(MCI.DmciEvents_StopGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Init runs only when there is no connection point yet.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's StopGotFocus handler.
                sink.m_StopGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first StopGotFocus subscription equal to handler.
        /// </summary>
        public void remove_StopGotFocus(MCI.DmciEvents_StopGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the StopGotFocus field is checked.
                            if (sink.m_StopGotFocusDelegate != null && sink.m_StopGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // The connection point is kept while other sinks exist.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Released once no sinks are left.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to RecordGotFocus with a new sink and cookie.
        /// </summary>
        public void add_RecordGotFocus(
            MCI.DmciEvents_RecordGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // A null connection point triggers the lookup.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // The RecordGotFocus handler is stored on the sink.
                sink.m_RecordGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the oldest RecordGotFocus subscription matching handler.
        /// </summary>
        public void remove_RecordGotFocus(
            MCI.DmciEvents_RecordGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Matching uses delegate equality.
                            if (sink.m_RecordGotFocusDelegate != null && sink.m_RecordGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 5, so four sinks remain and the release is
                                // skipped.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Release path for the final sink.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to RecordLostFocus through its own sink.
        /// </summary>
        public void add_RecordLostFocus(
            MCI.DmciEvents_RecordLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The first add after construction or full teardown calls Init.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets RecordLostFocus on the new sink.
                sink.m_RecordLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one RecordLostFocus subscription for handler.
        /// </summary>
        public void remove_RecordLostFocus(
            MCI.DmciEvents_RecordLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Sinks for other events do not match here.
                            if (sink.m_RecordLostFocusDelegate != null && sink.m_RecordLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Other sinks remain, so the method breaks.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The connection point is released once nothing is listed.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to EjectGotFocus with a new sink.
        /// </summary>
        public void add_EjectGotFocus(MCI.DmciEvents_EjectGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The connection point is looked up when it is absent.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // This sink holds the EjectGotFocus handler.
                sink.m_EjectGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest EjectGotFocus subscription equal to handler.
        /// </summary>
        public void remove_EjectGotFocus(
            MCI.DmciEvents_EjectGotFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the EjectGotFocus field is compared.
                            if (sink.m_EjectGotFocusDelegate != null && sink.m_EjectGotFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 2, so the connection point is kept.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Runs when the removed sink was the only one.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to EjectLostFocus with its own sink.
        /// </summary>
        public void add_EjectLostFocus(
            MCI.DmciEvents_EjectLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Lazy lookup of the connection point.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's EjectLostFocus handler.
                sink.m_EjectLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one EjectLostFocus subscription for handler.
        /// </summary>
        public void remove_EjectLostFocus(
            MCI.DmciEvents_EjectLostFocusEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // The first equal EjectLostFocus handler in list order wins.
                            if (sink.m_EjectLostFocusDelegate != null && sink.m_EjectLostFocusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Sinks remain, so nothing is released.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The last sink is gone, so the connection point is released.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StatusUpdate through a new sink. Like every add here, it registers
        /// a separate COM connection per call.
        /// </summary>
        public void add_StatusUpdate(MCI.DmciEvents_StatusUpdateEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Init runs only while the connection point is null.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets the StatusUpdate handler on this sink.
                sink.m_StatusUpdateDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest StatusUpdate subscription equal to handler.
        /// </summary>
        public void remove_StatusUpdate(MCI.DmciEvents_StatusUpdateEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the StatusUpdate field is compared.
                            if (sink.m_StatusUpdateDelegate != null && sink.m_StatusUpdateDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: sinks [StatusUpdate, PlayCompleted] give count 2, so
                                // the connection point stays for PlayCompleted.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Released only after the final sink.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to NextCompleted with its own sink and cookie.
        /// </summary>
        public void add_NextCompleted(MCI.DmciEvents_NextCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The first subscription triggers the lookup.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // This sink carries the NextCompleted handler.
                sink.m_NextCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one NextCompleted subscription for handler.
        /// </summary>
        public void remove_NextCompleted(
            MCI.DmciEvents_NextCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Matching is by delegate equality on the NextCompleted field.
                            if (sink.m_NextCompletedDelegate != null && sink.m_NextCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Other sinks still need the connection point.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // No sinks remain, so both fields are cleared.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PlayCompleted through a fresh sink.
        /// </summary>
        public void add_PlayCompleted(MCI.DmciEvents_PlayCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The connection point is created on demand.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets the PlayCompleted handler.
                sink.m_PlayCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the oldest PlayCompleted subscription equal to handler.
        /// </summary>
        public void remove_PlayCompleted(
            MCI.DmciEvents_PlayCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Sinks without a PlayCompleted handler are skipped.
                            if (sink.m_PlayCompletedDelegate != null && sink.m_PlayCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 1, so the release below runs.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The provider is emptied.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PauseCompleted with a new sink.
        /// </summary>
        public void add_PauseCompleted(MCI.DmciEvents_PauseCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Lazy Init on first use.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's PauseCompleted handler.
                sink.m_PauseCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one PauseCompleted subscription for handler.
        /// </summary>
        public void remove_PauseCompleted(
            MCI.DmciEvents_PauseCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only PauseCompleted is compared.
                            if (sink.m_PauseCompletedDelegate != null && sink.m_PauseCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Sinks remain, so the connection point is kept.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Final sink removed, so the connection point is released.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to BackCompleted with its own sink.
        /// </summary>
        public void add_BackCompleted(MCI.DmciEvents_BackCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Looks up the connection point when it is absent.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // The BackCompleted handler is stored on the sink.
                sink.m_BackCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest BackCompleted subscription equal to handler.
        /// </summary>
        public void remove_BackCompleted(
            MCI.DmciEvents_BackCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Delegate equality on the BackCompleted field.
                            if (sink.m_BackCompletedDelegate != null && sink.m_BackCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 2, so one sink is left after removal.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Release path for an empty list.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StepCompleted through a new sink.
        /// </summary>
        public void add_StepCompleted(MCI.DmciEvents_StepCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The lookup is deferred until needed.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets StepCompleted on this sink.
                sink.m_StepCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one StepCompleted subscription for handler.
        /// </summary>
        public void remove_StepCompleted(
            MCI.DmciEvents_StepCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only StepCompleted handlers are compared.
                            if (sink.m_StepCompletedDelegate != null && sink.m_StepCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Other sinks remain, so the method breaks.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // With no sinks left, the connection point is released.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to StopCompleted with a fresh sink.
        /// </summary>
        public void add_StopCompleted(MCI.DmciEvents_StopCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Init runs when the connection point is null.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets the StopCompleted handler.
                sink.m_StopCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest StopCompleted subscription equal to handler.
        /// </summary>
        public void remove_StopCompleted(
            MCI.DmciEvents_StopCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // A sink matches only through its StopCompleted field.
                            if (sink.m_StopCompletedDelegate != null && sink.m_StopCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 3, so two sinks remain.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Runs only for the last sink.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to RecordCompleted with its own sink.
        /// </summary>
        public void add_RecordCompleted(MCI.DmciEvents_RecordCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The connection point is looked up on demand.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's RecordCompleted handler.
                sink.m_RecordCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one RecordCompleted subscription for handler.
        /// </summary>
        public void remove_RecordCompleted(
            MCI.DmciEvents_RecordCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Matching uses the RecordCompleted field alone.
                            if (sink.m_RecordCompletedDelegate != null && sink.m_RecordCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Sinks remain, so nothing is released.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Last sink, so the connection point is released.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to EjectCompleted through a new sink.
        /// </summary>
        public void add_EjectCompleted(MCI.DmciEvents_EjectCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // First use triggers Init.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets the EjectCompleted handler.
                sink.m_EjectCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the oldest EjectCompleted subscription equal to handler.
        /// </summary>
        public void remove_EjectCompleted(
            MCI.DmciEvents_EjectCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the EjectCompleted field is compared.
                            if (sink.m_EjectCompletedDelegate != null && sink.m_EjectCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 2, so the connection point is kept.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The provider becomes empty.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to PrevCompleted with its own sink.
        /// </summary>
        public void add_PrevCompleted(MCI.DmciEvents_PrevCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Lazy lookup of the connection point.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets PrevCompleted on this sink.
                sink.m_PrevCompletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one PrevCompleted subscription for handler.
        /// </summary>
        public void remove_PrevCompleted(
            MCI.DmciEvents_PrevCompletedEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Delegate equality on the PrevCompleted field.
                            if (sink.m_PrevCompletedDelegate != null && sink.m_PrevCompletedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Other sinks remain, so the method breaks.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Released when the list is empty.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OLEStartDrag. The drag-and-drop events use the same sink type,
        /// lock and list as the playback events.
        /// </summary>
        public void add_OLEStartDrag(MCI.DmciEvents_OLEStartDragEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Init runs only if no connection point exists.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's OLEStartDrag handler.
                sink.m_OLEStartDragDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest OLEStartDrag subscription equal to handler.
        /// </summary>
        public void remove_OLEStartDrag(
            MCI.DmciEvents_OLEStartDragEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the OLEStartDrag field is compared.
                            if (sink.m_OLEStartDragDelegate != null && sink.m_OLEStartDragDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 1, so the release below runs.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The provider is back to its initial state.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OLEGiveFeedback with a new sink and cookie.
        /// </summary>
        public void add_OLEGiveFeedback(MCI.DmciEvents_OLEGiveFeedbackEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The connection point is created on demand.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets the OLEGiveFeedback handler.
                sink.m_OLEGiveFeedbackDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one OLEGiveFeedback subscription for handler.
        /// </summary>
        public void remove_OLEGiveFeedback(
            MCI.DmciEvents_OLEGiveFeedbackEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Sinks for other events are skipped.
                            if (sink.m_OLEGiveFeedbackDelegate != null && sink.m_OLEGiveFeedbackDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Sinks remain, so the connection point is kept.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Final sink removed, so the connection point is released.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OLESetData through its own sink.
        /// </summary>
        public void add_OLESetData(MCI.DmciEvents_OLESetDataEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Lazy lookup on the first add.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets OLESetData on this sink.
                sink.m_OLESetDataDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest OLESetData subscription equal to handler.
        /// </summary>
        public void remove_OLESetData(MCI.DmciEvents_OLESetDataEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the OLESetData field is compared.
                            if (sink.m_OLESetDataDelegate != null && sink.m_OLESetDataDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 2, so one sink remains registered.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Release path for an empty list.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OLECompleteDrag with a fresh sink.
        /// </summary>
        public void add_OLECompleteDrag(MCI.DmciEvents_OLECompleteDragEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // Init runs when the connection point is null.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets the OLECompleteDrag handler.
                sink.m_OLECompleteDragDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one OLECompleteDrag subscription for handler.
        /// </summary>
        public void remove_OLECompleteDrag(
            MCI.DmciEvents_OLECompleteDragEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Delegate equality on the OLECompleteDrag field.
                            if (sink.m_OLECompleteDragDelegate != null && sink.m_OLECompleteDragDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Other sinks remain, so the method breaks.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Last sink, so the connection point is released.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OLEDragOver with its own sink.
        /// </summary>
        public void add_OLEDragOver(MCI.DmciEvents_OLEDragOverEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // The connection point is looked up on demand.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets this sink's OLEDragOver handler.
                sink.m_OLEDragOverDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest OLEDragOver subscription equal to handler.
        /// </summary>
        public void remove_OLEDragOver(MCI.DmciEvents_OLEDragOverEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Only the OLEDragOver field is compared.
                            if (sink.m_OLEDragOverDelegate != null && sink.m_OLEDragOverDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Example: count 3, so two sinks remain and no release follows.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // The connection point is released with the final sink.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OLEDragDrop through a new sink.
        /// </summary>
        public void add_OLEDragDrop(MCI.DmciEvents_OLEDragDropEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                int cookie = 0;
                // First use triggers the lookup.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                DmciEvents_SinkHelper sink = new DmciEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out cookie);
                sink.m_dwCookie = cookie;
                // Sets the OLEDragDrop handler on this sink.
                sink.m_OLEDragDropDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one OLEDragDrop subscription for handler, the earliest listed.
        /// </summary>
        public void remove_OLEDragDrop(MCI.DmciEvents_OLEDragDropEventHandler handler)
        {
            try
            {
                System.Threading.Monitor.Enter(this);
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        DmciEvents_SinkHelper sink;
                        do
                        {
                            sink = (DmciEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Sinks match only through their OLEDragDrop field.
                            if (sink.m_OLEDragDropDelegate != null && sink.m_OLEDragDropDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                // Sinks remain, so the connection point is kept.
                                if (1 < count)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // No sinks are left, so both fields are cleared.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        } while (i < count);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Keeps the event source as a connection point container without looking anything up; the
        /// first add does that. An object that does not implement IConnectionPointContainer makes
        /// this cast throw InvalidCastException. A null container is accepted here and fails only
        /// when Init runs.
        /// </summary>
        public DmciEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            // Calls this class's Unadvise method first. SuppressFinalize comes after it, so if
            // Unadvise throws, finalization is not suppressed for this instance.
            Unadvise();
            // Asks the garbage collector not to run a finalizer for this instance once disposal
            // has completed.
            GC.SuppressFinalize(this);
        }
    }
}
