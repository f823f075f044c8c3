namespace ACCESSIBLEHTMLLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Outgoing events of the HTML reader control; the sink helper and the wrapper's multicaster
    /// implement it. DispIds follow the declaration order of the sink's methods.
    /// </summary>
    [ComImport]
    [Guid("6AE7EFCF-AC72-11D2-A7E1-00104B2BA6DC")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IAccessibleHTMLCtrlEvents
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DocumentComplete([MarshalAs(UnmanagedType.BStr)] string url);

        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Event([MarshalAs(UnmanagedType.BStr)] string eventName);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SpeechStopped();

        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void EnableBack(int enableFlag);

        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void EnableForward(int enableFlag);
    }

    [ComVisible(false)]
    public delegate void _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler([MarshalAs(UnmanagedType.BStr)] string url);

    [ComVisible(false)]
    public delegate void _IAccessibleHTMLCtrlEvents_EventEventHandler([MarshalAs(UnmanagedType.BStr)] string eventName);

    [ComVisible(false)]
    public delegate void _IAccessibleHTMLCtrlEvents_SpeechStoppedEventHandler();

    [ComVisible(false)]
    public delegate void _IAccessibleHTMLCtrlEvents_EnableBackEventHandler(int enableFlag);

    [ComVisible(false)]
    public delegate void _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler(int enableFlag);

    [ComEventInterface(typeof(_IAccessibleHTMLCtrlEvents), typeof(_IAccessibleHTMLCtrlEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _IAccessibleHTMLCtrlEvents_Event
    {
        event _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler DocumentComplete;
        event _IAccessibleHTMLCtrlEvents_EventEventHandler Event;
        event _IAccessibleHTMLCtrlEvents_SpeechStoppedEventHandler SpeechStopped;
        event _IAccessibleHTMLCtrlEvents_EnableBackEventHandler EnableBack;
        event _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler EnableForward;
    }

    /// <summary>
    /// The provider's add_/remove_ pairs serve as the accessors of the event interface.
    /// </summary>
    internal sealed partial class _IAccessibleHTMLCtrlEvents_EventProvider
    {
        event _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler _IAccessibleHTMLCtrlEvents_Event.DocumentComplete { add { add_DocumentComplete(value); } remove { remove_DocumentComplete(value); } }
        event _IAccessibleHTMLCtrlEvents_EventEventHandler _IAccessibleHTMLCtrlEvents_Event.Event { add { add_Event(value); } remove { remove_Event(value); } }
        event _IAccessibleHTMLCtrlEvents_SpeechStoppedEventHandler _IAccessibleHTMLCtrlEvents_Event.SpeechStopped { add { add_SpeechStopped(value); } remove { remove_SpeechStopped(value); } }
        event _IAccessibleHTMLCtrlEvents_EnableBackEventHandler _IAccessibleHTMLCtrlEvents_Event.EnableBack { add { add_EnableBack(value); } remove { remove_EnableBack(value); } }
        event _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler _IAccessibleHTMLCtrlEvents_Event.EnableForward { add { add_EnableForward(value); } remove { remove_EnableForward(value); } }
    }

    /// <summary>
    /// The properties of IAccessibleHTMLCtrl and the events of the control.
    /// </summary>
    public partial class AccessibleHTMLCtrlClass
    {
        [DispId(1)]
        public virtual extern string HTML { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(3)]
        public virtual extern string HighlightWordBackground { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(4)]
        public virtual extern string HighlightWordForeground { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(8)]
        public virtual extern int ScrollBars { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] set; }
        
        [DispId(9)]
        public virtual extern int Border { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] set; }
        
        [DispId(10)]
        public virtual extern int ResizeParent { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] set; }
        
        [DispId(12)]
        public virtual extern object EventData { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] [return: MarshalAs(UnmanagedType.Struct)] get; }
        
        [DispId(13)]
        public virtual extern string _FramesHTML { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(15)]
        public virtual extern string InitialFocus { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(17)]
        public virtual extern int AutoSpan { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] set; }
        
        [DispId(23)]
        public virtual extern string HighlightSentenceForeground { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(24)]
        public virtual extern string HighlightSentenceBackground { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(26)]
        public virtual extern short Zoom { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] set; }
        
        [SpecialName]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_Global([MarshalAs(UnmanagedType.BStr)] string name);

        [SpecialName]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Global([MarshalAs(UnmanagedType.BStr)] string name, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        public virtual extern event _IAccessibleHTMLCtrlEvents_DocumentCompleteEventHandler DocumentComplete;
        /// <summary>
        /// The Event method of IAccessibleHTMLCtrlUI is implemented explicitly, so this name is the event's.
        /// </summary>
        public virtual extern event _IAccessibleHTMLCtrlEvents_EventEventHandler Event;
        public virtual extern event _IAccessibleHTMLCtrlEvents_SpeechStoppedEventHandler SpeechStopped;
        public virtual extern event _IAccessibleHTMLCtrlEvents_EnableBackEventHandler EnableBack;
        public virtual extern event _IAccessibleHTMLCtrlEvents_EnableForwardEventHandler EnableForward;
    }
}
