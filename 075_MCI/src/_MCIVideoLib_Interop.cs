/*
 * Describes COM objects and their callbacks into managed code: two COM classes and a dual
 * interface for a data object and its file list, a dispatch-only event interface, a delegate per
 * event, and enumerations of drag states, error numbers and time formats. Calls on the classes
 * have no managed body; the runtime forwards each one to the COM object created from the class
 * GUID, marshalling object arguments as VARIANTs and file names as BSTRs. Events flow the other
 * way, arriving by dispatch id on DmciEvents, and many carry ref arguments so a handler's writes
 * return to the caller.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MCI {

    /// <summary>
    /// new DataObjectClass() asks COM for the object registered under this GUID, and
    /// ClassInterfaceType.None means no class interface is generated, so the object is reached only
    /// through the interfaces it lists.
    /// </summary>
    [ComImport, Guid("2334D2B2-713E-11CF-8AE5-00AA00C00905"), ClassInterface(ClassInterfaceType.None)]
    public class DataObjectClass : IVBDataObject, DataObject {

        // Methods
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Clear();

        /// <summary>
        /// The stored value comes back as a VARIANT unwrapped into an object; the format is a
        /// short, so a ClipBoardConstants member needs a cast, for example
        /// (short)ClipBoardConstants.mciCFRTF gives -16639, which still fits in short's range of
        /// -32768 to 32767.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern object GetData([In] short sFormat);

        /// <summary>
        /// Takes the same 16-bit format number as GetData and answers with a COM boolean.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool GetFormat([In] short sFormat);

        /// <summary>
        /// Both arguments are VARIANTs marked optional, so a caller may omit either; unlike GetData
        /// and GetFormat, the format here is an untyped object rather than a short.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetData([In][Optional][MarshalAs(UnmanagedType.Struct)] object vValue, [In][Optional][MarshalAs(UnmanagedType.Struct)] object vFormat);
    }

    /// <summary>
    /// A COM class for a list of file names; Add sends each name as a BSTR with an optional
    /// position, and because the class also implements IEnumerable, a foreach over it calls the
    /// GetEnumerator below.
    /// </summary>
    [ComImport, Guid("2334D2B4-713E-11CF-8AE5-00AA00C00905"), ClassInterface(ClassInterfaceType.None)]
    public class DataObjectFilesClass : IVBDataObjectFiles, DataObjectFiles, IEnumerable {

        // Methods
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Add([In][MarshalAs(UnmanagedType.BStr)] string bstrFilename, [In][Optional][MarshalAs(UnmanagedType.Struct)] object vIndex);

        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Clear();

        /// <summary>
        /// Dispatch id -4 is the standard COM id for a new enumerator; the custom marshaler wraps
        /// the IEnumVARIANT the object returns in a managed IEnumerator, which is what lets foreach
        /// walk the names.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), TypeLibFunc((short)0x40)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        /// <summary>
        /// The index is an untyped VARIANT and, unlike Add's position, is required here.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object vIndex);
    }

    /// <summary>
    /// Dispatch-only source interface: the COM side calls each member through IDispatch by its
    /// DispId, so member order does not matter but every id must stay as declared; FNonExtensible
    /// fixes the member set to what is listed.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible), Guid("C1A8AF27-1257-101b-8FB0-0020AF039CA3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface DmciEvents {

        /// <summary>
        /// Listed first but bound to id 38, the highest id below the drag events.
        /// </summary>
        [DispId(38), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Done(ref short NotifyCode);

        /// <summary>
        /// Each of the nine Click events takes a short by reference, so any value a handler assigns
        /// is passed back to the COM caller once the handler returns.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void BackClick(ref short Cancel);

        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PrevClick(ref short Cancel);

        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void NextClick(ref short Cancel);

        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PlayClick(ref short Cancel);

        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PauseClick(ref short Cancel);

        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StepClick(ref short Cancel);

        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StopClick(ref short Cancel);

        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void RecordClick(ref short Cancel);

        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void EjectClick(ref short Cancel);

        /// <summary>
        /// The focus events, ids 10 to 27, take no arguments and come as got and lost pairs for
        /// each button.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PrevGotFocus();

        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PrevLostFocus();

        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void NextGotFocus();

        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void NextLostFocus();

        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PlayGotFocus();

        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PlayLostFocus();

        [DispId(16), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PauseGotFocus();

        [DispId(17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PauseLostFocus();

        [DispId(18), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void BackGotFocus();

        [DispId(19), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void BackLostFocus();

        [DispId(20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StepGotFocus();

        [DispId(21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StepLostFocus();

        /// <summary>
        /// Stop's pair is numbered lost-focus 22, then got-focus 23, the reverse of the pairs
        /// around it; renumbering it to match would send each notification to the opposite handler.
        /// </summary>
        [DispId(22), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StopLostFocus();

        [DispId(23), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StopGotFocus();

        [DispId(24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void RecordGotFocus();

        [DispId(25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void RecordLostFocus();

        [DispId(26), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void EjectGotFocus();

        [DispId(27), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void EjectLostFocus();

        [DispId(28), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StatusUpdate();

        /// <summary>
        /// The nine completion events, ids 29 to 37, pass an int by reference rather than the short
        /// that the click events use.
        /// </summary>
        [DispId(29), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void NextCompleted(ref int Errorcode);

        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PlayCompleted(ref int Errorcode);

        [DispId(31), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PauseCompleted(ref int Errorcode);

        [DispId(32), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void BackCompleted(ref int Errorcode);

        [DispId(33), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StepCompleted(ref int Errorcode);

        [DispId(34), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void StopCompleted(ref int Errorcode);

        [DispId(35), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void RecordCompleted(ref int Errorcode);

        [DispId(36), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void EjectCompleted(ref int Errorcode);

        [DispId(37), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PrevCompleted(ref int Errorcode);

        /// <summary>
        /// The six drag events use ids 1550 to 1555 and mark every argument [In][Out], so a handler
        /// may replace the DataObject reference itself, not only its contents.
        /// </summary>
        [DispId(1550), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEStartDrag([In][Out][MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In][Out] ref int AllowedEffects);

        [DispId(1551), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEGiveFeedback([In][Out] ref int Effect, [In][Out] ref bool DefaultCursors);

        [DispId(1552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLESetData([In][Out][MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In][Out] ref short DataFormat);

        [DispId(1553), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLECompleteDrag([In][Out] ref int Effect);

        /// <summary>
        /// Differs from OLEDragDrop only by its trailing State argument; X and Y are
        /// single-precision floats.
        /// </summary>
        [DispId(1554), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEDragOver([In][Out][MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In][Out] ref int Effect, [In][Out] ref short Button, [In][Out] ref short Shift, [In][Out] ref float X, [In][Out] ref float Y, [In][Out] ref short State);

        [DispId(1555), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEDragDrop([In][Out][MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In][Out] ref int Effect, [In][Out] ref short Button, [In][Out] ref short Shift, [In][Out] ref float X, [In][Out] ref float Y);
    }

    /// <summary>
    /// Each DmciEvents member has a delegate here with the same parameter list, named DmciEvents_
    /// plus the member name plus EventHandler, 44 in all; a delegate whose parameters differed
    /// could not stand in for its event method, and ComVisible(false) keeps these out of anything
    /// exported to COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void DmciEvents_BackClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_BackCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_BackGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_BackLostFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_DoneEventHandler(ref short NotifyCode);

    [ComVisible(false)]
    public delegate void DmciEvents_EjectClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_EjectCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_EjectGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_EjectLostFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_NextClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_NextCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_NextGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_NextLostFocusEventHandler();

    /// <summary>
    /// The drag delegates repeat their event methods' [In][Out] and Interface marshalling, so
    /// DataObject arguments stay COM interface pointers.
    /// </summary>
    [ComVisible(false)]
    public delegate void DmciEvents_OLECompleteDragEventHandler([In][Out] ref int Effect);

    [ComVisible(false)]
    public delegate void DmciEvents_OLEDragDropEventHandler([In][Out][MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In][Out] ref int Effect, [In][Out] ref short Button, [In][Out] ref short Shift, [In][Out] ref float X, [In][Out] ref float Y);

    [ComVisible(false)]
    public delegate void DmciEvents_OLEDragOverEventHandler([In][Out][MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In][Out] ref int Effect, [In][Out] ref short Button, [In][Out] ref short Shift, [In][Out] ref float X, [In][Out] ref float Y, [In][Out] ref short State);

    [ComVisible(false)]
    public delegate void DmciEvents_OLEGiveFeedbackEventHandler([In][Out] ref int Effect, [In][Out] ref bool DefaultCursors);

    [ComVisible(false)]
    public delegate void DmciEvents_OLESetDataEventHandler([In][Out][MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In][Out] ref short DataFormat);

    [ComVisible(false)]
    public delegate void DmciEvents_OLEStartDragEventHandler([In][Out][MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In][Out] ref int AllowedEffects);

    [ComVisible(false)]
    public delegate void DmciEvents_PauseClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_PauseCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_PauseGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_PauseLostFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_PlayClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_PlayCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_PlayGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_PlayLostFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_PrevClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_PrevCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_PrevGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_PrevLostFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_RecordClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_RecordCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_RecordGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_RecordLostFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_StatusUpdateEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_StepClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_StepCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_StepGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_StepLostFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_StopClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void DmciEvents_StopCompletedEventHandler(ref int Errorcode);

    [ComVisible(false)]
    public delegate void DmciEvents_StopGotFocusEventHandler();

    [ComVisible(false)]
    public delegate void DmciEvents_StopLostFocusEventHandler();

    /// <summary>
    /// Values are implicit and count from zero in declaration order: mciEnter 0, mciLeave 1,
    /// mciOver 2, so inserting or reordering members changes the numbers that callers compare
    /// against.
    /// </summary>
    [Guid("D8898464-742F-11CF-8AEA-00AA00C00905")]
    public enum DragOverConstants {
        mciEnter,

        mciLeave,

        mciOver
    }

    /// <summary>
    /// Values mix hex and decimal and are not sorted: mciSetNotSupported, 0x17F, is 383, which is
    /// below mciGetNotSupported, 0x18A or 394, while mciInvalidProcedureCall is plain 5.
    /// </summary>
    [Guid("3BD44960-C350-11CF-9D77-524153480000")]
    public enum ErrorConstants {
        mciInvalidPropertyValue = 0x17C,

        mciGetNotSupported = 0x18A,

        mciSetNotSupported = 0x17F,

        mciInvalidProcedureCall = 5,

        mciInvalidObjectUse = 0x1A9,

        mciWrongClipboardFormat = 0x1CD,

        /// <summary>
        /// 0x2A0 through 0x2A4 run consecutively, from 672 to 676.
        /// </summary>
        mciDataObjectLocked = 0x2A0,

        mciExpectedAnArgument = 0x2A1,

        mciRecursiveOleDrag = 0x2A2,

        mciFormatNotByteArray = 0x2A3,

        mciDataNotSetForFormat = 0x2A4,

        /// <summary>
        /// 0x7531 is 30001 and 0x7532 is 30002, while mciUnsupportedFunction, 0x7534, is 30004.
        /// </summary>
        mciCantCreateButton = 0x7531,

        mciCantCreateTimer = 0x7532,

        mciUnsupportedFunction = 0x7534
    }

    /// <summary>
    /// The eleven members run without gaps from 0 to 0xA, which is 10.
    /// </summary>
    [Guid("C1A8AF42-1257-101b-8FB0-0020AF039CA3")]
    public enum FormatConstants {

        mciFormatMilliseconds = 0x0,

        mciFormatHms = 0x1,

        mciFormatMsf = 0x2,

        mciFormatFrames = 0x3,

        mciFormatSmpte24 = 0x4,

        mciFormatSmpte25 = 0x5,

        mciFormatSmpte30 = 0x6,

        mciFormatSmpte30Drop = 0x7,

        mciFormatBytes = 0x8,

        mciFormatSamples = 0x9,

        mciFormatTmsf = 0xA
    }

    /// <summary>
    /// With no InterfaceType attribute the runtime treats this as dual, binding calls both by
    /// DispId and by vtable slot, so the four methods must keep this order, which matches ids 1 to
    /// 4.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("2334D2B1-713E-11CF-8AE5-00AA00C00905")]
    public interface IVBDataObject {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)]
        void Clear();

        /// <summary>
        /// DataObjectClass implements this interface with the same signature, so a change here
        /// needs the same change there.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        object GetData([In] short sFormat);

        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool GetFormat([In] short sFormat);

        /// <summary>
        /// The last vtable slot; any added method must go after it, so that the existing slots stay
        /// where COM callers expect them.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SetData([In][Optional][MarshalAs(UnmanagedType.Struct)] object vValue, [In][Optional][MarshalAs(UnmanagedType.Struct)] object vFormat);
    }
}
