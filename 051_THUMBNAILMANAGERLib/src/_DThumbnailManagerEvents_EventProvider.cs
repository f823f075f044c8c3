/*
 * Connects managed event handlers to the control's connection point. Each added handler gets its
 * own _DThumbnailManagerEvents_SinkHelper, which is advised on the connection point and kept in a
 * list with its cookie. Removing a handler finds the first helper holding an equal delegate,
 * unadvises it by its cookie and, once the list empties, releases the connection point. The
 * connection point is looked up on the first add and again on the first add after a full release,
 * so adds and removes can alternate without limit. Every add and remove method is synchronized on
 * the instance, so the list and the connection point change under one lock.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
namespace THUMBNAILMANAGERLib
{
    internal sealed partial class _DThumbnailManagerEvents_EventProvider : _DThumbnailManagerEvents_Event, IDisposable
    {
        /// <summary>
        /// Container the connection point is looked up from. Only the constructor sets it, and Init
        /// reuses it on every new lookup.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds one sink helper per added handler, in the order the handlers were added. It is
        /// null before the first add and after the last helper is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means not connected. The add methods test it to decide whether Init must run first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point and starts a new, empty helper list. The add methods call
        /// it only while m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            // The interface ID is built from these sixteen bytes and passed by reference to
            // FindConnectionPoint.
            Guid eventsGuid = new Guid(new byte[] { 85, 202, 246, 220, 125, 233, 209, 17, 184, 144, 0, 16, 75, 43, 166, 230 });
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Synchronized locks on this instance for the whole call, so concurrent adds and removes
        /// cannot interleave the Advise call and the list update.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void add_PageSelected(_DThumbnailManagerEvents_PageSelectedEventHandler handler)
        {
            // On the first add, or the first add after the last handler was removed, the
            // connection point and the list are created again.
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            // Each handler gets its own sink. Three PageSelected handlers therefore mean three
            // advised connections, and the control calls each sink once per event.
            _DThumbnailManagerEvents_SinkHelper sinkHelper = new _DThumbnailManagerEvents_SinkHelper();
            int pdwCookie = 0;
            // Advise runs before the delegate is stored, so an event that arrives in between
            // reaches a sink whose delegate is still null and is ignored. If Advise throws, the
            // helper never enters the list.
            m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
            // The cookie is kept so that the matching remove can unadvise exactly this connection.
            sinkHelper.m_dwCookie = pdwCookie;
            sinkHelper.m_PageSelectedDelegate = handler;
            // The helper is listed only after Advise returns, so every listed helper holds a
            // cookie from Advise.
            m_aEventSinkHelpers.Add(sinkHelper);
        }

        /// <summary>
        /// Removes at most one helper: the first, in add order, whose delegate equals the handler.
        /// A handler added twice needs two removes.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void remove_PageSelected(_DThumbnailManagerEvents_PageSelectedEventHandler handler)
        {
            // A null list means nothing was added or everything was already removed, so the call
            // does nothing.
            if (m_aEventSinkHelpers != null)
            {
                // count is read before RemoveAt. It serves both as the loop bound and as the test
                // for whether the helper being removed is the last one.
                int count = m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        _DThumbnailManagerEvents_SinkHelper sinkHelper = (_DThumbnailManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Helpers made for other events have a null PageSelected delegate and are
                        // skipped. Delegate Equals compares the target and the method, so a new
                        // delegate built from the same object and method still matches. A null
                        // handler never matches.
                        if (sinkHelper.m_PageSelectedDelegate != null && sinkHelper.m_PageSelectedDelegate.Equals(handler))
                        {
                            // The helper leaves the list before Unadvise runs. The loop breaks
                            // right after, so the shifted indices are never read.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: with two helpers listed, count is 2 and one helper remains,
                            // so the connection stays open. With one helper listed, count is 1,
                            // the list is now empty, and everything is torn down.
                            if (count <= 1)
                            {
                                // Releasing the COM reference and nulling both fields returns the
                                // provider to its starting state, so the next add calls Init
                                // again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Runs the same steps as add_PageSelected, but stores the handler in the FileSelected slot
        /// of a new sink.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void add_FileSelected(_DThumbnailManagerEvents_FileSelectedEventHandler handler)
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DThumbnailManagerEvents_SinkHelper sinkHelper = new _DThumbnailManagerEvents_SinkHelper();
            int pdwCookie = 0;
            m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
            sinkHelper.m_dwCookie = pdwCookie;
            sinkHelper.m_FileSelectedDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }

        /// <summary>
        /// Runs the same search as remove_PageSelected, matching on the FileSelected delegate.
        /// Helpers built for other events are skipped because their FileSelected slot is null.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void remove_FileSelected(_DThumbnailManagerEvents_FileSelectedEventHandler handler)
        {
            if (m_aEventSinkHelpers != null)
            {
                int count = m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        _DThumbnailManagerEvents_SinkHelper sinkHelper = (_DThumbnailManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_FileSelectedDelegate != null && sinkHelper.m_FileSelectedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Teardown depends on the list count, not on the event type. Removing
                            // the last remaining handler of any event releases the connection
                            // point that all five events share.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// As in the other add methods, each NewFile handler gets its own sink and its own Advise
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void add_NewFile(_DThumbnailManagerEvents_NewFileEventHandler handler)
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DThumbnailManagerEvents_SinkHelper sinkHelper = new _DThumbnailManagerEvents_SinkHelper();
            int pdwCookie = 0;
            m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
            sinkHelper.m_dwCookie = pdwCookie;
            sinkHelper.m_NewFileDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }

        /// <summary>
        /// Matches on the NewFile delegate only and ignores the other slots of each helper.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void remove_NewFile(_DThumbnailManagerEvents_NewFileEventHandler handler)
        {
            if (m_aEventSinkHelpers != null)
            {
                int count = m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        _DThumbnailManagerEvents_SinkHelper sinkHelper = (_DThumbnailManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_NewFileDelegate != null && sinkHelper.m_NewFileDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Runs the same steps as the other add methods, storing the handler in the DeletePage
        /// slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void add_DeletePage(_DThumbnailManagerEvents_DeletePageEventHandler handler)
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DThumbnailManagerEvents_SinkHelper sinkHelper = new _DThumbnailManagerEvents_SinkHelper();
            int pdwCookie = 0;
            m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
            sinkHelper.m_dwCookie = pdwCookie;
            sinkHelper.m_DeletePageDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }

        /// <summary>
        /// Runs the same search and teardown as the other remove methods, matching on the
        /// DeletePage delegate.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void remove_DeletePage(_DThumbnailManagerEvents_DeletePageEventHandler handler)
        {
            if (m_aEventSinkHelpers != null)
            {
                int count = m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        _DThumbnailManagerEvents_SinkHelper sinkHelper = (_DThumbnailManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_DeletePageDelegate != null && sinkHelper.m_DeletePageDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Runs the same steps as the other add methods, storing the handler in the
        /// CurrentPageChanged slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void add_CurrentPageChanged(_DThumbnailManagerEvents_CurrentPageChangedEventHandler handler)
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DThumbnailManagerEvents_SinkHelper sinkHelper = new _DThumbnailManagerEvents_SinkHelper();
            int pdwCookie = 0;
            m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
            sinkHelper.m_dwCookie = pdwCookie;
            sinkHelper.m_CurrentPageChangedDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }

        /// <summary>
        /// Runs the same search and teardown as the other remove methods, matching on the
        /// CurrentPageChanged delegate.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void remove_CurrentPageChanged(_DThumbnailManagerEvents_CurrentPageChangedEventHandler handler)
        {
            if (m_aEventSinkHelpers != null)
            {
                int count = m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        _DThumbnailManagerEvents_SinkHelper sinkHelper = (_DThumbnailManagerEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_CurrentPageChangedDelegate != null && sinkHelper.m_CurrentPageChangedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Casts the supplied object to IConnectionPointContainer, so an object that does not
        /// implement it throws InvalidCastException here. The connection-point lookup waits until
        /// the first handler is added.
        /// </summary>
        public _DThumbnailManagerEvents_EventProvider(object ConnectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)ConnectionPointContainer;
        }

        /// <summary>
        /// Calls Unadvise, then suppresses finalization of this instance.
        /// </summary>
        public void Dispose()
        {
            Unadvise();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// The explicit interface events forward to the synchronized add_ and remove_ methods.
        /// Subscribing through _DThumbnailManagerEvents_Event therefore goes through the same
        /// locking and bookkeeping.
        /// </summary>
        event _DThumbnailManagerEvents_PageSelectedEventHandler _DThumbnailManagerEvents_Event.PageSelected
        {
            add { add_PageSelected(value); }
            remove { remove_PageSelected(value); }
        }

        event _DThumbnailManagerEvents_FileSelectedEventHandler _DThumbnailManagerEvents_Event.FileSelected
        {
            add { add_FileSelected(value); }
            remove { remove_FileSelected(value); }
        }

        event _DThumbnailManagerEvents_NewFileEventHandler _DThumbnailManagerEvents_Event.NewFile
        {
            add { add_NewFile(value); }
            remove { remove_NewFile(value); }
        }

        event _DThumbnailManagerEvents_DeletePageEventHandler _DThumbnailManagerEvents_Event.DeletePage
        {
            add { add_DeletePage(value); }
            remove { remove_DeletePage(value); }
        }

        event _DThumbnailManagerEvents_CurrentPageChangedEventHandler _DThumbnailManagerEvents_Event.CurrentPageChanged
        {
            add { add_CurrentPageChanged(value); }
            remove { remove_CurrentPageChanged(value); }
        }
    }
}
