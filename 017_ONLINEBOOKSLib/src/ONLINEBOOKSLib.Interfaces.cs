namespace ONLINEBOOKSLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("83D5262E-C9E4-451D-B594-92542A5D5045"), CoClass(typeof(BookInfosClass))]
    public interface BookInfos : IBookInfos
    {
    }

    [ComImport, Guid("CC4BD6ED-AD78-4BEF-B3E8-3A0B0E8F7F77"), CoClass(typeof(BookSiteClass))]
    public interface BookSite : IBookSite
    {
    }

    [ComImport, Guid("7B871615-3D12-4134-AA17-0AD5AD0B90A4"), CoClass(typeof(BookSitesClass))]
    public interface BookSites : IBookSites
    {
    }

    [ComImport, Guid("701CE3A4-84D7-47C7-BDD8-E3098DECB096"), CoClass(typeof(OnlineBooksCtrlClass))]
    public interface OnlineBooksCtrl : IOnlineBooksCtrl, _IOnlineBooksCtrlEvents_Event
    {
    }

    [ComEventInterface(typeof(_IOnlineBooksCtrlEvents), typeof(_IOnlineBooksCtrlEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _IOnlineBooksCtrlEvents_Event
    {
        event _IOnlineBooksCtrlEvents_LookForBooksDoneEventHandler LookForBooksDone;
        event _IOnlineBooksCtrlEvents_FetchDoneEventHandler FetchDone;
        event _IOnlineBooksCtrlEvents_LookForBooksProgressEventHandler LookForBooksProgress;
        event _IOnlineBooksCtrlEvents_FetchProgressEventHandler FetchProgress;
        event _IOnlineBooksCtrlEvents_SearchDoneEventHandler SearchDone;
        event _IOnlineBooksCtrlEvents_SearchProgressEventHandler SearchProgress;
        event _IOnlineBooksCtrlEvents_RequestLoginEventHandler RequestLogin;
        event _IOnlineBooksCtrlEvents_RequestFormatSelectionEventHandler RequestFormatSelection;
        event _IOnlineBooksCtrlEvents_RequestMemberSelectionEventHandler RequestMemberSelection;
    }

    [ComImport, Guid("29A01F90-A2A9-400F-B70D-CF0C181CD0D0"), CoClass(typeof(bookInfoClass))]
    public interface bookInfo : IBookInfo
    {
    }
    public partial class OnlineBooksCtrlClass
    {
        public virtual extern event _IOnlineBooksCtrlEvents_FetchDoneEventHandler FetchDone;
        public virtual extern event _IOnlineBooksCtrlEvents_FetchProgressEventHandler FetchProgress;
        public virtual extern event _IOnlineBooksCtrlEvents_LookForBooksDoneEventHandler LookForBooksDone;
        public virtual extern event _IOnlineBooksCtrlEvents_LookForBooksProgressEventHandler LookForBooksProgress;
        public virtual extern event _IOnlineBooksCtrlEvents_RequestFormatSelectionEventHandler RequestFormatSelection;
        public virtual extern event _IOnlineBooksCtrlEvents_RequestLoginEventHandler RequestLogin;
        public virtual extern event _IOnlineBooksCtrlEvents_RequestMemberSelectionEventHandler RequestMemberSelection;
        public virtual extern event _IOnlineBooksCtrlEvents_SearchDoneEventHandler SearchDone;
        public virtual extern event _IOnlineBooksCtrlEvents_SearchProgressEventHandler SearchProgress;
    }

    /// <summary>
    /// The event interface declares the login values as out parameters; the sink's own
    /// RequestLogin takes them by ref, and this implementation starts them empty and forwards.
    /// </summary>
    public sealed partial class _IOnlineBooksCtrlEvents_SinkHelper
    {
        void _IOnlineBooksCtrlEvents.RequestLogin(BookSite site, out string userName, out string password, out bool cancel)
        {
            userName = null;
            password = null;
            cancel = false;
            RequestLogin(site, ref userName, ref password, ref cancel);
        }
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _IOnlineBooksCtrlEvents_EventProvider
    {
        ~_IOnlineBooksCtrlEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_IOnlineBooksCtrlEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
