/*
 * Connects .NET delegates to the events of a COM object through the standard connection-point
 * protocol. The event provider wraps an object that must implement IConnectionPointContainer. On
 * the first add_ call it looks up the connection point for the event interface and starts an empty
 * helper list. Each add_ call advises a new sink helper that carries a single delegate and keeps
 * the cookie the connection point returns. The source object then calls the helper's interface
 * methods, which forward to that delegate when it is set. Each remove_ call unadvises the first
 * helper whose delegate is equal to the one passed, and every add and remove call locks on the
 * provider itself.
 */
#pragma warning disable 1591

using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace OMNI3000APPBARLib {
    
    
    /// <summary>
    /// SinkHelper class for event interface OMNI3000APPBARLib._DOmni3000AppBarEvents
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DOmni3000AppBarEvents_SinkHelper : _DOmni3000AppBarEvents {
        
        /// <summary>
        /// Each delegate field backs one method of the event interface. The provider's add_ methods
        /// set just one of these fields on each helper they create, so that helper's other event
        /// methods find a null field and do nothing.
        /// </summary>
        public _DOmni3000AppBarEvents_ShutdownAppEventEventHandler m_ShutdownAppEventDelegate;
        
        /// <summary>
        /// Invoked with no arguments by ReadEvent. It is left null on every helper except one
        /// created by add_ReadEvent.
        /// </summary>
        public _DOmni3000AppBarEvents_ReadEventEventHandler m_ReadEventDelegate;
        
        public _DOmni3000AppBarEvents_PauseEventEventHandler m_PauseEventDelegate;
        
        public _DOmni3000AppBarEvents_BackEventEventHandler m_BackEventDelegate;
        
        public _DOmni3000AppBarEvents_ForwardEventEventHandler m_ForwardEventDelegate;
        
        public _DOmni3000AppBarEvents_DictionaryEventEventHandler m_DictionaryEventDelegate;
        
        /// <summary>
        /// Set only by add_SyllableEvent and compared by remove_SyllableEvent when it looks for the
        /// helper to unadvise.
        /// </summary>
        public _DOmni3000AppBarEvents_SyllableEventEventHandler m_SyllableEventDelegate;
        
        public _DOmni3000AppBarEvents_EndReadingEventEventHandler m_EndReadingEventDelegate;
        
        /// <summary>
        /// The three ...Changed delegates take the int that the source passes to the matching
        /// interface method. The value reaches the handler unchanged.
        /// </summary>
        public _DOmni3000AppBarEvents_ReadModeChangedEventHandler m_ReadModeChangedDelegate;
        
        public _DOmni3000AppBarEvents_ReadByChangedEventHandler m_ReadByChangedDelegate;
        
        public _DOmni3000AppBarEvents_WPMChangedEventHandler m_WPMChangedDelegate;
        
        public _DOmni3000AppBarEvents_ReloadEventEventHandler m_ReloadEventDelegate;
        
        public _DOmni3000AppBarEvents_MagnifyEventEventHandler m_MagnifyEventDelegate;
        
        /// <summary>
        /// Cookie that IConnectionPoint.Advise returned for this helper. It stays 0 until the
        /// provider's add_ method stores it, and remove_ passes it back to Unadvise to end this one
        /// subscription.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly creates helpers. The null fields matter because
        /// add_ advises the helper before it assigns the delegate: any event that arrives in that
        /// gap finds a null field and is ignored.
        /// </summary>
        internal _DOmni3000AppBarEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_ShutdownAppEventDelegate = null;
            this.m_ReadEventDelegate = null;
            this.m_PauseEventDelegate = null;
            this.m_BackEventDelegate = null;
            this.m_ForwardEventDelegate = null;
            this.m_DictionaryEventDelegate = null;
            this.m_SyllableEventDelegate = null;
            this.m_EndReadingEventDelegate = null;
            this.m_ReadModeChangedDelegate = null;
            this.m_ReadByChangedDelegate = null;
            this.m_WPMChangedDelegate = null;
            this.m_ReloadEventDelegate = null;
            this.m_MagnifyEventDelegate = null;
        }

        /// <summary>
        /// Called by the event source through the interface. It forwards to the handler only when
        /// one is attached to this helper; the empty else branch makes the call a no-op otherwise.
        /// </summary>
        public void ShutdownAppEvent() {
            if ((this.m_ShutdownAppEventDelegate != null)) {
                this.m_ShutdownAppEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// Same forwarding rule: with m_ReadEventDelegate null, for example on a helper created for
        /// PauseEvent, the call returns without doing anything.
        /// </summary>
        public void ReadEvent() {
            if ((this.m_ReadEventDelegate != null)) {
                this.m_ReadEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// Forwards the pause notification to this helper's handler, if it has one.
        /// </summary>
        public void PauseEvent() {
            if ((this.m_PauseEventDelegate != null)) {
                this.m_PauseEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// Forwards to the back handler when set and otherwise returns quietly.
        /// </summary>
        public void BackEvent() {
            if ((this.m_BackEventDelegate != null)) {
                this.m_BackEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// Forwards to the forward handler when set and otherwise returns quietly.
        /// </summary>
        public void ForwardEvent() {
            if ((this.m_ForwardEventDelegate != null)) {
                this.m_ForwardEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// Forwards to the dictionary handler when this helper was created by add_DictionaryEvent.
        /// </summary>
        public void DictionaryEvent() {
            if ((this.m_DictionaryEventDelegate != null)) {
                this.m_DictionaryEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// Forwards to the syllable handler when one is attached.
        /// </summary>
        public void SyllableEvent() {
            if ((this.m_SyllableEventDelegate != null)) {
                this.m_SyllableEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// Forwards to the end-reading handler when one is attached.
        /// </summary>
        public void EndReadingEvent() {
            if ((this.m_EndReadingEventDelegate != null)) {
                this.m_EndReadingEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// The int argument goes straight through. If the source calls ReadModeChanged(2), the
        /// attached handler receives 2; with no handler the value is dropped.
        /// </summary>
        public void ReadModeChanged(int a) {
            if ((this.m_ReadModeChangedDelegate != null)) {
                this.m_ReadModeChangedDelegate(a);
            }
            else {
            }
        }
        
        /// <summary>
        /// Passes the int argument to the ReadByChanged handler without any check or conversion.
        /// </summary>
        public void ReadByChanged(int a) {
            if ((this.m_ReadByChangedDelegate != null)) {
                this.m_ReadByChangedDelegate(a);
            }
            else {
            }
        }
        
        /// <summary>
        /// Passes the int argument to the WPMChanged handler as is. If the source sends 250, the
        /// handler gets 250.
        /// </summary>
        public void WPMChanged(int a) {
            if ((this.m_WPMChangedDelegate != null)) {
                this.m_WPMChangedDelegate(a);
            }
            else {
            }
        }
        
        /// <summary>
        /// Forwards to the reload handler when set.
        /// </summary>
        public void ReloadEvent() {
            if ((this.m_ReloadEventDelegate != null)) {
                this.m_ReloadEventDelegate();
            }
            else {
            }
        }
        
        /// <summary>
        /// Forwards to the magnify handler when set.
        /// </summary>
        public void MagnifyEvent() {
            if ((this.m_MagnifyEventDelegate != null)) {
                this.m_MagnifyEventDelegate();
            }
            else {
            }
        }
    }
    
    /// <summary>
    /// Event provider for event interface OMNI3000APPBARLib._DOmni3000AppBarEvents
    /// </summary>
    internal sealed partial class _DOmni3000AppBarEvents_EventProvider : _DOmni3000AppBarEvents_Event , IDisposable {
        
        /// <summary>
        /// The source object cast in the constructor. Only Init uses it, to find the connection
        /// point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Helpers that are currently advised, in the order they were added. It is null before the
        /// first Init and becomes null again once the last helper is removed, so remove_ calls in
        /// those states do nothing.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Connection point shared by all helpers. A null value tells the add_ methods that Init
        /// must run. It is set and cleared together with m_aEventSinkHelpers, so the two are either
        /// both null or both set.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Creates a new instance of the _DOmni3000AppBarEvents_EventProvider class.
        /// </summary>
        /// <param name="container">
        /// The IConnectionPointContainer iface, from where to get the IConnectionPoint.
        /// </param>
        public _DOmni3000AppBarEvents_EventProvider(object container) {
            // The cast fails with InvalidCastException if the object does not support
            // IConnectionPointContainer. No connection lookup happens here: it waits until the
            // first handler is added.
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }

        /// <summary>
        /// Looks up the connection point for the event interface and starts a fresh, empty helper
        /// list. It runs inside the caller's lock, whenever m_ConnectionPoint is null: on the first
        /// add_ and again on the first add_ after the last remove_ has released the point.
        /// </summary>
        private void Init() {
            IConnectionPoint tmpConnectionPoint = null;
            // The 16 bytes form the interface identifier that FindConnectionPoint looks up. They
            // are passed to the Guid(byte[]) constructor, which needs exactly 16 bytes.
            Guid tmpIID = new Guid(new byte[] {
                            234, 
                            247, 
                            132, 
                            225, 
                            29, 
                            249, 
                            208, 
                            17, 
                            181, 
                            210, 
                            0, 
                            160, 
                            36, 
                            140, 
                            82, 
                            236});
            // If the container has no connection point for this identifier, the call throws. Both
            // fields then stay null, and the next add_ runs Init again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            this.m_ConnectionPoint = ((IConnectionPoint)(tmpConnectionPoint));
            // A new list is created on every Init, so a provider that released its connection
            // point starts again with no helpers.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_ShutdownAppEvent(_DOmni3000AppBarEvents_ShutdownAppEventEventHandler eventSink) {
            // Locking on the provider serializes this method with every other add_ and remove_, so
            // the lazy Init and the list updates cannot interleave.
            lock (this) {
                // Lazy setup. It also rebuilds the connection point after a remove_ has released
                // it along with the last helper.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Each subscription gets its own helper and its own cookie. Adding the same
                // delegate twice creates two helpers, and the handler then runs twice per event
                // until remove_ has been called twice.
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                // Registers the helper with the source. If Advise throws, the helper is never
                // added to the list, and the lock is released as the exception leaves the lock
                // block.
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                // The delegate is assigned only after Advise. Until this line the helper ignores
                // ShutdownAppEvent calls.
                helper.m_ShutdownAppEventDelegate = eventSink;
                // Listing the helper is what lets a later remove_ find it by delegate and recover
                // its cookie.
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_ShutdownAppEvent(_DOmni3000AppBarEvents_ShutdownAppEventEventHandler eventSink) {
            // Removes one subscription: the first helper, in list order, whose shutdown delegate
            // equals eventSink. Delegate equality compares target and method, so a new delegate
            // built from the same method and object still matches. With no match, or with no list
            // at all, nothing changes.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    // count is read before any removal. That is why count == 1 below means the
                    // list has just become empty.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            // Helpers created for other events have a null shutdown field and are
                            // skipped by the null test.
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_ShutdownAppEventDelegate != null) 
                                        && helper.m_ShutdownAppEventDelegate.Equals(eventSink))) {
                                // The loop breaks right after RemoveAt, so the index shift this
                                // causes never affects the walk.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Ends this helper's subscription using the cookie from its Advise
                                // call.
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Trace: with helpers [A for ReadEvent, B for PauseEvent],
                                // removing B's handler sees count 2 and keeps the connection
                                // point. A later removal of A's handler sees count 1, releases the
                                // point, and nulls both fields, so the next add_ calls Init again.
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_ReadEvent(_DOmni3000AppBarEvents_ReadEventEventHandler eventSink) {
            // Same pattern as add_ShutdownAppEvent, but the new helper carries only a ReadEvent
            // handler.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                // Set after Advise, so ReadEvent calls that arrive before this line are ignored by
                // this helper.
                helper.m_ReadEventDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_ReadEvent(_DOmni3000AppBarEvents_ReadEventEventHandler eventSink) {
            // Unadvises the first helper whose ReadEvent delegate equals eventSink. Helpers that
            // hold a different event's delegate are skipped because their ReadEvent field is null.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_ReadEventDelegate != null) 
                                        && helper.m_ReadEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // The count captured before RemoveAt was 1, so the list is now
                                // empty. The connection point is released and both fields are
                                // cleared together.
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_PauseEvent(_DOmni3000AppBarEvents_PauseEventEventHandler eventSink) {
            // Creates and advises a PauseEvent-only helper under the provider lock, running Init
            // first if no connection point is held.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_PauseEventDelegate = eventSink;
                // The list keeps the helper reachable and holds the cookie needed to unadvise it
                // later.
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_PauseEvent(_DOmni3000AppBarEvents_PauseEventEventHandler eventSink) {
            // Finds the first helper with an equal pause delegate and unadvises it. An unknown
            // delegate leaves everything unchanged.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_PauseEventDelegate != null) 
                                        && helper.m_PauseEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Releasing the connection point here keeps the invariant that
                                // m_ConnectionPoint and m_aEventSinkHelpers are null together.
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_BackEvent(_DOmni3000AppBarEvents_BackEventEventHandler eventSink) {
            // Adds a subscription for BackEvent: Init if needed, Advise a new helper, store its
            // cookie and delegate, then list it.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_BackEventDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_BackEvent(_DOmni3000AppBarEvents_BackEventEventHandler eventSink) {
            // Removes only one helper even if the same back delegate was added several times; each
            // further call removes the next equal one.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_BackEventDelegate != null) 
                                        && helper.m_BackEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Reached only when that helper was the last one listed, for any
                                // event, since the list is shared by all event types.
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_ForwardEvent(_DOmni3000AppBarEvents_ForwardEventEventHandler eventSink) {
            // Adds a ForwardEvent subscription, with its own helper and cookie, under the provider
            // lock.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ForwardEventDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_ForwardEvent(_DOmni3000AppBarEvents_ForwardEventEventHandler eventSink) {
            // Unadvises the first helper whose forward delegate equals eventSink, then stops the
            // walk.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_ForwardEventDelegate != null) 
                                        && helper.m_ForwardEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Tears down the shared connection point once no helper of any
                                // kind remains.
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_DictionaryEvent(_DOmni3000AppBarEvents_DictionaryEventEventHandler eventSink) {
            // Adds a DictionaryEvent subscription with the same lazy-Init, Advise, record and list
            // sequence.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DictionaryEventDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_DictionaryEvent(_DOmni3000AppBarEvents_DictionaryEventEventHandler eventSink) {
            // Removes the first matching dictionary subscription. A null list, or a list without a
            // match, makes this a no-op.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_DictionaryEventDelegate != null) 
                                        && helper.m_DictionaryEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_SyllableEvent(_DOmni3000AppBarEvents_SyllableEventEventHandler eventSink) {
            // Adds a SyllableEvent subscription. Each call costs one Advise on the source.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_SyllableEventDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_SyllableEvent(_DOmni3000AppBarEvents_SyllableEventEventHandler eventSink) {
            // Matches only on m_SyllableEventDelegate. Index is advanced until a match or until
            // all count entries have been checked.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_SyllableEventDelegate != null) 
                                        && helper.m_SyllableEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_EndReadingEvent(_DOmni3000AppBarEvents_EndReadingEventEventHandler eventSink) {
            // Adds an EndReadingEvent subscription through a new, dedicated helper.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_EndReadingEventDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_EndReadingEvent(_DOmni3000AppBarEvents_EndReadingEventEventHandler eventSink) {
            // Unadvises the first equal end-reading handler and releases the connection point if
            // it was the only helper left.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_EndReadingEventDelegate != null) 
                                        && helper.m_EndReadingEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_ReadModeChanged(_DOmni3000AppBarEvents_ReadModeChangedEventHandler eventSink) {
            // Adds a ReadModeChanged subscription. The helper forwards the int argument of each
            // call to eventSink.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ReadModeChangedDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_ReadModeChanged(_DOmni3000AppBarEvents_ReadModeChangedEventHandler eventSink) {
            // Removes the first helper whose ReadModeChanged delegate equals eventSink, matched by
            // delegate equality.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_ReadModeChangedDelegate != null) 
                                        && helper.m_ReadModeChangedDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_ReadByChanged(_DOmni3000AppBarEvents_ReadByChangedEventHandler eventSink) {
            // Adds a ReadByChanged subscription under the provider lock, running Init first when
            // needed.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ReadByChangedDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_ReadByChanged(_DOmni3000AppBarEvents_ReadByChangedEventHandler eventSink) {
            // Removes the first matching ReadByChanged subscription, one per call.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_ReadByChangedDelegate != null) 
                                        && helper.m_ReadByChangedDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_WPMChanged(_DOmni3000AppBarEvents_WPMChangedEventHandler eventSink) {
            // Adds a WPMChanged subscription. The handler receives the int sent by the source.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_WPMChangedDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_WPMChanged(_DOmni3000AppBarEvents_WPMChangedEventHandler eventSink) {
            // Unadvises the first helper whose WPMChanged delegate equals eventSink. Once the list
            // is empty the shared connection point is released.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_WPMChangedDelegate != null) 
                                        && helper.m_WPMChangedDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_ReloadEvent(_DOmni3000AppBarEvents_ReloadEventEventHandler eventSink) {
            // Adds a ReloadEvent subscription with its own helper and cookie.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ReloadEventDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_ReloadEvent(_DOmni3000AppBarEvents_ReloadEventEventHandler eventSink) {
            // Removes the first equal reload handler. Other helpers and their cookies are left
            // untouched.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_ReloadEventDelegate != null) 
                                        && helper.m_ReloadEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        
        /// <summary>
        /// Advises the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the advise.
        /// </param>
        public void add_MagnifyEvent(_DOmni3000AppBarEvents_MagnifyEventEventHandler eventSink) {
            // Adds a MagnifyEvent subscription through the same sequence used by every add_
            // method.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = new OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(((object)(helper)), out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MagnifyEventDelegate = eventSink;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Unadvise the connection point for sinks.
        /// </summary>
        /// <param name="eventSink">
        /// The sink object for the unadvise.
        /// </param>
        public void remove_MagnifyEvent(_DOmni3000AppBarEvents_MagnifyEventEventHandler eventSink) {
            // Removes the first matching magnify subscription and releases the connection point
            // when it was the last helper.
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper helper = ((OMNI3000APPBARLib._DOmni3000AppBarEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_MagnifyEventDelegate != null) 
                                        && helper.m_MagnifyEventDelegate.Equals(eventSink))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }

        /// <summary>
        /// Hands teardown to ReleaseSinkHelpers and then tells the runtime not to run a finalizer
        /// for this provider. Unlike add_ and remove_, it takes no lock.
        /// </summary>
        public void Dispose() {
            this.ReleaseSinkHelpers();
            GC.SuppressFinalize(this);
        }
    }
}
