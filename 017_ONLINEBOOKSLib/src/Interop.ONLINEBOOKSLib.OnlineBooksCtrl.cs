/*
 * Declares managed views of a COM component's interfaces, its creatable classes, its outgoing
 * event interface and matching delegates, so .NET code can call the component and handle its
 * callbacks. The interface members and the extern class methods have no managed body; the runtime
 * forwards each call to the COM object. Dual interfaces let the component be reached either
 * through its vtable or through IDispatch by the listed DispIds. The control reports back through
 * _IOnlineBooksCtrlEvents, which the delegates mirror parameter for parameter, and several of
 * those callbacks return values to the component through out and ref parameters.
 */
namespace ONLINEBOOKSLib
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the interface ID used when the runtime queries the COM object for this
    /// interface, so it must match the component exactly.
    /// </summary>
    [ComImport, Guid("CC4BD6ED-AD78-4BEF-B3E8-3A0B0E8F7F77"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IBookSite
    {
        /// <summary>
        /// Declaration order in a ComImport interface fixes the vtable slot each method binds to,
        /// so reordering or inserting members would call the wrong native method; DispIds only
        /// matter for late-bound IDispatch calls. A failed HRESULT from any of these calls surfaces
        /// as a managed exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void LookForBooks();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void TerminateLookForBooks();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void Search([MarshalAs(UnmanagedType.BStr)] string spec);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        void TerminateSearch();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        void DiscardCache();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        void SearchMag([MarshalAs(UnmanagedType.BStr)] string spec);
    }

    /// <summary>
    /// Inheriting IEnumerable lets managed code run foreach over the collection.
    /// </summary>
    [ComImport, Guid("7B871615-3D12-4134-AA17-0AD5AD0B90A4"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IBookSites : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM new-enum identifier. The custom marshaler wraps the
        /// returned IEnumVARIANT as an IEnumerator, and new hides the inherited IEnumerable member
        /// with this marshaled one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove(int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void LookForBooksAll(int maxSessions);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void TerminateLookForBooksAll();
    }

    /// <summary>
    /// The calls on OnlineBooksCtrlClass below are declared against this interface, using the same
    /// DispIds.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("701CE3A4-84D7-47C7-BDD8-E3098DECB096")]
    public interface IOnlineBooksCtrl
    {
        /// <summary>
        /// Each string goes across as a BSTR, and msTimeout is passed to the component unchanged as
        /// a 32-bit integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void DecryptBookshareFile([MarshalAs(UnmanagedType.BStr)] string inputFile, [MarshalAs(UnmanagedType.BStr)] string outputFile, [MarshalAs(UnmanagedType.BStr)] string password, int msTimeout);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        bool IsEncryptedBookshare([MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// Both arguments and the result travel as interface pointers; the returned BookInfos is a
        /// runtime wrapper around the component's object.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        BookInfos RemovePatches([MarshalAs(UnmanagedType.Interface)] BookInfos availablePatches, [MarshalAs(UnmanagedType.Interface)] IPatchIDs installedPatchIDs);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        BookInfos MergeInfos([MarshalAs(UnmanagedType.Interface)] BookInfos arg1, [MarshalAs(UnmanagedType.Interface)] BookInfos arg2);
    }

    /// <summary>
    /// A COM collection of strings with indexed read, count, add, remove and clear.
    /// </summary>
    [ComImport, Guid("4E71A834-D082-41AF-A2C0-90B18289F5E0"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IPatchIDs : IEnumerable
    {
        /// <summary>
        /// Enumerated the same way as IBookSites: DispId -4 plus the enumerator marshaler.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// DispId 0 marks the default member, so late-bound callers can index the collection
        /// directly. The getter returns each entry as a BSTR.
        /// </summary>
        [DispId(0)]
        string this[int index]
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Property and getter carry the same DispId, so IDispatch reads the count as a property
        /// get.
        /// </summary>
        [DispId(1)]
        int Count
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
            get;
        }
        /// <summary>
        /// Takes a single BSTR; what happens on duplicate IDs is up to the component.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        void Add([MarshalAs(UnmanagedType.BStr)] string patchID);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove(int index);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("4FAC63D5-0052-44AF-ACCB-445DA071F981"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("ONLINEBOOKSLib._IOnlineBooksCtrlEvents\0\0")]
    public partial class OnlineBooksCtrlClass : IOnlineBooksCtrl, OnlineBooksCtrl, _IOnlineBooksCtrlEvents_Event
    {
        /// <summary>
        /// Extern with InternalCall: the runtime routes this call to the COM object through
        /// IOnlineBooksCtrl. The signature and DispId must stay identical to that interface member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern void DecryptBookshareFile([MarshalAs(UnmanagedType.BStr)] string inputFile, [MarshalAs(UnmanagedType.BStr)] string outputFile, [MarshalAs(UnmanagedType.BStr)] string password, int msTimeout);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern bool IsEncryptedBookshare([MarshalAs(UnmanagedType.BStr)] string filename);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern BookInfos RemovePatches([MarshalAs(UnmanagedType.Interface)] BookInfos availablePatches, [MarshalAs(UnmanagedType.Interface)] IPatchIDs installedPatchIDs);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern BookInfos MergeInfos([MarshalAs(UnmanagedType.Interface)] BookInfos arg1, [MarshalAs(UnmanagedType.Interface)] BookInfos arg2);
    }

    /// <summary>
    /// Because this is a pure IDispatch interface, the component raises each event through Invoke
    /// with the DispId. The DispId, not the declaration order, picks which method runs.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("6896A9FB-EF63-4A4B-AED7-C678BB64A9A5"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IOnlineBooksCtrlEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void LookForBooksDone([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, int errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMsg);
        /// <summary>
        /// destFileNames is a SAFEARRAY passed by reference, so a handler may replace the array the
        /// component sees afterward.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        void FetchDone([MarshalAs(UnmanagedType.Interface)] bookInfo bookInfo, ref Array destFileNames, int errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMsg);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void LookForBooksProgress([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, int transferred, int downloadSize);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void FetchProgress([MarshalAs(UnmanagedType.Interface)] bookInfo bookInfo, int transferred, int downloadSize);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void SearchDone([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, [MarshalAs(UnmanagedType.Interface)] BookInfos results, int errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMsg);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void SearchProgress([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, int transferred, int downloadSize);
        /// <summary>
        /// All three out parameters must be assigned before the handler returns; the component
        /// reads them once the callback completes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void RequestLogin([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, [MarshalAs(UnmanagedType.BStr)] out string userName, [MarshalAs(UnmanagedType.BStr)] out string password, out bool cancel);
        /// <summary>
        /// With [In, Out] ref, the component's cancel and selectionIndex values reach the handler,
        /// and whatever the handler writes is copied back. For example, setting selectionIndex to 2
        /// returns 2 to the component.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        void RequestFormatSelection([MarshalAs(UnmanagedType.Interface)] bookInfo bookInfo, ref Array formatNames, [In, Out] ref bool cancel, [In, Out] ref int selectionIndex);
        /// <summary>
        /// Same in/out contract as RequestFormatSelection, applied to memberNames.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        void RequestMemberSelection([MarshalAs(UnmanagedType.Interface)] bookInfo bookInfo, ref Array memberNames, [In, Out] ref bool cancel, [In, Out] ref int selectionIndex);
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of COM's view. Each delegate copies the
    /// parameter list of the event method with the same suffix, so handlers can be bound to the
    /// matching event.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_FetchDoneEventHandler([MarshalAs(UnmanagedType.Interface)] bookInfo bookInfo, ref Array destFileNames, int errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMsg);

    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_FetchProgressEventHandler([MarshalAs(UnmanagedType.Interface)] bookInfo bookInfo, int transferred, int downloadSize);

    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_LookForBooksDoneEventHandler([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, int errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMsg);

    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_LookForBooksProgressEventHandler([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, int transferred, int downloadSize);

    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_RequestFormatSelectionEventHandler([MarshalAs(UnmanagedType.Interface)] bookInfo bookInfo, ref Array formatNames, [In, Out] ref bool cancel, [In, Out] ref int selectionIndex);

    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_RequestLoginEventHandler([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, [MarshalAs(UnmanagedType.BStr)] out string userName, [MarshalAs(UnmanagedType.BStr)] out string password, out bool cancel);

    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_RequestMemberSelectionEventHandler([MarshalAs(UnmanagedType.Interface)] bookInfo bookInfo, ref Array memberNames, [In, Out] ref bool cancel, [In, Out] ref int selectionIndex);

    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_SearchDoneEventHandler([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, [MarshalAs(UnmanagedType.Interface)] BookInfos results, int errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMsg);

    [ComVisible(false)]
    public delegate void _IOnlineBooksCtrlEvents_SearchProgressEventHandler([MarshalAs(UnmanagedType.Interface)] BookSite BookSite, int transferred, int downloadSize);

    /// <summary>
    /// Only the integers 0 through 8 cross the COM boundary, so renumbering a member changes which
    /// value the component receives.
    /// </summary>
    public enum __MIDL___MIDL_itf_OnlineBooks_0001_0069_0001
    {
        FIELD_TYPE = 0,
        FIELD_TITLE = 1,
        FIELD_AUTHOR = 2,
        FIELD_DESCRIPTION = 3,
        FIELD_PRODUCTNAME = 4,
        FIELD_PATCHVERSION = 5,
        FIELD_UPGRADABLEVERSIONS = 6,
        FIELD_DATE = 7,
        FIELD_LANGUAGE = 8
    }

    /// <summary>
    /// A creatable coclass with ClassInterface None, so no extra class interface is produced and
    /// its calls go through IBookInfo and bookInfo.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("BCFD7ED5-E58C-4EC1-BCAE-0BC52E28E83F")]
    public class bookInfoClass : IBookInfo, bookInfo
    {
        /// <summary>
        /// Both members take no arguments and return nothing, so results must come back by other
        /// means, such as an exception from a failed HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern void Fetch();
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void TerminateFetch();
    }
}
