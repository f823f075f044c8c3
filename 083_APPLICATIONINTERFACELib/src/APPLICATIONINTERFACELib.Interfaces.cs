namespace APPLICATIONINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("2ECF6980-0CD4-11D1-B5D2-00A0248C52EC"), CoClass(typeof(APPINTEGRATIONOBJEClass))]
    public interface APPINTEGRATIONOBJE : IAppIntegrationObject
    {
    }

    [ComImport, Guid("A445C4C8-09C8-11D1-B5D2-00A0248C52EC"), CoClass(typeof(AppIntegrationClass))]
    public interface AppIntegration : _DAppIntegration, _DAppIntegrationEvents_Event
    {
    }

    [ComImport, Guid("F13DC721-10D2-11D2-B890-00104B2BA6E6"), CoClass(typeof(IE40APPINTEGRATIONClass))]
    public interface IE40APPINTEGRATION : IIE40IntegrationObject
    {
    }

    [ComEventInterface(typeof(_DAppIntegrationEvents), typeof(_DAppIntegrationEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DAppIntegrationEvents_Event
    {
        event _DAppIntegrationEvents_NewPageEventEventHandler NewPageEvent;
        event _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler ApplicationNotFoundEvent;
        event _DAppIntegrationEvents_ApplicationStartedEventEventHandler ApplicationStartedEvent;
        event _DAppIntegrationEvents_SelectionEventEventHandler SelectionEvent;
        event _DAppIntegrationEvents_StopReadingEventEventHandler StopReadingEvent;
        event _DAppIntegrationEvents_ChangedPageEventEventHandler ChangedPageEvent;
        event _DAppIntegrationEvents_ApplicationActivatedEventEventHandler ApplicationActivatedEvent;
        event _DAppIntegrationEvents_ApplicationClosedEventEventHandler ApplicationClosedEvent;
        event _DAppIntegrationEvents_PauseOrResumeReadingEventEventHandler PauseOrResumeReadingEvent;
    }
    internal sealed partial class _DAppIntegrationEvents_EventProvider
    {
        event _DAppIntegrationEvents_ApplicationActivatedEventEventHandler _DAppIntegrationEvents_Event.ApplicationActivatedEvent { add { add_ApplicationActivatedEvent(value); } remove { remove_ApplicationActivatedEvent(value); } }
        event _DAppIntegrationEvents_ApplicationClosedEventEventHandler _DAppIntegrationEvents_Event.ApplicationClosedEvent { add { add_ApplicationClosedEvent(value); } remove { remove_ApplicationClosedEvent(value); } }
        event _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler _DAppIntegrationEvents_Event.ApplicationNotFoundEvent { add { add_ApplicationNotFoundEvent(value); } remove { remove_ApplicationNotFoundEvent(value); } }
        event _DAppIntegrationEvents_ApplicationStartedEventEventHandler _DAppIntegrationEvents_Event.ApplicationStartedEvent { add { add_ApplicationStartedEvent(value); } remove { remove_ApplicationStartedEvent(value); } }
        event _DAppIntegrationEvents_ChangedPageEventEventHandler _DAppIntegrationEvents_Event.ChangedPageEvent { add { add_ChangedPageEvent(value); } remove { remove_ChangedPageEvent(value); } }
        event _DAppIntegrationEvents_NewPageEventEventHandler _DAppIntegrationEvents_Event.NewPageEvent { add { add_NewPageEvent(value); } remove { remove_NewPageEvent(value); } }
        event _DAppIntegrationEvents_PauseOrResumeReadingEventEventHandler _DAppIntegrationEvents_Event.PauseOrResumeReadingEvent { add { add_PauseOrResumeReadingEvent(value); } remove { remove_PauseOrResumeReadingEvent(value); } }
        event _DAppIntegrationEvents_SelectionEventEventHandler _DAppIntegrationEvents_Event.SelectionEvent { add { add_SelectionEvent(value); } remove { remove_SelectionEvent(value); } }
        event _DAppIntegrationEvents_StopReadingEventEventHandler _DAppIntegrationEvents_Event.StopReadingEvent { add { add_StopReadingEvent(value); } remove { remove_StopReadingEvent(value); } }
    }

    public partial class AppIntegrationClass
    {
        public virtual extern event _DAppIntegrationEvents_ApplicationActivatedEventEventHandler ApplicationActivatedEvent;
        public virtual extern event _DAppIntegrationEvents_ApplicationClosedEventEventHandler ApplicationClosedEvent;
        public virtual extern event _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler ApplicationNotFoundEvent;
        public virtual extern event _DAppIntegrationEvents_ApplicationStartedEventEventHandler ApplicationStartedEvent;
        public virtual extern event _DAppIntegrationEvents_ChangedPageEventEventHandler ChangedPageEvent;
        public virtual extern event _DAppIntegrationEvents_NewPageEventEventHandler NewPageEvent;
        public virtual extern event _DAppIntegrationEvents_PauseOrResumeReadingEventEventHandler PauseOrResumeReadingEvent;
        public virtual extern event _DAppIntegrationEvents_SelectionEventEventHandler SelectionEvent;
        public virtual extern event _DAppIntegrationEvents_StopReadingEventEventHandler StopReadingEvent;
    }

    /// <summary>
    /// The properties the wrapper forwards, with its DispIds.
    /// </summary>
    public partial interface _DAppIntegration
    {
        [DispId(1)]
        bool ActiveAccessibilityInstalled { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] set; }

        [DispId(2)]
        int StartupTimeout { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] set; }
    }

    public partial class AppIntegrationClass
    {
        [DispId(1)]
        public virtual extern bool ActiveAccessibilityInstalled { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] set; }

        [DispId(2)]
        public virtual extern int StartupTimeout { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] set; }
    }
}
