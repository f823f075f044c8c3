/*
 * Exposes a text-to-speech COM library to .NET through creatable COM classes and IDispatch
 * interfaces, whose calls the runtime sends to the COM object by dispatch ID, and turns COM
 * connection-point callbacks into .NET delegate calls. When a handler subscribes on an event
 * provider, the provider looks up the source's connection point on first use. It then builds one
 * sink helper for that handler, advises the sink and keeps it, with its cookie, in a list. The COM
 * source calls the sink's methods, and each sink invokes only the one delegate it was built for.
 * Removing the last handler unadvises it and releases the connection point, and all of this shared
 * state changes under a lock on the provider.
 */
#pragma warning disable CS1591

namespace TTSLib
{
    /// <summary>
    /// Creatable COM class: the Guid is the class ID the runtime uses to create the COM object when
    /// this type is constructed with new. ClassInterfaceType.None means no class interface of its
    /// own is exposed, so callers reach the members through the interfaces it implements.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("4EEDB974-8705-4747-A1C5-E2DE3E7C0A23")]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CONVERSIONCOLLECTIONClass : global::TTSLib.IConversionCollection, global::TTSLib.CONVERSIONCOLLECTION
    {
        /// <summary>
        /// These extern members have no managed body; InternalCall hands each call to the runtime,
        /// which forwards it to the COM object by the DispId given. The DispIds must therefore
        /// equal those of the COM dispatch interface, and they match IConversionCollection below.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Add();
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove(int index);
        /// <summary>
        /// The argument is marshaled as an IDispatch pointer, so a managed object passed here must
        /// be one the runtime can expose to COM through IDispatch.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Append([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Conversions);
    }
    /// <summary>
    /// Dispatch-only interface: calls go through IDispatch::Invoke using the DispIds below rather
    /// than through a vtable, so the order of members here does not matter but each DispId does.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("89E11C6C-4DFA-42F1-95CA-47AFA070C958")]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IConversionCollection
    {
        /// <summary>
        /// Item here uses DispId 2, not the default-member ID 0, which is why this interface has no
        /// DefaultMember attribute and late-bound callers must name Item explicitly.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Item(int index);
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Add();
        /// <summary>
        /// Remove and Append return nothing, so the caller learns nothing about the collection's
        /// new size from these calls.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove(int index);
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Append([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Conversions);
    }
    /// <summary>
    /// Creatable class whose Item carries DispId 0 and is marked as the DefaultMember, so
    /// late-bound callers can index the object directly without naming Item.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("255DC8DA-BE48-4B04-981A-362135FE36B8")]
    [global::System.Reflection.DefaultMemberAttribute("Item")]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class HARDWAREDEVICECOLLECTIONClass : global::TTSLib.IHardwareDeviceCollection, global::TTSLib.HARDWAREDEVICECOLLECTION
    {
        /// <summary>
        /// DispId 0 is the standard COM DISPID_VALUE, the default member of a dispatch interface.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);
    }
    /// <summary>
    /// Interface implemented by the class above; its GUID is what a cast from a COM object asks for
    /// through QueryInterface.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("A00FD957-913C-43D4-9B15-FDAFB3CA45C6")]
    [global::System.Reflection.DefaultMemberAttribute("Item")]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IHardwareDeviceCollection
    {
        /// <summary>
        /// The same member and DispId as on the class, so calling through the interface or through
        /// the class reaches the same COM method.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Item(int index);
    }
    /// <summary>
    /// Casting a COM object to this interface asks the object for this interface ID; if the object
    /// does not support it, the cast throws InvalidCastException.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("D7415CE0-9A72-11D2-A7E1-00104B2BA6DC")]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IRefereedVoice
    {
        /// <summary>
        /// Both sinks are passed as plain IUnknown pointers, so any COM-callable object can be
        /// handed over; the interface does not narrow their type.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetExtraNotifySinks([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object notifySink, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object bufNotifySink);
        /// <summary>
        /// The text is marshaled as a BSTR, a length-prefixed COM string built for the call; a null
        /// string reaches COM as a null BSTR.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Speak([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string text);
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShutUpAll();
        /// <summary>
        /// Across IDispatch the result travels as a VARIANT_BOOL and is converted by the runtime to
        /// a .NET bool.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsSpeaking();
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShutUp();
        /// <summary>
        /// Queue takes its text the same way as Speak and differs here only in DispId; what each
        /// one does with the text is decided by the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(6)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Queue([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string text);        /// <summary>
        /// The voice this referee speaks with, as IDispatch; DispId 7 follows the methods.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(7)]
        object voice { [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [global::System.Runtime.InteropServices.DispId(7)] [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] get; }
    }
    /// <summary>
    /// ISpeeds exposes only an indexed read that returns an int at DispId 3, not the default
    /// member, so late-bound callers must name Item.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("55E9CF34-A4FC-4245-B09E-EA11D9635330")]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ISpeeds
    {
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int Item(int index);
    }
    /// <summary>
    /// FFT_UNKNOWN has the value 0, so it is the value of any unset field of this type and of
    /// default(FILEFORMATTYPE).
    /// </summary>
    public enum FILEFORMATTYPE
    {
        FFT_UNKNOWN = 0,
        /// <summary>
        /// Values are set explicitly, so reordering the members does not change the numbers that
        /// are stored or passed.
        /// </summary>
        FFT_MP3 = 1,
        FFT_WAV = 2,
    }
    /// <summary>
    /// Sink object for the insert-marks events. It implements the event interface so that it can be
    /// handed to a connection point, and FHidden keeps it out of type-library browsers.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _DInsertMarksEvents_SinkHelper : global::TTSLib._DInsertMarksEvents
    {
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise; it is the only handle for a later Unadvise
        /// of this sink, so it must be kept for as long as the sink stays advised.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Starts at 0 until an Advise call supplies the real cookie.
        /// </summary>
        internal _DInsertMarksEvents_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }
    internal sealed partial class _DInsertMarksEvents_EventProvider : global::TTSLib._DInsertMarksEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// The event source as seen through COM connection points; it is set once in the
        /// constructor and read by Init to find the connection point.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sinks currently advised on the connection point; Init creates the list.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point for the events interface; stays null until Init runs.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for a fixed interface ID and starts an empty sink list;
        /// both fields must be set before any sink can be advised.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            // The Guid is built from 16 fixed bytes in the byte-array layout the Guid constructor
            // expects; it must equal the event interface ID the source publishes, or no matching
            // connection point is found.
            global::System.Guid tmp2 = new global::System.Guid(new byte[] { 0xaa, 0x4f, 0xb7, 0x7a, 0x23, 0x84, 0xd0, 0x11, 0x85, 0x0a, 0x44, 0x45, 0x53, 0x54, 0x00, 0x00 });
            // FindConnectionPoint takes the ID by ref, as its COM signature requires, and hands
            // the connection point back through the out parameter.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmp2, out tmp);
            this.m_ConnectionPoint = (global::System.Runtime.InteropServices.ComTypes.IConnectionPoint)tmp;
            // A fresh list replaces any earlier one, so Init must not run while sinks are still
            // recorded, or their cookies would be lost.
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }

        /// <summary>
        /// Only stores the container; no connection point is looked up until Init.
        /// </summary>
        public _DInsertMarksEvents_EventProvider(object container)
        {
            // The cast asks the COM object for IConnectionPointContainer; an object without that
            // interface makes the constructor throw InvalidCastException.
            this.m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Tears down subscriptions through Unadvise, then calls SuppressFinalize so the garbage
        /// collector does not run a finalizer for this instance afterwards.
        /// </summary>
        public void Dispose()
        {
            this.Unadvise();
            global::System.GC.SuppressFinalize(this);
        }
    }
    /// <summary>
    /// Sink helper for the TTS events: the provider advises one instance per subscribed handler,
    /// and each instance holds exactly one non-null delegate, the one for the event it was created
    /// for.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _DTTSEvents_SinkHelper : global::TTSLib._DTTSEvents
    {
        /// <summary>
        /// One delegate field per event; the provider sets only the field for the event being
        /// subscribed and leaves the other five null.
        /// </summary>
        public global::TTSLib._DTTSEvents_SpeechStartedEventHandler m_SpeechStartedDelegate;
        public global::TTSLib._DTTSEvents_SpeechStoppedEventHandler m_SpeechStoppedDelegate;
        public global::TTSLib._DTTSEvents_BookMarkEventHandler m_BookMarkDelegate;
        public global::TTSLib._DTTSEvents_WordPositionEventHandler m_WordPositionDelegate;
        public global::TTSLib._DTTSEvents_Mp3ConversionEventHandler m_Mp3ConversionDelegate;
        public global::TTSLib._DTTSEvents_VisemeEventHandler m_VisemeDelegate;
#pragma warning disable 414
        /// <summary>
        /// Cookie from Advise, read back by the provider when it unadvises this sink; compiler
        /// warning 414 is suppressed around the field.
        /// </summary>
        public int m_dwCookie = 0;
#pragma warning restore 414

        /// <summary>
        /// The COM source calls every advised sink for each event. With one SpeechStarted sink and
        /// one Viseme sink, both receive a SpeechStarted call, and the null check makes the Viseme
        /// sink ignore it.
        /// </summary>
        public void SpeechStarted(object StreamNumber)
        {
            if (m_SpeechStartedDelegate != null) m_SpeechStartedDelegate(StreamNumber);
        }

        public void SpeechStopped(object StreamNumber)
        {
            if (m_SpeechStoppedDelegate != null) m_SpeechStoppedDelegate(StreamNumber);
        }

        /// <summary>
        /// The stream number and location are forwarded unchanged; the sink applies no conversion.
        /// </summary>
        public void BookMark(object StreamNumber, int Location)
        {
            if (m_BookMarkDelegate != null) m_BookMarkDelegate(StreamNumber, Location);
        }

        public void WordPosition(object StreamNumber, int Location)
        {
            if (m_WordPositionDelegate != null) m_WordPositionDelegate(StreamNumber, Location);
        }

        /// <summary>
        /// The two file-name strings, the duration as a double and the version number are passed
        /// through exactly as the source delivers them.
        /// </summary>
        public void Mp3Conversion(object StreamNumber, string MP3FileName, string VisemeFileName, double msDuration, int FileVersion)
        {
            if (m_Mp3ConversionDelegate != null) m_Mp3ConversionDelegate(StreamNumber, MP3FileName, VisemeFileName, msDuration, FileVersion);
        }

        /// <summary>
        /// All five values go to the handler in the order the source supplies them, so the handler
        /// sees the source's own positions and durations.
        /// </summary>
        public void Viseme(object StreamNumber, int msPosition, int Duration, int VisemeType, int sequenceNumber)
        {
            if (m_VisemeDelegate != null) m_VisemeDelegate(StreamNumber, msPosition, Duration, VisemeType, sequenceNumber);
        }

        /// <summary>
        /// Every field is cleared explicitly; the provider then sets the cookie and one delegate
        /// after Advise returns.
        /// </summary>
        internal _DTTSEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_SpeechStartedDelegate = null;
            m_SpeechStoppedDelegate = null;
            m_BookMarkDelegate = null;
            m_WordPositionDelegate = null;
            m_Mp3ConversionDelegate = null;
            m_VisemeDelegate = null;
        }
    }
    internal sealed partial class _DTTSEvents_EventProvider : global::TTSLib._DTTSEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// Holds the same three pieces of state as the insert-marks provider: the container, the
        /// sink list and the connection point. The list and the connection point are both null
        /// before the first subscription and again after the last removal.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Called lazily by each event's add accessor whenever no connection point is held.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            // As in the other provider, this fixed 16-byte Guid must equal the events interface ID
            // of the source.
            global::System.Guid tmp2 = new global::System.Guid(new byte[] { 0x02, 0x4f, 0x19, 0x9b, 0x5a, 0xc5, 0xd0, 0x11, 0x9c, 0x97, 0x44, 0x45, 0x53, 0x54, 0x00, 0x00 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmp2, out tmp);
            this.m_ConnectionPoint = (global::System.Runtime.InteropServices.ComTypes.IConnectionPoint)tmp;
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }

        /// <summary>
        /// SpeechStarted and the five events after it share one connection point and one sink list.
        /// Their add and remove accessors differ only in which delegate field of the sink they set
        /// or compare.
        /// </summary>
        public event global::TTSLib._DTTSEvents_SpeechStartedEventHandler SpeechStarted
        {
            add
            {
                // Locking the provider instance serializes adds and removes across all six events,
                // because they all change the same list and connection point.
                lock (this)
                {
                    // Init runs on the first subscription to any event, and again on the first
                    // subscription after the last handler was removed.
                    if (this.m_ConnectionPoint == null) Init();
                    // A new sink is made for every handler, even when the same delegate is added
                    // twice, so each subscription gets its own Advise call and cookie.
                    global::TTSLib._DTTSEvents_SinkHelper eventSink = new global::TTSLib._DTTSEvents_SinkHelper();
                    int cookie = 0;
                    // Advise registers the sink with the COM source; if it throws, the sink is
                    // never added to the list, so nothing has to be undone.
                    this.m_ConnectionPoint.Advise(eventSink, out cookie);
                    // The cookie is stored on the sink so that remove can pass it to Unadvise.
                    eventSink.m_dwCookie = cookie;
                    eventSink.m_SpeechStartedDelegate = value;
                    // The list keeps the sink reachable and lets remove find it by its delegate.
                    this.m_aEventSinkHelpers.Add(eventSink);
                }
            }
            // Finds the first sink whose SpeechStarted delegate equals the handler, unadvises it
            // and stops. A handler that was never added, or a null value, leaves all state
            // unchanged.
            remove
            {
                lock (this)
                {
                    // A null list means nothing is subscribed, so there is nothing to remove.
                    if (this.m_aEventSinkHelpers != null)
                    {
                        // The count is taken before any removal, and this earlier count decides
                        // whether the connection point is released.
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; ++index)
                        {
                            global::TTSLib._DTTSEvents_SinkHelper eventSink = (global::TTSLib._DTTSEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Delegate Equals compares the target and the method list, so a new
                            // delegate built from the same method and instance matches the one
                            // that was subscribed.
                            if (eventSink.m_SpeechStartedDelegate != null && eventSink.m_SpeechStartedDelegate.Equals(value))
                            {
                                // The loop breaks right after this removal, so the shifted indices
                                // never affect the iteration.
                                m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise with the stored cookie stops the source from calling
                                // this sink.
                                m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                                // The count covers sinks of every event, since the list is shared.
                                // With one SpeechStarted sink and one Viseme sink, count is 2, so
                                // removing SpeechStarted keeps the connection point. With a single
                                // sink, count is 1, the list is now empty, and the lines below
                                // release the connection point.
                                if (count > 1) break;
                                // ReleaseComObject drops the runtime wrapper's reference to the
                                // connection point immediately rather than waiting for garbage
                                // collection.
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Clearing both fields returns the provider to its initial state,
                                // so the next add on any event runs Init again.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same add and remove pattern as SpeechStarted, but the handler goes into the sink's
        /// SpeechStopped field and removal compares that field.
        /// </summary>
        public event global::TTSLib._DTTSEvents_SpeechStoppedEventHandler SpeechStopped
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null) Init();
                    global::TTSLib._DTTSEvents_SinkHelper eventSink = new global::TTSLib._DTTSEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(eventSink, out cookie);
                    eventSink.m_dwCookie = cookie;
                    eventSink.m_SpeechStoppedDelegate = value;
                    this.m_aEventSinkHelpers.Add(eventSink);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; ++index)
                        {
                            global::TTSLib._DTTSEvents_SinkHelper eventSink = (global::TTSLib._DTTSEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (eventSink.m_SpeechStoppedDelegate != null && eventSink.m_SpeechStoppedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                                if (count > 1) break;
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern; the handler is stored in and matched against the sink's BookMark field and
        /// receives a stream number and an int location.
        /// </summary>
        public event global::TTSLib._DTTSEvents_BookMarkEventHandler BookMark
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null) Init();
                    global::TTSLib._DTTSEvents_SinkHelper eventSink = new global::TTSLib._DTTSEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(eventSink, out cookie);
                    eventSink.m_dwCookie = cookie;
                    eventSink.m_BookMarkDelegate = value;
                    this.m_aEventSinkHelpers.Add(eventSink);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; ++index)
                        {
                            global::TTSLib._DTTSEvents_SinkHelper eventSink = (global::TTSLib._DTTSEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (eventSink.m_BookMarkDelegate != null && eventSink.m_BookMarkDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                                if (count > 1) break;
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, applied to the WordPosition field of each sink.
        /// </summary>
        public event global::TTSLib._DTTSEvents_WordPositionEventHandler WordPosition
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null) Init();
                    global::TTSLib._DTTSEvents_SinkHelper eventSink = new global::TTSLib._DTTSEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(eventSink, out cookie);
                    eventSink.m_dwCookie = cookie;
                    eventSink.m_WordPositionDelegate = value;
                    this.m_aEventSinkHelpers.Add(eventSink);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; ++index)
                        {
                            global::TTSLib._DTTSEvents_SinkHelper eventSink = (global::TTSLib._DTTSEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (eventSink.m_WordPositionDelegate != null && eventSink.m_WordPositionDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                                if (count > 1) break;
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, applied to the Mp3Conversion field; its handlers receive two file names, a
        /// duration and a version.
        /// </summary>
        public event global::TTSLib._DTTSEvents_Mp3ConversionEventHandler Mp3Conversion
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null) Init();
                    global::TTSLib._DTTSEvents_SinkHelper eventSink = new global::TTSLib._DTTSEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(eventSink, out cookie);
                    eventSink.m_dwCookie = cookie;
                    eventSink.m_Mp3ConversionDelegate = value;
                    this.m_aEventSinkHelpers.Add(eventSink);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; ++index)
                        {
                            global::TTSLib._DTTSEvents_SinkHelper eventSink = (global::TTSLib._DTTSEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (eventSink.m_Mp3ConversionDelegate != null && eventSink.m_Mp3ConversionDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                                if (count > 1) break;
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, applied to the Viseme field; removing the last sink of any event releases
        /// the shared connection point.
        /// </summary>
        public event global::TTSLib._DTTSEvents_VisemeEventHandler Viseme
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null) Init();
                    global::TTSLib._DTTSEvents_SinkHelper eventSink = new global::TTSLib._DTTSEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(eventSink, out cookie);
                    eventSink.m_dwCookie = cookie;
                    eventSink.m_VisemeDelegate = value;
                    this.m_aEventSinkHelpers.Add(eventSink);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; ++index)
                        {
                            global::TTSLib._DTTSEvents_SinkHelper eventSink = (global::TTSLib._DTTSEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (eventSink.m_VisemeDelegate != null && eventSink.m_VisemeDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                                if (count > 1) break;
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Only stores the container; no COM call is made until the first handler is added.
        /// </summary>
        public _DTTSEvents_EventProvider(object container)
        {
            // The cast queries the object for IConnectionPointContainer and throws
            // InvalidCastException if the object does not support it.
            this.m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Calls Unadvise to drop the subscriptions, then suppresses finalization for this
        /// instance.
        /// </summary>
        public void Dispose()
        {
            this.Unadvise();
            global::System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore CS1591
