/*
 * Declares managed bindings for a COM spell-checking component that records misspellings by page
 * and character position, along with the plumbing for receiving its events. SpellBaseClass and
 * misspellingClass are COM-created classes whose extern members the runtime forwards to the native
 * object. _DSpellBase and IMisspelling are the dispatch interfaces those members are reached
 * through. The event provider takes a connection-point container in its constructor, and Init then
 * finds the connection point and prepares a list of sink helpers. Each sink helper is an object
 * exposing _DSpellBaseEvents to COM and carries an integer cookie.
 */
namespace SPELLBASELib
{
    /// <summary>
    /// With ClassInterfaceType.None, COM sees this sink only through the interfaces it implements
    /// (here _DSpellBaseEvents), and FHidden keeps it out of type-library browsers.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _DSpellBaseEvents_SinkHelper : _DSpellBaseEvents
    {
        /// <summary>
        /// Public so the event provider and other code in the assembly can read and store it per
        /// sink; it starts at zero.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly can create sinks; the cookie is reset to zero
        /// here.
        /// </summary>
        internal _DSpellBaseEvents_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }

    internal sealed partial class _DSpellBaseEvents_EventProvider : _DSpellBaseEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Reads m_ConnectionPointContainer, so it must run after the constructor has set that
        /// field. Until it runs, m_ConnectionPoint and m_aEventSinkHelpers stay null.
        /// </summary>
        private void Init()
        {
            // Starts as null and is filled through the out parameter of FindConnectionPoint.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnPoint = null;
            // The Guid(byte[]) constructor needs exactly 16 bytes; the resulting identifier tells
            // the container which outgoing interface's connection point to return.
            System.Guid g = new System.Guid(new byte[] { 233, 188, 186, 81, 219, 109, 204, 76, 182, 76, 34, 98, 223, 17, 234, 13 });
            // ComTypes.IConnectionPointContainer declares FindConnectionPoint as void, so a
            // failing HRESULT from the container surfaces as an exception, not a null connection
            // point.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pConnPoint);

            m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)pConnPoint;
            // A fresh, empty list each time Init runs, so any sink helpers held before are dropped
            // from this provider's tracking.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Only stores the container; nothing is looked up here, which leaves the connection-point
        /// search to Init.
        /// </summary>
        public _DSpellBaseEvents_EventProvider(object pContainer)
        {
            // For a COM object this cast performs a QueryInterface and throws InvalidCastException
            // if the object has no connection-point container; a null argument passes through as
            // null.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pContainer;
        }

        /// <summary>
        /// Calls Unadvise before GC.SuppressFinalize, so finalization is turned off only once
        /// Unadvise has returned without throwing.
        /// </summary>
        public void Dispose()
        {
            Unadvise();
            // Tells the runtime not to run a finalizer for this instance after explicit disposal.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Set once by the constructor; Init relies on it being non-null.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Untyped list created by Init; entries are meant to be sink helpers, and nothing in this
        /// type checks their type.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Holds the result of FindConnectionPoint from Init; null before Init runs.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    }

    /// <summary>
    /// Dispatch-only COM interface: calls go through IDispatch::Invoke using the DispIds below, so
    /// those ids, not the method names or order, bind each call.
    /// </summary>
    [System.Runtime.InteropServices.Guid("D233C247-573F-48B5-8E6F-4C9FED46040E")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport]
    public interface IMisspelling
    {
        /// <summary>
        /// Takes an occurrence index and returns an int marshaled straight from the dispatch
        /// result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        int getPage(int nOccurrence);
        /// <summary>
        /// Uses the same occurrence-index argument as getPage, with DispId 6.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        int getPosition(int nOccurrence);
    }

    [System.Runtime.InteropServices.Guid("34E7E898-26FF-4D45-826C-0A04A650B806")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfaces("SPELLBASELib._DSpellBaseEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.ComImport]
    public partial class SpellBaseClass : SPELLBASELib._DSpellBase, SPELLBASELib.SpellBase, SPELLBASELib._DSpellBaseEvents_Event
    {
        /// <summary>
        /// A ComImport class with the GUID above, so `new SpellBaseClass()` asks COM to create the
        /// native object, and every extern member here is forwarded to it by the runtime.
        /// ComSourceInterfaces names _DSpellBaseEvents as the event source in a
        /// double-null-terminated list, and FControl marks the class as a control in the type
        /// library.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual extern void Clear();
        /// <summary>
        /// The misspelling text is marshaled as a COM BSTR; the page number and character position
        /// go through unchanged as 32-bit ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        public virtual extern void AddMisspelling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling, int pageNumber, int charPosition);
        /// <summary>
        /// The result comes back as an IDispatch pointer wrapped in a plain object, so callers must
        /// cast it to the interface they need before use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object GetFirstMisspelling();
        /// <summary>
        /// Returns an IDispatch-backed object like GetFirstMisspelling; its shape and null handling
        /// are decided by the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object GetNextMisspelling();
        /// <summary>
        /// Each of the page methods in this group passes only a page number and returns nothing;
        /// any range checking happens on the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        public virtual extern void ClearPage(int pageNumber);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(7)]
        public virtual extern void InsertPage(int pageNumber);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        public virtual extern void RemovePage(int pageNumber);
        /// <summary>
        /// Looks up by misspelling text, sent as a BSTR, and returns an IDispatch-backed object, as
        /// GetFirstMisspelling does.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object GetMisspelling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling);
        /// <summary>
        /// Pairs with GetPageWordCount (DispId 15), which reads a page's word count back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(12)]
        public virtual extern void SetPageWordCount(int pageNumber, int wordCount);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(13)]
        public virtual extern void DeleteMisspelling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling);
        /// <summary>
        /// Same arguments as AddMisspelling, plus an int tag, under its own DispId of 14.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(14)]
        public virtual extern void AddMisspellingEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling, int pageNumber, int charPosition, int tag);
        /// <summary>
        /// Returns the int produced by the dispatch call with DispId 15 for the given page.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        public virtual extern int GetPageWordCount(int pageNumber);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        public virtual extern int GetPageMisspellingCount(int pageNumber);
        /// <summary>
        /// Extends AddMisspellingEx with an int lang; DeleteMisspellingLang takes the same text and
        /// lang pair.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(17)]
        public virtual extern void AddMisspellingLang([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling, int pageNumber, int charPosition, int tag, int lang);
        /// <summary>
        /// The lang argument distinguishes this from DeleteMisspelling (DispId 13), which takes
        /// only the text.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(18)]
        public virtual extern void DeleteMisspellingLang([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling, int lang);
    }
    [System.Runtime.InteropServices.Guid("061F72BC-B216-4038-893F-C2CE6D16AE7A")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.ComImport]
    public partial interface _DSpellBase
    {
        /// <summary>
        /// Dispatch interface implemented by SpellBaseClass. Keep each DispId here identical to the
        /// matching member on the class, because calls made through this interface are bound by
        /// those ids and a mismatch would call the wrong native member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        void Clear();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        void AddMisspelling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling, int pageNumber, int charPosition);
        /// <summary>
        /// As on the class, the IDispatch result is exposed as object and must be cast by the
        /// caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object GetFirstMisspelling();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object GetNextMisspelling();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        void ClearPage(int pageNumber);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(7)]
        void InsertPage(int pageNumber);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        void RemovePage(int pageNumber);
        /// <summary>
        /// Takes the misspelling text as a BSTR and returns the found item as an IDispatch-backed
        /// object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object GetMisspelling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(12)]
        void SetPageWordCount(int pageNumber, int wordCount);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(13)]
        void DeleteMisspelling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(14)]
        void AddMisspellingEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling, int pageNumber, int charPosition, int tag);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        int GetPageWordCount(int pageNumber);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        int GetPageMisspellingCount(int pageNumber);
        /// <summary>
        /// Five arguments in this order: text, page number, character position, tag, lang; the
        /// dispatch call is positional, so reordering would misroute values.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(17)]
        void AddMisspellingLang([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling, int pageNumber, int charPosition, int tag, int lang);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(18)]
        void DeleteMisspellingLang([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string misspelling, int lang);
    }
    /// <summary>
    /// Creatable COM class with this GUID. It implements IMisspelling, so objects of this type
    /// answer getPage and getPosition through DispIds 5 and 6.
    /// </summary>
    [System.Runtime.InteropServices.Guid("C62E7D4A-6049-4380-98A3-EB4C8AF002A0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImport]
    public class misspellingClass : IMisspelling, misspelling
    {
        /// <summary>
        /// Same DispId (5) and signature as IMisspelling.getPage, which this extern member
        /// implements by forwarding to the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        public virtual extern int getPage(int nOccurrence);
        /// <summary>
        /// Same DispId (6) and signature as IMisspelling.getPosition. If the ids here and in the
        /// interface ever differ, calls through the two routes would reach different native
        /// members.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        public virtual extern int getPosition(int nOccurrence);
    }
}
