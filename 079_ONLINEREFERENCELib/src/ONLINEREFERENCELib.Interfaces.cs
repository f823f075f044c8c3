namespace ONLINEREFERENCELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("1EE2A6E1-1E8A-4366-B64C-977F00CD0FEE"), CoClass(typeof(HyperlinksClass))]
    public interface Hyperlinks : IHyperlinks
    {
    }

    [ComImport, Guid("E3C28AF0-4809-4C68-9612-536ACEED34B0"), CoClass(typeof(ReferenceSiteClass))]
    public interface ReferenceSite : IReferenceSite
    {
    }

    [ComImport, Guid("6A917C1C-8A28-48EE-A68B-603BBD9EB2C0"), CoClass(typeof(ReferenceSitesClass))]
    public interface ReferenceSites : IReferenceSites
    {
    }

    [ComEventInterface(typeof(_IOnlineReferenceCtrlEvents), typeof(_IOnlineReferenceCtrlEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _IOnlineReferenceCtrlEvents_Event
    {
        event _IOnlineReferenceCtrlEvents_SearchDoneEventHandler SearchDone;
        event _IOnlineReferenceCtrlEvents_GotArticleEventHandler GotArticle;
        event _IOnlineReferenceCtrlEvents_ProgressEventHandler Progress;
        event _IOnlineReferenceCtrlEvents_RequestLoginEventHandler RequestLogin;
    }

    [ComImport, Guid("000C35BE-80D1-487D-ADD5-B4F5FE5C4A93"), CoClass(typeof(articleClass))]
    public interface article : IArticle
    {
    }
    internal sealed partial class _IOnlineReferenceCtrlEvents_EventProvider
    {
        event _IOnlineReferenceCtrlEvents_GotArticleEventHandler _IOnlineReferenceCtrlEvents_Event.GotArticle { add { add_GotArticle(value); } remove { remove_GotArticle(value); } }
        event _IOnlineReferenceCtrlEvents_ProgressEventHandler _IOnlineReferenceCtrlEvents_Event.Progress { add { add_Progress(value); } remove { remove_Progress(value); } }
        event _IOnlineReferenceCtrlEvents_RequestLoginEventHandler _IOnlineReferenceCtrlEvents_Event.RequestLogin { add { add_RequestLogin(value); } remove { remove_RequestLogin(value); } }
        event _IOnlineReferenceCtrlEvents_SearchDoneEventHandler _IOnlineReferenceCtrlEvents_Event.SearchDone { add { add_SearchDone(value); } remove { remove_SearchDone(value); } }
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _IOnlineReferenceCtrlEvents_EventProvider
    {
        ~_IOnlineReferenceCtrlEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_IOnlineReferenceCtrlEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    /// <summary>
    /// The control's own interface, with the ReferenceSites property its wrapper forwards
    /// (DispId 1). The files hold no IID for it, so the one here is this declaration's own, and
    /// it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("6FC7B0F9-89A3-48F4-AAA7-2E185992D1E4"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IOnlineReferenceCtrl
    {
        [DispId(1)]
        ReferenceSites ReferenceSites { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, Guid("6FC7B0F9-89A3-48F4-AAA7-2E185992D1E4"), CoClass(typeof(OnlineReferenceCtrlClass))]
    public interface OnlineReferenceCtrl : IOnlineReferenceCtrl, _IOnlineReferenceCtrlEvents_Event
    {
    }

    [ComImport, Guid("7E180733-F905-47C6-B731-CB67E4D3000F"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ComSourceInterfaces("ONLINEREFERENCELib._IOnlineReferenceCtrlEvents\0\0")]
    public class OnlineReferenceCtrlClass : IOnlineReferenceCtrl, OnlineReferenceCtrl, _IOnlineReferenceCtrlEvents_Event
    {
        [DispId(1)]
        public virtual extern ReferenceSites ReferenceSites { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        public virtual extern event _IOnlineReferenceCtrlEvents_SearchDoneEventHandler SearchDone;
        public virtual extern event _IOnlineReferenceCtrlEvents_GotArticleEventHandler GotArticle;
        public virtual extern event _IOnlineReferenceCtrlEvents_ProgressEventHandler Progress;
        public virtual extern event _IOnlineReferenceCtrlEvents_RequestLoginEventHandler RequestLogin;
    }
}
