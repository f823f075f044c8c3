namespace MCI
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("2334D2B1-713E-11CF-8AE5-00AA00C00905"), CoClass(typeof(DataObjectClass))]
    public interface DataObject : IVBDataObject
    {
    }

    [ComImport, Guid("2334D2B3-713E-11CF-8AE5-00AA00C00905"), CoClass(typeof(DataObjectFilesClass))]
    public interface DataObjectFiles : IVBDataObjectFiles
    {
    }

    [ComEventInterface(typeof(DmciEvents), typeof(DmciEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface DmciEvents_Event
    {
        event DmciEvents_DoneEventHandler Done;
        event DmciEvents_BackClickEventHandler BackClick;
        event DmciEvents_PrevClickEventHandler PrevClick;
        event DmciEvents_NextClickEventHandler NextClick;
        event DmciEvents_PlayClickEventHandler PlayClick;
        event DmciEvents_PauseClickEventHandler PauseClick;
        event DmciEvents_StepClickEventHandler StepClick;
        event DmciEvents_StopClickEventHandler StopClick;
        event DmciEvents_RecordClickEventHandler RecordClick;
        event DmciEvents_EjectClickEventHandler EjectClick;
        event DmciEvents_PrevGotFocusEventHandler PrevGotFocus;
        event DmciEvents_PrevLostFocusEventHandler PrevLostFocus;
        event DmciEvents_NextGotFocusEventHandler NextGotFocus;
        event DmciEvents_NextLostFocusEventHandler NextLostFocus;
        event DmciEvents_PlayGotFocusEventHandler PlayGotFocus;
        event DmciEvents_PlayLostFocusEventHandler PlayLostFocus;
        event DmciEvents_PauseGotFocusEventHandler PauseGotFocus;
        event DmciEvents_PauseLostFocusEventHandler PauseLostFocus;
        event DmciEvents_BackGotFocusEventHandler BackGotFocus;
        event DmciEvents_BackLostFocusEventHandler BackLostFocus;
        event DmciEvents_StepGotFocusEventHandler StepGotFocus;
        event DmciEvents_StepLostFocusEventHandler StepLostFocus;
        event DmciEvents_StopLostFocusEventHandler StopLostFocus;
        event DmciEvents_StopGotFocusEventHandler StopGotFocus;
        event DmciEvents_RecordGotFocusEventHandler RecordGotFocus;
        event DmciEvents_RecordLostFocusEventHandler RecordLostFocus;
        event DmciEvents_EjectGotFocusEventHandler EjectGotFocus;
        event DmciEvents_EjectLostFocusEventHandler EjectLostFocus;
        event DmciEvents_StatusUpdateEventHandler StatusUpdate;
        event DmciEvents_NextCompletedEventHandler NextCompleted;
        event DmciEvents_PlayCompletedEventHandler PlayCompleted;
        event DmciEvents_PauseCompletedEventHandler PauseCompleted;
        event DmciEvents_BackCompletedEventHandler BackCompleted;
        event DmciEvents_StepCompletedEventHandler StepCompleted;
        event DmciEvents_StopCompletedEventHandler StopCompleted;
        event DmciEvents_RecordCompletedEventHandler RecordCompleted;
        event DmciEvents_EjectCompletedEventHandler EjectCompleted;
        event DmciEvents_PrevCompletedEventHandler PrevCompleted;
        event DmciEvents_OLEStartDragEventHandler OLEStartDrag;
        event DmciEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback;
        event DmciEvents_OLESetDataEventHandler OLESetData;
        event DmciEvents_OLECompleteDragEventHandler OLECompleteDrag;
        event DmciEvents_OLEDragOverEventHandler OLEDragOver;
        event DmciEvents_OLEDragDropEventHandler OLEDragDrop;
    }

    [ComImport, Guid("B7ABC220-DF71-11CF-8E74-00A0C90F26F8"), CoClass(typeof(MMControlClass))]
    public interface MMControl : Imci, DmciEvents_Event
    {
    }
    internal sealed partial class DmciEvents_EventProvider
    {
        event DmciEvents_BackClickEventHandler DmciEvents_Event.BackClick { add { add_BackClick(value); } remove { remove_BackClick(value); } }
        event DmciEvents_BackCompletedEventHandler DmciEvents_Event.BackCompleted { add { add_BackCompleted(value); } remove { remove_BackCompleted(value); } }
        event DmciEvents_BackGotFocusEventHandler DmciEvents_Event.BackGotFocus { add { add_BackGotFocus(value); } remove { remove_BackGotFocus(value); } }
        event DmciEvents_BackLostFocusEventHandler DmciEvents_Event.BackLostFocus { add { add_BackLostFocus(value); } remove { remove_BackLostFocus(value); } }
        event DmciEvents_DoneEventHandler DmciEvents_Event.Done { add { add_Done(value); } remove { remove_Done(value); } }
        event DmciEvents_EjectClickEventHandler DmciEvents_Event.EjectClick { add { add_EjectClick(value); } remove { remove_EjectClick(value); } }
        event DmciEvents_EjectCompletedEventHandler DmciEvents_Event.EjectCompleted { add { add_EjectCompleted(value); } remove { remove_EjectCompleted(value); } }
        event DmciEvents_EjectGotFocusEventHandler DmciEvents_Event.EjectGotFocus { add { add_EjectGotFocus(value); } remove { remove_EjectGotFocus(value); } }
        event DmciEvents_EjectLostFocusEventHandler DmciEvents_Event.EjectLostFocus { add { add_EjectLostFocus(value); } remove { remove_EjectLostFocus(value); } }
        event DmciEvents_NextClickEventHandler DmciEvents_Event.NextClick { add { add_NextClick(value); } remove { remove_NextClick(value); } }
        event DmciEvents_NextCompletedEventHandler DmciEvents_Event.NextCompleted { add { add_NextCompleted(value); } remove { remove_NextCompleted(value); } }
        event DmciEvents_NextGotFocusEventHandler DmciEvents_Event.NextGotFocus { add { add_NextGotFocus(value); } remove { remove_NextGotFocus(value); } }
        event DmciEvents_NextLostFocusEventHandler DmciEvents_Event.NextLostFocus { add { add_NextLostFocus(value); } remove { remove_NextLostFocus(value); } }
        event DmciEvents_OLECompleteDragEventHandler DmciEvents_Event.OLECompleteDrag { add { add_OLECompleteDrag(value); } remove { remove_OLECompleteDrag(value); } }
        event DmciEvents_OLEDragDropEventHandler DmciEvents_Event.OLEDragDrop { add { add_OLEDragDrop(value); } remove { remove_OLEDragDrop(value); } }
        event DmciEvents_OLEDragOverEventHandler DmciEvents_Event.OLEDragOver { add { add_OLEDragOver(value); } remove { remove_OLEDragOver(value); } }
        event DmciEvents_OLEGiveFeedbackEventHandler DmciEvents_Event.OLEGiveFeedback { add { add_OLEGiveFeedback(value); } remove { remove_OLEGiveFeedback(value); } }
        event DmciEvents_OLESetDataEventHandler DmciEvents_Event.OLESetData { add { add_OLESetData(value); } remove { remove_OLESetData(value); } }
        event DmciEvents_OLEStartDragEventHandler DmciEvents_Event.OLEStartDrag { add { add_OLEStartDrag(value); } remove { remove_OLEStartDrag(value); } }
        event DmciEvents_PauseClickEventHandler DmciEvents_Event.PauseClick { add { add_PauseClick(value); } remove { remove_PauseClick(value); } }
        event DmciEvents_PauseCompletedEventHandler DmciEvents_Event.PauseCompleted { add { add_PauseCompleted(value); } remove { remove_PauseCompleted(value); } }
        event DmciEvents_PauseGotFocusEventHandler DmciEvents_Event.PauseGotFocus { add { add_PauseGotFocus(value); } remove { remove_PauseGotFocus(value); } }
        event DmciEvents_PauseLostFocusEventHandler DmciEvents_Event.PauseLostFocus { add { add_PauseLostFocus(value); } remove { remove_PauseLostFocus(value); } }
        event DmciEvents_PlayClickEventHandler DmciEvents_Event.PlayClick { add { add_PlayClick(value); } remove { remove_PlayClick(value); } }
        event DmciEvents_PlayCompletedEventHandler DmciEvents_Event.PlayCompleted { add { add_PlayCompleted(value); } remove { remove_PlayCompleted(value); } }
        event DmciEvents_PlayGotFocusEventHandler DmciEvents_Event.PlayGotFocus { add { add_PlayGotFocus(value); } remove { remove_PlayGotFocus(value); } }
        event DmciEvents_PlayLostFocusEventHandler DmciEvents_Event.PlayLostFocus { add { add_PlayLostFocus(value); } remove { remove_PlayLostFocus(value); } }
        event DmciEvents_PrevClickEventHandler DmciEvents_Event.PrevClick { add { add_PrevClick(value); } remove { remove_PrevClick(value); } }
        event DmciEvents_PrevCompletedEventHandler DmciEvents_Event.PrevCompleted { add { add_PrevCompleted(value); } remove { remove_PrevCompleted(value); } }
        event DmciEvents_PrevGotFocusEventHandler DmciEvents_Event.PrevGotFocus { add { add_PrevGotFocus(value); } remove { remove_PrevGotFocus(value); } }
        event DmciEvents_PrevLostFocusEventHandler DmciEvents_Event.PrevLostFocus { add { add_PrevLostFocus(value); } remove { remove_PrevLostFocus(value); } }
        event DmciEvents_RecordClickEventHandler DmciEvents_Event.RecordClick { add { add_RecordClick(value); } remove { remove_RecordClick(value); } }
        event DmciEvents_RecordCompletedEventHandler DmciEvents_Event.RecordCompleted { add { add_RecordCompleted(value); } remove { remove_RecordCompleted(value); } }
        event DmciEvents_RecordGotFocusEventHandler DmciEvents_Event.RecordGotFocus { add { add_RecordGotFocus(value); } remove { remove_RecordGotFocus(value); } }
        event DmciEvents_RecordLostFocusEventHandler DmciEvents_Event.RecordLostFocus { add { add_RecordLostFocus(value); } remove { remove_RecordLostFocus(value); } }
        event DmciEvents_StatusUpdateEventHandler DmciEvents_Event.StatusUpdate { add { add_StatusUpdate(value); } remove { remove_StatusUpdate(value); } }
        event DmciEvents_StepClickEventHandler DmciEvents_Event.StepClick { add { add_StepClick(value); } remove { remove_StepClick(value); } }
        event DmciEvents_StepCompletedEventHandler DmciEvents_Event.StepCompleted { add { add_StepCompleted(value); } remove { remove_StepCompleted(value); } }
        event DmciEvents_StepGotFocusEventHandler DmciEvents_Event.StepGotFocus { add { add_StepGotFocus(value); } remove { remove_StepGotFocus(value); } }
        event DmciEvents_StepLostFocusEventHandler DmciEvents_Event.StepLostFocus { add { add_StepLostFocus(value); } remove { remove_StepLostFocus(value); } }
        event DmciEvents_StopClickEventHandler DmciEvents_Event.StopClick { add { add_StopClick(value); } remove { remove_StopClick(value); } }
        event DmciEvents_StopCompletedEventHandler DmciEvents_Event.StopCompleted { add { add_StopCompleted(value); } remove { remove_StopCompleted(value); } }
        event DmciEvents_StopGotFocusEventHandler DmciEvents_Event.StopGotFocus { add { add_StopGotFocus(value); } remove { remove_StopGotFocus(value); } }
        event DmciEvents_StopLostFocusEventHandler DmciEvents_Event.StopLostFocus { add { add_StopLostFocus(value); } remove { remove_StopLostFocus(value); } }
    }

    public partial class MMControlClass
    {
        public virtual extern event DmciEvents_BackClickEventHandler BackClick;
        public virtual extern event DmciEvents_BackCompletedEventHandler BackCompleted;
        public virtual extern event DmciEvents_BackGotFocusEventHandler BackGotFocus;
        public virtual extern event DmciEvents_BackLostFocusEventHandler BackLostFocus;
        public virtual extern event DmciEvents_DoneEventHandler Done;
        public virtual extern event DmciEvents_EjectClickEventHandler EjectClick;
        public virtual extern event DmciEvents_EjectCompletedEventHandler EjectCompleted;
        public virtual extern event DmciEvents_EjectGotFocusEventHandler EjectGotFocus;
        public virtual extern event DmciEvents_EjectLostFocusEventHandler EjectLostFocus;
        public virtual extern event DmciEvents_NextClickEventHandler NextClick;
        public virtual extern event DmciEvents_NextCompletedEventHandler NextCompleted;
        public virtual extern event DmciEvents_NextGotFocusEventHandler NextGotFocus;
        public virtual extern event DmciEvents_NextLostFocusEventHandler NextLostFocus;
        public virtual extern event DmciEvents_OLECompleteDragEventHandler OLECompleteDrag;
        public virtual extern event DmciEvents_OLEDragDropEventHandler OLEDragDrop;
        public virtual extern event DmciEvents_OLEDragOverEventHandler OLEDragOver;
        public virtual extern event DmciEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback;
        public virtual extern event DmciEvents_OLESetDataEventHandler OLESetData;
        public virtual extern event DmciEvents_OLEStartDragEventHandler OLEStartDrag;
        public virtual extern event DmciEvents_PauseClickEventHandler PauseClick;
        public virtual extern event DmciEvents_PauseCompletedEventHandler PauseCompleted;
        public virtual extern event DmciEvents_PauseGotFocusEventHandler PauseGotFocus;
        public virtual extern event DmciEvents_PauseLostFocusEventHandler PauseLostFocus;
        public virtual extern event DmciEvents_PlayClickEventHandler PlayClick;
        public virtual extern event DmciEvents_PlayCompletedEventHandler PlayCompleted;
        public virtual extern event DmciEvents_PlayGotFocusEventHandler PlayGotFocus;
        public virtual extern event DmciEvents_PlayLostFocusEventHandler PlayLostFocus;
        public virtual extern event DmciEvents_PrevClickEventHandler PrevClick;
        public virtual extern event DmciEvents_PrevCompletedEventHandler PrevCompleted;
        public virtual extern event DmciEvents_PrevGotFocusEventHandler PrevGotFocus;
        public virtual extern event DmciEvents_PrevLostFocusEventHandler PrevLostFocus;
        public virtual extern event DmciEvents_RecordClickEventHandler RecordClick;
        public virtual extern event DmciEvents_RecordCompletedEventHandler RecordCompleted;
        public virtual extern event DmciEvents_RecordGotFocusEventHandler RecordGotFocus;
        public virtual extern event DmciEvents_RecordLostFocusEventHandler RecordLostFocus;
        public virtual extern event DmciEvents_StatusUpdateEventHandler StatusUpdate;
        public virtual extern event DmciEvents_StepClickEventHandler StepClick;
        public virtual extern event DmciEvents_StepCompletedEventHandler StepCompleted;
        public virtual extern event DmciEvents_StepGotFocusEventHandler StepGotFocus;
        public virtual extern event DmciEvents_StepLostFocusEventHandler StepLostFocus;
        public virtual extern event DmciEvents_StopClickEventHandler StopClick;
        public virtual extern event DmciEvents_StopCompletedEventHandler StopCompleted;
        public virtual extern event DmciEvents_StopGotFocusEventHandler StopGotFocus;
        public virtual extern event DmciEvents_StopLostFocusEventHandler StopLostFocus;
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class DmciEvents_EventProvider
    {
        ~DmciEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (DmciEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    /// <summary>
    /// The properties the wrapper forwards, with its DispIds.
    /// </summary>
    public partial interface Imci
    {
        [DispId(21)]
        string DeviceType { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(21)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(21)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(2)]
        bool AutoEnable { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] set; }

        [DispId(3)]
        bool PrevVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] set; }

        [DispId(4)]
        bool NextVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] set; }

        [DispId(5)]
        bool PlayVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] set; }

        [DispId(6)]
        bool PauseVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] set; }

        [DispId(7)]
        bool BackVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] set; }

        [DispId(8)]
        bool StepVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] set; }

        [DispId(9)]
        bool StopVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] set; }

        [DispId(10)]
        bool RecordVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] set; }

        [DispId(11)]
        bool EjectVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] set; }

        [DispId(12)]
        bool PrevEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] set; }

        [DispId(13)]
        bool NextEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] set; }

        [DispId(14)]
        bool PlayEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] set; }

        [DispId(15)]
        bool PauseEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] set; }

        [DispId(16)]
        bool BackEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(16)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(16)] set; }

        [DispId(17)]
        bool StepEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] set; }

        [DispId(18)]
        bool StopEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] set; }

        [DispId(19)]
        bool RecordEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] set; }

        [DispId(20)]
        bool EjectEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] set; }

        [DispId(22)]
        string FileName { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(23)]
        string Command { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(24)]
        bool Notify { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] set; }

        [DispId(25)]
        bool Wait { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(25)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(25)] set; }

        [DispId(26)]
        bool Shareable { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] set; }

        [DispId(27)]
        MCI.OrientationConstants Orientation { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(27)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(27)] set; }

        [DispId(28)]
        string ErrorMessage { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(28)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(28)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(29)]
        int From { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(29)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(29)] set; }

        [DispId(30)]
        int To { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] set; }

        [DispId(31)]
        bool CanEject { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(31)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(31)] set; }

        [DispId(32)]
        bool CanPlay { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(32)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(32)] set; }

        [DispId(33)]
        bool CanRecord { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(33)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(33)] set; }

        [DispId(34)]
        bool CanStep { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(34)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(34)] set; }

        [DispId(35)]
        int Mode { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(35)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(35)] set; }

        [DispId(36)]
        int Length { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(36)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(36)] set; }

        [DispId(37)]
        int Position { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(37)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(37)] set; }

        [DispId(38)]
        int Start { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(38)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(38)] set; }

        [DispId(39)]
        int TimeFormat { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(39)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(39)] set; }

        [DispId(40)]
        bool Silent { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(40)] set; }

        [DispId(41)]
        int Track { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(41)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(41)] set; }

        [DispId(42)]
        int Tracks { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(42)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(42)] set; }

        [DispId(43)]
        int TrackLength { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(43)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(43)] set; }

        [DispId(44)]
        int TrackPosition { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(44)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(44)] set; }

        [DispId(45)]
        short UpdateInterval { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(45)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(45)] set; }

        [DispId(46)]
        bool UsesWindows { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(46)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(46)] set; }

        [DispId(47)]
        int Frames { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(47)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(47)] set; }

        [DispId(48)]
        MCI.RecordModeConstants RecordMode { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(48)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(48)] set; }

        [DispId(49)]
        int hWndDisplay { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(49)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(49)] set; }

        [DispId(50)]
        short NotifyValue { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(50)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(50)] set; }

        [DispId(51)]
        string NotifyMessage { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(51)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(51)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(52)]
        bool Enabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(52)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(52)] set; }

        [DispId(-504)]
        MCI.BorderStyleConstants BorderStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(-504)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(-504)] set; }

        [DispId(53)]
        short Error { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(53)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(53)] set; }

        [DispId(54)]
        short DeviceID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(54)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(54)] set; }

        [DispId(1)]
        MCI.MousePointerConstants MousePointer { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] set; }

        [DispId(55)]
        stdole.IPictureDisp MouseIcon { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(55)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(55)] set; }

        [DispId(-515)]
        int hWnd { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(-515)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(-515)] set; }

        [DispId(0)]
        string _Command { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(1551)]
        MCI.OLEDropConstants OLEDropMode { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1551)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1551)] set; }
    }

    public partial class MMControlClass
    {
        [DispId(21)]
        public virtual extern string DeviceType { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(21)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(21)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(2)]
        public virtual extern bool AutoEnable { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] set; }

        [DispId(3)]
        public virtual extern bool PrevVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] set; }

        [DispId(4)]
        public virtual extern bool NextVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] set; }

        [DispId(5)]
        public virtual extern bool PlayVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] set; }

        [DispId(6)]
        public virtual extern bool PauseVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] set; }

        [DispId(7)]
        public virtual extern bool BackVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] set; }

        [DispId(8)]
        public virtual extern bool StepVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] set; }

        [DispId(9)]
        public virtual extern bool StopVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] set; }

        [DispId(10)]
        public virtual extern bool RecordVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] set; }

        [DispId(11)]
        public virtual extern bool EjectVisible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] set; }

        [DispId(12)]
        public virtual extern bool PrevEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] set; }

        [DispId(13)]
        public virtual extern bool NextEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] set; }

        [DispId(14)]
        public virtual extern bool PlayEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] set; }

        [DispId(15)]
        public virtual extern bool PauseEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] set; }

        [DispId(16)]
        public virtual extern bool BackEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(16)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(16)] set; }

        [DispId(17)]
        public virtual extern bool StepEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] set; }

        [DispId(18)]
        public virtual extern bool StopEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] set; }

        [DispId(19)]
        public virtual extern bool RecordEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] set; }

        [DispId(20)]
        public virtual extern bool EjectEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] set; }

        [DispId(22)]
        public virtual extern string FileName { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(23)]
        public virtual extern string Command { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(24)]
        public virtual extern bool Notify { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] set; }

        [DispId(25)]
        public virtual extern bool Wait { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(25)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(25)] set; }

        [DispId(26)]
        public virtual extern bool Shareable { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] set; }

        [DispId(27)]
        public virtual extern MCI.OrientationConstants Orientation { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(27)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(27)] set; }

        [DispId(28)]
        public virtual extern string ErrorMessage { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(28)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(28)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(29)]
        public virtual extern int From { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(29)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(29)] set; }

        [DispId(30)]
        public virtual extern int To { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] set; }

        [DispId(31)]
        public virtual extern bool CanEject { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(31)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(31)] set; }

        [DispId(32)]
        public virtual extern bool CanPlay { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(32)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(32)] set; }

        [DispId(33)]
        public virtual extern bool CanRecord { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(33)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(33)] set; }

        [DispId(34)]
        public virtual extern bool CanStep { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(34)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(34)] set; }

        [DispId(35)]
        public virtual extern int Mode { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(35)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(35)] set; }

        [DispId(36)]
        public virtual extern int Length { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(36)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(36)] set; }

        [DispId(37)]
        public virtual extern int Position { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(37)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(37)] set; }

        [DispId(38)]
        public virtual extern int Start { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(38)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(38)] set; }

        [DispId(39)]
        public virtual extern int TimeFormat { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(39)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(39)] set; }

        [DispId(40)]
        public virtual extern bool Silent { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(40)] set; }

        [DispId(41)]
        public virtual extern int Track { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(41)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(41)] set; }

        [DispId(42)]
        public virtual extern int Tracks { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(42)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(42)] set; }

        [DispId(43)]
        public virtual extern int TrackLength { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(43)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(43)] set; }

        [DispId(44)]
        public virtual extern int TrackPosition { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(44)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(44)] set; }

        [DispId(45)]
        public virtual extern short UpdateInterval { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(45)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(45)] set; }

        [DispId(46)]
        public virtual extern bool UsesWindows { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(46)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(46)] set; }

        [DispId(47)]
        public virtual extern int Frames { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(47)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(47)] set; }

        [DispId(48)]
        public virtual extern MCI.RecordModeConstants RecordMode { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(48)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(48)] set; }

        [DispId(49)]
        public virtual extern int hWndDisplay { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(49)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(49)] set; }

        [DispId(50)]
        public virtual extern short NotifyValue { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(50)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(50)] set; }

        [DispId(51)]
        public virtual extern string NotifyMessage { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(51)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(51)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(52)]
        public virtual extern bool Enabled { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(52)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(52)] set; }

        [DispId(-504)]
        public virtual extern MCI.BorderStyleConstants BorderStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(-504)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(-504)] set; }

        [DispId(53)]
        public virtual extern short Error { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(53)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(53)] set; }

        [DispId(54)]
        public virtual extern short DeviceID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(54)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(54)] set; }

        [DispId(1)]
        public virtual extern MCI.MousePointerConstants MousePointer { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] set; }

        [DispId(55)]
        public virtual extern stdole.IPictureDisp MouseIcon { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(55)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(55)] set; }

        [DispId(-515)]
        public virtual extern int hWnd { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(-515)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(-515)] set; }

        [DispId(0)]
        public virtual extern string _Command { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(1551)]
        public virtual extern MCI.OLEDropConstants OLEDropMode { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1551)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1551)] set; }
    }
}
