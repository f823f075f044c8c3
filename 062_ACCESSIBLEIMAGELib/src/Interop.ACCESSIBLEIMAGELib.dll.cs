/*
 * Declares managed views of a COM type library. There is one creatable annotation class whose
 * methods have no managed bodies and are forwarded by the runtime to the COM object. There is one
 * IDispatch event interface raised by the image control, and one delegate for each of its events.
 * Arguments cross the boundary as BSTR strings, VARIANT objects, COM interfaces and plain
 * integers, as the MarshalAs attributes dictate. Changing a signature, DispId or attribute
 * therefore changes what the COM side receives.
 */
namespace ACCESSIBLEIMAGELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the class identifier the runtime uses to create the COM object when this class
    /// is constructed. The ComSourceInterfaces string lists event interface names separated by
    /// nulls and ended by a double null, and the runtime hooks the connection point it names.
    /// ClassInterfaceType.None exposes no extra class interface, so callers reach the object only
    /// through the interfaces listed.
    /// </summary>
    [ComImport, Guid("6C07CFC9-27B9-4EAB-BA6B-D2B66F30C469"), ComSourceInterfaces("ACCESSIBLEIMAGELib._IAnnotationEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class annotationClass : IAnnotation, annotation, _IAnnotationEvents_Event
    {
        /// <summary>
        /// Takes a function name as a BSTR and one VARIANT argument, and returns a VARIANT. Being
        /// extern with InternalCall and Runtime, it has no managed body: the runtime forwards the
        /// call to the COM object, and DispId 8 is the number used for late-bound calls.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Execute([MarshalAs(UnmanagedType.BStr)] string fn, [MarshalAs(UnmanagedType.Struct)] object arg);
        /// <summary>
        /// Returns the position as four separate out integers in left, top, right, bottom order,
        /// the same order Move takes them in.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetImagePosition(out int left, out int top, out int right, out int bottom);
        /// <summary>
        /// Both sizes come back through out parameters, so the caller supplies nothing and reads
        /// width and height after the call.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetPreferredImageSize(out int width, out int height);
        /// <summary>
        /// Names the property with a BSTR and returns its value as a VARIANT, so the result may be
        /// any type a VARIANT can hold and must be cast by the caller.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetProperty([MarshalAs(UnmanagedType.BStr)] string propName);
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Move(int left, int top, int right, int bottom);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetFocus();
        /// <summary>
        /// The counterpart of GetProperty: the name is a BSTR and the new value travels as a
        /// VARIANT.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetProperty([MarshalAs(UnmanagedType.BStr)] string propName, [MarshalAs(UnmanagedType.Struct)] object value);
        /// <summary>
        /// DispId -512 is the standard stock Font property number. SpecialName with the let_ prefix
        /// marks a property assignment, and the font goes in only, as an IFontDisp interface
        /// pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-512)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);
        /// <summary>
        /// Takes an int rather than a bool, so the value reaches the COM object as a 32-bit
        /// integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public virtual extern void Show(int Show);
    }

    /// <summary>
    /// InterfaceIsIDispatch makes this a dispinterface. The COM side raises each event through
    /// IDispatch::Invoke by its DispId, so the DispIds, not the method order, must match the
    /// library. FHidden marks it hidden from type browsers.
    /// </summary>
    [ComImport, Guid("57AB68C9-7042-4343-A03D-61A10C0624C6"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IAccessibleImageCtrlEvents
    {
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AnnotationClicked([MarshalAs(UnmanagedType.Interface)] annotation ann);
        /// <summary>
        /// A general event that carries the annotation, an event name as a BSTR, and a VARIANT
        /// argument whose type depends on the event.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        void AnnotationEvent([MarshalAs(UnmanagedType.Interface)] annotation ann, [MarshalAs(UnmanagedType.BStr)] string annEvent, [MarshalAs(UnmanagedType.Struct)] object argument);
        [DispId(19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AnnotationDoubleClicked([MarshalAs(UnmanagedType.Interface)] annotation ann);
        [DispId(20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CursorPosChanged(int newCursorPos);
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DoubleClick(int x, int y);
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DoubleClickImage(int x, int y);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DraggingStarted([MarshalAs(UnmanagedType.Interface)] annotation ann);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DraggingStopped([MarshalAs(UnmanagedType.Interface)] annotation ann);
        /// <summary>
        /// The mouse events pass the button and shift state as 16-bit shorts and the coordinates as
        /// 32-bit ints. Their DispIds are interleaved (2, 3, 10, 11, 5, 6), not sequential.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void MouseDown(short button, short shiftState, int x, int y);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseDownImage(short button, short shiftState, int x, int y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        void MouseMove(short button, short shiftState, int x, int y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
        void MouseMoveImage(short button, short shiftState, int x, int y);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseUp(short button, short shiftState, int x, int y);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseUpImage(short button, short shiftState, int x, int y);
        /// <summary>
        /// Effect is passed by reference in both directions, so a sink may change the drop effect
        /// and the new value is written back to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(18)]
        void OLEDragDrop([MarshalAs(UnmanagedType.Interface)] VBDataObject data, [In, Out] ref int effect, int button, int shift, int x, int y);
        /// <summary>
        /// 0x11 is DispId 17 and OriginChanged's 0x10 is 16, written in hex but numbered in the
        /// same space as the decimal ids. This event adds a state argument that OLEDragDrop lacks.
        /// </summary>
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OLEDragOver([MarshalAs(UnmanagedType.Interface)] VBDataObject data, [In, Out] ref int effect, int button, int shift, int x, int y, int state);
        /// <summary>
        /// PreserveSig keeps a failing HRESULT from this call from being raised as an exception.
        /// The parameters come top first, then left, unlike the x, y order of the mouse events.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OriginChanged([In] int top, [In] int left);
        /// <summary>
        /// Like SpeechStopped and WriteToMagniReaderPageAsyncDone, it carries no arguments, so a
        /// sink learns only that it fired.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(15)]
        void RenderAsyncDone();
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SpeechStopped();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        void WriteToMagniReaderPageAsyncDone();
    }

    /// <summary>
    /// Each delegate below mirrors one event method of _IAccessibleImageCtrlEvents with the same
    /// parameters and marshaling, so a managed handler receives that event's arguments unchanged.
    /// ComVisible(false) keeps the delegates themselves out of what COM sees.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_AnnotationClickedEventHandler([MarshalAs(UnmanagedType.Interface)] annotation ann);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_AnnotationDoubleClickedEventHandler([MarshalAs(UnmanagedType.Interface)] annotation ann);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_AnnotationEventEventHandler([MarshalAs(UnmanagedType.Interface)] annotation ann, [MarshalAs(UnmanagedType.BStr)] string annEvent, [MarshalAs(UnmanagedType.Struct)] object argument);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_CursorPosChangedEventHandler(int newCursorPos);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_DoubleClickEventHandler(int x, int y);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_DoubleClickImageEventHandler(int x, int y);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_DraggingStartedEventHandler([MarshalAs(UnmanagedType.Interface)] annotation ann);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_DraggingStoppedEventHandler([MarshalAs(UnmanagedType.Interface)] annotation ann);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_MouseDownEventHandler(short button, short shiftState, int x, int y);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_MouseDownImageEventHandler(short button, short shiftState, int x, int y);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_MouseMoveEventHandler(short button, short shiftState, int x, int y);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_MouseMoveImageEventHandler(short button, short shiftState, int x, int y);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_MouseUpEventHandler(short button, short shiftState, int x, int y);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_MouseUpImageEventHandler(short button, short shiftState, int x, int y);

    /// <summary>
    /// Keeps effect as a ref parameter, so a handler's change to the drop effect flows back to the
    /// event's caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_OLEDragDropEventHandler([MarshalAs(UnmanagedType.Interface)] VBDataObject data, [Out, In] ref int effect, int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_OLEDragOverEventHandler([MarshalAs(UnmanagedType.Interface)] VBDataObject data, [Out, In] ref int effect, int button, int shift, int x, int y, int state);

    /// <summary>
    /// Keeps the top-then-left order of the event, so handlers must not treat the first argument as
    /// x.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_OriginChangedEventHandler([In] int top, [In] int left);

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_RenderAsyncDoneEventHandler();

    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_SpeechStoppedEventHandler();

    /// <summary>
    /// Takes no arguments, like the event it mirrors, so its handlers carry only the signal that
    /// the work finished.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAccessibleImageCtrlEvents_WriteToMagniReaderPageAsyncDoneEventHandler();
}
