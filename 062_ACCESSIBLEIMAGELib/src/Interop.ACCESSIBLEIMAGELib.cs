/*
 * Exposes a registered COM image control to managed code as a class that can be created with new,
 * which activates the COM object named by the Guid attribute, so that object must be registered on
 * the machine. None of the members has a managed body: each extern InternalCall method is
 * forwarded by the runtime to the COM object using the DispId it carries. The class keeps no
 * managed state of its own, so any rule about call order is kept, if at all, by the COM side.
 * Calls go in through the methods, and notifications come back through the events at the end,
 * whose source interface is named in ComSourceInterfaces.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace ACCESSIBLEIMAGELib
{
    /// <summary>
    /// Class AccessibleImageCtrlClass.
    /// </summary>
    [Guid("FD940769-AC7E-4A50-B47F-FCD05D873720")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ACCESSIBLEIMAGELib._IAccessibleImageCtrlEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class AccessibleImageCtrlClass : IAccessibleImageCtrl, AccessibleImageCtrl, _IAccessibleImageCtrlEvents_Event
    {
        /// <summary>
        /// DispId -523 is the OLE stock Picture property id. The let_ prefix marks a property put
        /// that passes the picture by value, and no matching getter is declared, so managed code
        /// can assign the picture through this class but cannot read it back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(-523)]
        public extern virtual void let_Picture([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPicture);

        /// <summary>
        /// Uses the OLE stock MouseIcon id, -522, and the same write-only pattern as let_Picture,
        /// taking an IPictureDisp rather than a file or handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(-522)]
        public extern virtual void let_MouseIcon([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);

        /// <summary>
        /// The page is marshaled as an IDispatch pointer, so the argument must be a COM object or a
        /// managed object the runtime can wrap for COM; the bool goes through the default COM bool
        /// marshaling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public extern virtual void LoadOCRPage([MarshalAs(UnmanagedType.IDispatch)] object page, bool useOCRImage);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public extern virtual void SetReadingReferee([MarshalAs(UnmanagedType.IDispatch)] object referee);

        /// <summary>
        /// Read, ReadFromCursor and ShutUp take no arguments and return nothing, so their outcome
        /// can only be observed through the events declared below, such as SpeechStopped and
        /// CursorPosChanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public extern virtual void Read();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public extern virtual void ReadFromCursor();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public extern virtual void ShutUp();

        /// <summary>
        /// Every Create*Annotation method returns the new annotation as a bare IUnknown typed
        /// object. The caller needs a cast or late binding to use it, and the same kind of value is
        /// what DeleteAnnotation and DragAnnotation accept.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateEditAnnotation([In] bool multiline);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public extern virtual void DeleteAnnotations();

        /// <summary>
        /// The device context travels as a 32-bit int. The four ints keep the left, top, right,
        /// bottom order that every rectangle-taking method in this class shares.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public extern virtual void Render(int dc, int left, int top, int right, int bottom);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public extern virtual void SetMaster([MarshalAs(UnmanagedType.IUnknown)] object master);

        /// <summary>
        /// Because the argument is ref with In and Out, the COM side may write a different
        /// reference back into the caller's variable, so the caller should not assume it still
        /// holds the annotation it passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public extern virtual void DeleteAnnotation([In][Out][MarshalAs(UnmanagedType.IUnknown)] ref object annotation);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateRectangleAnnotation();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public extern virtual void Clear();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public extern virtual void SetPictureFromFile([MarshalAs(UnmanagedType.BStr)] string filename);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        public extern virtual void SetOCRRTF([MarshalAs(UnmanagedType.BStr)] string rtf);

        /// <summary>
        /// Returns a raw int for the point x, y. The meaning of each value is defined by the COM
        /// control, and none is mapped to a managed enum here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public extern virtual int HitType([In] int x, [In] int y);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(26)]
        public extern virtual void DragAnnotation([MarshalAs(UnmanagedType.IUnknown)] object ann, int sysCommand);

        /// <summary>
        /// The page pointer is passed as a plain 32-bit int, so the caller must supply an address
        /// that fits in that width.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(29)]
        public extern virtual void WriteToMagniReaderPage(int pagePtr);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public extern virtual void LoadFromMagniReaderPage(int pagePtr);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public extern virtual void SetPictureFromTELSAVIAImage(int imagePtr);

        /// <summary>
        /// Returns before any result is reported. The class also declares a
        /// WriteToMagniReaderPageAsyncDone event, which is where a caller can listen for a
        /// notification from this write.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(33)]
        public extern virtual void WriteToMagniReaderPageAsync(int pagePtr);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(35)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateStampAnnotation([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp pPicture);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37)]
        public extern virtual void Rotate([In] int Angle);

        /// <summary>
        /// The color is an OLE_COLOR carried as an unsigned 32-bit value, while SetBitmapRectangle
        /// and GetPixelColor use signed int, so callers converting between them need an unchecked
        /// cast for values above int.MaxValue.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateHighlightAnnotation([In][ComAliasName("stdole.OLE_COLOR")] uint Color, [In] bool HasBorder);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(44)]
        public extern virtual void SaveToTIFF([MarshalAs(UnmanagedType.BStr)] string sFileName);

        /// <summary>
        /// Same arguments as Render. The RenderAsyncDone event declared below is where a caller can
        /// listen for a notification from this call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(45)]
        public extern virtual void RenderAsync(int dc, int left, int top, int right, int bottom);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(48)]
        public extern virtual int CopyRectangleToClipboard([In] int left, [In] int top, [In] int right, [In] int bottom);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(49)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        public extern virtual IPictureDisp GetImageRectangle([In] int left, [In] int top, [In] int right, [In] int bottom);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(50)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateTextAnnotation([In] bool multiline, [In] bool noedit);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(51)]
        public extern virtual int NumPagesInTIFFFile([In][MarshalAs(UnmanagedType.BStr)] string sFileName);

        /// <summary>
        /// Pairs naturally with NumPagesInTIFFFile, which returns an int count for the same kind of
        /// file name. This declaration does not fix whether nPage counts from zero or one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(52)]
        public extern virtual void SetPictureFromFilePage([In][MarshalAs(UnmanagedType.BStr)] string sFileName, [In] int nPage);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateLabelAnnotation([In] bool multiline);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(54)]
        public extern virtual void RenderViaMemDC(int idc, int left, int top, int right, int bottom);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(55)]
        public extern virtual void RenderViaMemDCAsync(int dc, int left, int top, int right, int bottom);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(57)]
        public extern virtual int GetImageBitsPerPixel();

        /// <summary>
        /// The fill color is a single int rather than an OLE_COLOR. It is taken with the usual
        /// left, top, right, bottom rectangle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(58)]
        public extern virtual void SetBitmapRectangle([In] int left, [In] int top, [In] int right, [In] int bottom, [In] int RGBColor);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(59)]
        public extern virtual int GetPixelColor([In] int x, [In] int y);

        /// <summary>
        /// The Ex variants add a printer name as a BSTR to the five arguments of RenderViaMemDC and
        /// RenderViaMemDCAsync. The name can be matched with the printer-keyed properties below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(60)]
        public extern virtual void RenderViaMemDCEx(int idc, int left, int top, int right, int bottom, [MarshalAs(UnmanagedType.BStr)] string printerName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(61)]
        public extern virtual void RenderViaMemDCAsyncEx(int dc, int left, int top, int right, int bottom, [MarshalAs(UnmanagedType.BStr)] string printerName);

        /// <summary>
        /// The getter and setter share DispId 62, so together they form one COM property indexed by
        /// a printer name string, with pVal as the value being stored.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(62)]
        public extern virtual int get_UseMemDCOnlyForAnnotatedImages([MarshalAs(UnmanagedType.BStr)] string printerName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(62)]
        public extern virtual void set_UseMemDCOnlyForAnnotatedImages([MarshalAs(UnmanagedType.BStr)] string printerName, [In] int pVal);

        /// <summary>
        /// Like UseMemDCOnlyForAnnotatedImages, this is an indexed property on DispId 63, keyed by
        /// printer name, but its value is a short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(63)]
        public extern virtual short get_MemDCColorDepth([MarshalAs(UnmanagedType.BStr)] string printerName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(63)]
        public extern virtual void set_MemDCColorDepth([MarshalAs(UnmanagedType.BStr)] string printerName, [In] short pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(64)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateFillAnnotation();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(65)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateSquiggleAnnotation();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(66)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        public extern virtual IPictureDisp GetViewAsPicture();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(67)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateCombTextAnnotation();

        /// <summary>
        /// Unlike let_Picture, this write-only property takes its value as an IDispatch object
        /// rather than an IPictureDisp.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(68)]
        public extern virtual void let_ComPict([In][MarshalAs(UnmanagedType.IDispatch)] object ppComPict);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(69)]
        public extern virtual void let_MouseObjIcon([In][MarshalAs(UnmanagedType.IDispatch)] object p0);

        /// <summary>
        /// Takes the rectangle first and the target file name last, the reverse of SaveToTIFF,
        /// which takes only a name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(70)]
        public extern virtual void SaveRectangleToTIFF([In] int left, [In] int top, [In] int right, [In] int bottom, [In][MarshalAs(UnmanagedType.BStr)] string sFileName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(72)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateFillRectAnnotation();

        /// <summary>
        /// These events have no managed bodies. Adding or removing a handler is routed by the
        /// runtime to the COM source interface named in ComSourceInterfaces, so handlers run only
        /// while the COM object raises the matching event.
        /// </summary>
        public virtual extern event _IAccessibleImageCtrlEvents_SpeechStoppedEventHandler SpeechStopped;
        public virtual extern event _IAccessibleImageCtrlEvents_MouseDownEventHandler MouseDown;
        /// <summary>
        /// The plain mouse and double-click events each have an *Image counterpart with its own
        /// delegate type. Subscribing to one does not subscribe to the other.
        /// </summary>
        public virtual extern event _IAccessibleImageCtrlEvents_MouseDownImageEventHandler MouseDownImage;
        public virtual extern event _IAccessibleImageCtrlEvents_AnnotationEventEventHandler AnnotationEvent;
        public virtual extern event _IAccessibleImageCtrlEvents_MouseUpEventHandler MouseUp;
        public virtual extern event _IAccessibleImageCtrlEvents_MouseUpImageEventHandler MouseUpImage;
        public virtual extern event _IAccessibleImageCtrlEvents_DraggingStartedEventHandler DraggingStarted;
        public virtual extern event _IAccessibleImageCtrlEvents_DraggingStoppedEventHandler DraggingStopped;
        public virtual extern event _IAccessibleImageCtrlEvents_WriteToMagniReaderPageAsyncDoneEventHandler WriteToMagniReaderPageAsyncDone;
        public virtual extern event _IAccessibleImageCtrlEvents_MouseMoveEventHandler MouseMove;
        public virtual extern event _IAccessibleImageCtrlEvents_MouseMoveImageEventHandler MouseMoveImage;
        public virtual extern event _IAccessibleImageCtrlEvents_AnnotationClickedEventHandler AnnotationClicked;
        public virtual extern event _IAccessibleImageCtrlEvents_DoubleClickEventHandler DoubleClick;
        public virtual extern event _IAccessibleImageCtrlEvents_DoubleClickImageEventHandler DoubleClickImage;
        /// <summary>
        /// The completion events for the async calls above are declared here, alongside the other
        /// notifications.
        /// </summary>
        public virtual extern event _IAccessibleImageCtrlEvents_RenderAsyncDoneEventHandler RenderAsyncDone;
        public virtual extern event _IAccessibleImageCtrlEvents_OriginChangedEventHandler OriginChanged;
        public virtual extern event _IAccessibleImageCtrlEvents_OLEDragOverEventHandler OLEDragOver;
        public virtual extern event _IAccessibleImageCtrlEvents_OLEDragDropEventHandler OLEDragDrop;
        public virtual extern event _IAccessibleImageCtrlEvents_AnnotationDoubleClickedEventHandler AnnotationDoubleClicked;
        public virtual extern event _IAccessibleImageCtrlEvents_CursorPosChangedEventHandler CursorPosChanged;
    }
}
