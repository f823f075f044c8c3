/*
 * Declares managed views of COM dispatch interfaces and one creatable COM class so .NET code can
 * call an external integration component and take its callbacks. Each type is marked ComImport
 * with a fixed GUID, so the runtime matches it to the COM side by identifier rather than by name.
 * Every member is invoked through IDispatch by its DispId. _DAppIntegrationEvents lists a callback
 * set, and the delegates at the end mirror those callbacks one for one.
 */
namespace APPLICATIONINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The GUID is the interface identifier used when the runtime queries the COM object, so
    /// changing it breaks the binding. InterfaceIsIDispatch means calls go through
    /// IDispatch::Invoke, so the DispId values, not the member order, select the remote method.
    /// </summary>
    [Guid("2ECF6980-0CD4-11D1-B5D2-00A0248C52EC"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface IAppIntegrationObject
    {
        /// <summary>
        /// The result comes back as a BSTR and is converted to a managed string. DispIds here start
        /// at 4, and each number must stay exactly as the server defines it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)][DispId(4)]
        string GetTextChunk(int nChunkNum);
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void HighlightText(int nStart, int nLength, int nColor);
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void UnhighlightText(int nStart, int nLength);
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool CheckTextDatabase();
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ScrollWindow(int nStart, int nLength, int nScrollMode);
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ActivateApplication();
        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ReloadTextDatabase();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        void DisconnectApplication();
    }

    /// <summary>
    /// Constructing this class creates the COM object registered under this CLSID.
    /// ClassInterfaceType.None stops the runtime from generating a class interface, so the object
    /// is reached only through the interfaces it lists.
    /// </summary>
    [Guid("F13DC722-10D2-11D2-B890-00104B2BA6E6"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport]
    public class IE40APPINTEGRATIONClass : IIE40IntegrationObject, IE40APPINTEGRATION
    {
        /// <summary>
        /// Each extern virtual member has no managed body. The call is forwarded to the underlying
        /// COM object with the same DispIds that IIE40IntegrationObject declares.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Disconnect(int nHWND);
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void WindowScrolled(int nHWND, int nSubDoc);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern void WindowResized();
    }

    /// <summary>
    /// DispIds 1 to 3 match the members of IE40APPINTEGRATIONClass, so a call through either type
    /// reaches the same dispatch member.
    /// </summary>
    [Guid("F13DC721-10D2-11D2-B890-00104B2BA6E6"), ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IIE40IntegrationObject
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void Disconnect(int nHWND);
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void WindowScrolled(int nHWND, int nSubDoc);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void WindowResized();
    }

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("A445C4C8-09C8-11D1-B5D2-00A0248C52EC"), ComImport]
    public partial interface _DAppIntegration
    {
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetApplicationLocation(int nAppTypeID, [MarshalAs(UnmanagedType.BStr)] string sLocation);
        /// <summary>
        /// The result is marshaled as an IDispatch pointer and surfaces as a runtime-callable
        /// wrapper typed object. It can be cast to a dispatch interface such as
        /// IAppIntegrationObject when the object supports it.
        /// </summary>
        [DispId(4)][return: MarshalAs(UnmanagedType.IDispatch)][MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object GetApplicationInstance(int nAppID);
        [return: MarshalAs(UnmanagedType.BStr)][MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        string GetApplicationLocation(int nAppTypeID);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)][DispId(6)]
        object FindApplication(int nAppType, bool bStartIfNecessary, [MarshalAs(UnmanagedType.BStr)] string sParentAppLocation);
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetLanguage(int nLangID);
    }

    /// <summary>
    /// A sink implementing this interface is matched by this GUID and invoked by these DispIds. Any
    /// mismatch means its methods are never reached.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("A445C4C9-09C8-11D1-B5D2-00A0248C52EC"), ComImport]
    public interface _DAppIntegrationEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void NewPageEvent(int nAppID);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void ApplicationNotFoundEvent(int nAppTypeID);
        /// <summary>
        /// The application object arrives as an IDispatch pointer, unlike the other callbacks here,
        /// which pass an integer id.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ApplicationStartedEvent([MarshalAs(UnmanagedType.IDispatch)] object pAppObject);
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SelectionEvent(int nAppID, int nStart, int nLength);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void StopReadingEvent();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void ChangedPageEvent(int nAppID);
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ApplicationActivatedEvent(int nAppID);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void ApplicationClosedEvent(int nAppID);
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PauseOrResumeReadingEvent();
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of COM exposure. Each mirrors the parameters of
    /// the same-named method in _DAppIntegrationEvents, so a handler of this type can pass that
    /// callback on unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_ApplicationActivatedEventEventHandler(int nAppID);

    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_ApplicationClosedEventEventHandler(int nAppID);

    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_ApplicationNotFoundEventEventHandler(int nAppTypeID);

    /// <summary>
    /// Keeps the IDispatch marshaling of ApplicationStartedEvent, so the argument is handled the
    /// same way as in the interface method.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_ApplicationStartedEventEventHandler([MarshalAs(UnmanagedType.IDispatch)] object pAppObject);

    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_ChangedPageEventEventHandler(int nAppID);

    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_NewPageEventEventHandler(int nAppID);

    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_PauseOrResumeReadingEventEventHandler();

    /// <summary>
    /// Carries all three SelectionEvent values in the same order: nAppID, then nStart and nLength.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_SelectionEventEventHandler(int nAppID, int nStart, int nLength);

    [ComVisible(false)]
    public delegate void _DAppIntegrationEvents_StopReadingEventEventHandler();
}
