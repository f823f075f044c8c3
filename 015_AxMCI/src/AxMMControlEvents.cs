namespace AxMCI {

    public class DmciEvents_DoneEvent {
        public short notifyCode;

        public DmciEvents_DoneEvent(short notifyCode) {
            this.notifyCode = notifyCode;
        }
    }

    public delegate void DmciEvents_DoneEventHandler(object sender, DmciEvents_DoneEvent e);

    public class DmciEvents_BackClickEvent {
        public short cancel;

        public DmciEvents_BackClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_BackClickEventHandler(object sender, DmciEvents_BackClickEvent e);

    public class DmciEvents_PrevClickEvent {
        public short cancel;

        public DmciEvents_PrevClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_PrevClickEventHandler(object sender, DmciEvents_PrevClickEvent e);

    public class DmciEvents_NextClickEvent {
        public short cancel;

        public DmciEvents_NextClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_NextClickEventHandler(object sender, DmciEvents_NextClickEvent e);

    public class DmciEvents_PlayClickEvent {
        public short cancel;

        public DmciEvents_PlayClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_PlayClickEventHandler(object sender, DmciEvents_PlayClickEvent e);

    public class DmciEvents_PauseClickEvent {
        public short cancel;

        public DmciEvents_PauseClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_PauseClickEventHandler(object sender, DmciEvents_PauseClickEvent e);

    public class DmciEvents_StepClickEvent {
        public short cancel;

        public DmciEvents_StepClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_StepClickEventHandler(object sender, DmciEvents_StepClickEvent e);

    public class DmciEvents_StopClickEvent {
        public short cancel;

        public DmciEvents_StopClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_StopClickEventHandler(object sender, DmciEvents_StopClickEvent e);

    public class DmciEvents_RecordClickEvent {
        public short cancel;

        public DmciEvents_RecordClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_RecordClickEventHandler(object sender, DmciEvents_RecordClickEvent e);

    public class DmciEvents_EjectClickEvent {
        public short cancel;

        public DmciEvents_EjectClickEvent(short cancel) {
            this.cancel = cancel;
        }
    }

    public delegate void DmciEvents_EjectClickEventHandler(object sender, DmciEvents_EjectClickEvent e);

    public class DmciEvents_NextCompletedEvent {
        public int errorcode;

        public DmciEvents_NextCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_NextCompletedEventHandler(object sender, DmciEvents_NextCompletedEvent e);

    public class DmciEvents_PlayCompletedEvent {
        public int errorcode;

        public DmciEvents_PlayCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_PlayCompletedEventHandler(object sender, DmciEvents_PlayCompletedEvent e);

    public class DmciEvents_PauseCompletedEvent {
        public int errorcode;

        public DmciEvents_PauseCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_PauseCompletedEventHandler(object sender, DmciEvents_PauseCompletedEvent e);

    public class DmciEvents_BackCompletedEvent {
        public int errorcode;

        public DmciEvents_BackCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_BackCompletedEventHandler(object sender, DmciEvents_BackCompletedEvent e);

    public class DmciEvents_StepCompletedEvent {
        public int errorcode;

        public DmciEvents_StepCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_StepCompletedEventHandler(object sender, DmciEvents_StepCompletedEvent e);

    public class DmciEvents_StopCompletedEvent {
        public int errorcode;

        public DmciEvents_StopCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_StopCompletedEventHandler(object sender, DmciEvents_StopCompletedEvent e);

    public class DmciEvents_RecordCompletedEvent {
        public int errorcode;

        public DmciEvents_RecordCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_RecordCompletedEventHandler(object sender, DmciEvents_RecordCompletedEvent e);

    public class DmciEvents_EjectCompletedEvent {
        public int errorcode;

        public DmciEvents_EjectCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_EjectCompletedEventHandler(object sender, DmciEvents_EjectCompletedEvent e);

    public class DmciEvents_PrevCompletedEvent {
        public int errorcode;

        public DmciEvents_PrevCompletedEvent(int errorcode) {
            this.errorcode = errorcode;
        }
    }

    public delegate void DmciEvents_PrevCompletedEventHandler(object sender, DmciEvents_PrevCompletedEvent e);

    public class DmciEvents_OLEStartDragEvent {
        public MCI.DataObject data;
        public int allowedEffects;

        public DmciEvents_OLEStartDragEvent(MCI.DataObject data, int allowedEffects) {
            this.data = data;
            this.allowedEffects = allowedEffects;
        }
    }

    public delegate void DmciEvents_OLEStartDragEventHandler(object sender, DmciEvents_OLEStartDragEvent e);

    public class DmciEvents_OLEGiveFeedbackEvent {
        public int effect;
        public bool defaultCursors;

        public DmciEvents_OLEGiveFeedbackEvent(int effect, bool defaultCursors) {
            this.effect = effect;
            this.defaultCursors = defaultCursors;
        }
    }

    public delegate void DmciEvents_OLEGiveFeedbackEventHandler(object sender, DmciEvents_OLEGiveFeedbackEvent e);

    public class DmciEvents_OLESetDataEvent {
        public MCI.DataObject data;
        public short dataFormat;

        public DmciEvents_OLESetDataEvent(MCI.DataObject data, short dataFormat) {
            this.data = data;
            this.dataFormat = dataFormat;
        }
    }

    public delegate void DmciEvents_OLESetDataEventHandler(object sender, DmciEvents_OLESetDataEvent e);

    public class DmciEvents_OLECompleteDragEvent {
        public int effect;

        public DmciEvents_OLECompleteDragEvent(int effect) {
            this.effect = effect;
        }
    }

    public delegate void DmciEvents_OLECompleteDragEventHandler(object sender, DmciEvents_OLECompleteDragEvent e);

    public class DmciEvents_OLEDragOverEvent {
        public MCI.DataObject data;
        public int effect;
        public short button;
        public short shift;
        public float x;
        public float y;
        public short state;

        public DmciEvents_OLEDragOverEvent(MCI.DataObject data, int effect, short button, short shift, float x, float y, short state) {
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
            this.state = state;
        }
    }

    public delegate void DmciEvents_OLEDragOverEventHandler(object sender, DmciEvents_OLEDragOverEvent e);

    public class DmciEvents_OLEDragDropEvent {
        public MCI.DataObject data;
        public int effect;
        public short button;
        public short shift;
        public float x;
        public float y;

        public DmciEvents_OLEDragDropEvent(MCI.DataObject data, int effect, short button, short shift, float x, float y) {
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public delegate void DmciEvents_OLEDragDropEventHandler(object sender, DmciEvents_OLEDragDropEvent e);

    /// <summary>
    /// The sink the wrapper advises on the control's DmciEvents connection point: each call
    /// becomes an event object raised on the wrapper with the wrapper as sender, and values a
    /// handler leaves in the object go back to the control through the by-reference arguments.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxMMControlEventMulticaster : MCI.DmciEvents {

        private AxMMControl parent;

        public AxMMControlEventMulticaster(AxMMControl parent) {
            this.parent = parent;
        }

        public virtual void Done(ref short notifyCode) {
            DmciEvents_DoneEvent e = new DmciEvents_DoneEvent(notifyCode);
            this.parent.RaiseOnDone(this.parent, e);
            notifyCode = e.notifyCode;
        }

        public virtual void BackClick(ref short cancel) {
            DmciEvents_BackClickEvent e = new DmciEvents_BackClickEvent(cancel);
            this.parent.RaiseOnBackClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void PrevClick(ref short cancel) {
            DmciEvents_PrevClickEvent e = new DmciEvents_PrevClickEvent(cancel);
            this.parent.RaiseOnPrevClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void NextClick(ref short cancel) {
            DmciEvents_NextClickEvent e = new DmciEvents_NextClickEvent(cancel);
            this.parent.RaiseOnNextClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void PlayClick(ref short cancel) {
            DmciEvents_PlayClickEvent e = new DmciEvents_PlayClickEvent(cancel);
            this.parent.RaiseOnPlayClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void PauseClick(ref short cancel) {
            DmciEvents_PauseClickEvent e = new DmciEvents_PauseClickEvent(cancel);
            this.parent.RaiseOnPauseClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void StepClick(ref short cancel) {
            DmciEvents_StepClickEvent e = new DmciEvents_StepClickEvent(cancel);
            this.parent.RaiseOnStepClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void StopClick(ref short cancel) {
            DmciEvents_StopClickEvent e = new DmciEvents_StopClickEvent(cancel);
            this.parent.RaiseOnStopClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void RecordClick(ref short cancel) {
            DmciEvents_RecordClickEvent e = new DmciEvents_RecordClickEvent(cancel);
            this.parent.RaiseOnRecordClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void EjectClick(ref short cancel) {
            DmciEvents_EjectClickEvent e = new DmciEvents_EjectClickEvent(cancel);
            this.parent.RaiseOnEjectClick(this.parent, e);
            cancel = e.cancel;
        }

        public virtual void PrevGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnPrevGotFocus(this.parent, e);
        }

        public virtual void PrevLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnPrevLostFocus(this.parent, e);
        }

        public virtual void NextGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnNextGotFocus(this.parent, e);
        }

        public virtual void NextLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnNextLostFocus(this.parent, e);
        }

        public virtual void PlayGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnPlayGotFocus(this.parent, e);
        }

        public virtual void PlayLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnPlayLostFocus(this.parent, e);
        }

        public virtual void PauseGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnPauseGotFocus(this.parent, e);
        }

        public virtual void PauseLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnPauseLostFocus(this.parent, e);
        }

        public virtual void BackGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnBackGotFocus(this.parent, e);
        }

        public virtual void BackLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnBackLostFocus(this.parent, e);
        }

        public virtual void StepGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnStepGotFocus(this.parent, e);
        }

        public virtual void StepLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnStepLostFocus(this.parent, e);
        }

        public virtual void StopLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnStopLostFocus(this.parent, e);
        }

        public virtual void StopGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnStopGotFocus(this.parent, e);
        }

        public virtual void RecordGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnRecordGotFocus(this.parent, e);
        }

        public virtual void RecordLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnRecordLostFocus(this.parent, e);
        }

        public virtual void EjectGotFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnEjectGotFocus(this.parent, e);
        }

        public virtual void EjectLostFocus() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnEjectLostFocus(this.parent, e);
        }

        public virtual void StatusUpdate() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnStatusUpdate(this.parent, e);
        }

        public virtual void NextCompleted(ref int errorcode) {
            DmciEvents_NextCompletedEvent e = new DmciEvents_NextCompletedEvent(errorcode);
            this.parent.RaiseOnNextCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void PlayCompleted(ref int errorcode) {
            DmciEvents_PlayCompletedEvent e = new DmciEvents_PlayCompletedEvent(errorcode);
            this.parent.RaiseOnPlayCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void PauseCompleted(ref int errorcode) {
            DmciEvents_PauseCompletedEvent e = new DmciEvents_PauseCompletedEvent(errorcode);
            this.parent.RaiseOnPauseCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void BackCompleted(ref int errorcode) {
            DmciEvents_BackCompletedEvent e = new DmciEvents_BackCompletedEvent(errorcode);
            this.parent.RaiseOnBackCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void StepCompleted(ref int errorcode) {
            DmciEvents_StepCompletedEvent e = new DmciEvents_StepCompletedEvent(errorcode);
            this.parent.RaiseOnStepCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void StopCompleted(ref int errorcode) {
            DmciEvents_StopCompletedEvent e = new DmciEvents_StopCompletedEvent(errorcode);
            this.parent.RaiseOnStopCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void RecordCompleted(ref int errorcode) {
            DmciEvents_RecordCompletedEvent e = new DmciEvents_RecordCompletedEvent(errorcode);
            this.parent.RaiseOnRecordCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void EjectCompleted(ref int errorcode) {
            DmciEvents_EjectCompletedEvent e = new DmciEvents_EjectCompletedEvent(errorcode);
            this.parent.RaiseOnEjectCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void PrevCompleted(ref int errorcode) {
            DmciEvents_PrevCompletedEvent e = new DmciEvents_PrevCompletedEvent(errorcode);
            this.parent.RaiseOnPrevCompleted(this.parent, e);
            errorcode = e.errorcode;
        }

        public virtual void OLEStartDrag(ref MCI.DataObject data, ref int allowedEffects) {
            DmciEvents_OLEStartDragEvent e = new DmciEvents_OLEStartDragEvent(data, allowedEffects);
            this.parent.RaiseOnOLEStartDrag(this.parent, e);
            data = e.data;
            allowedEffects = e.allowedEffects;
        }

        public virtual void OLEGiveFeedback(ref int effect, ref bool defaultCursors) {
            DmciEvents_OLEGiveFeedbackEvent e = new DmciEvents_OLEGiveFeedbackEvent(effect, defaultCursors);
            this.parent.RaiseOnOLEGiveFeedback(this.parent, e);
            effect = e.effect;
            defaultCursors = e.defaultCursors;
        }

        public virtual void OLESetData(ref MCI.DataObject data, ref short dataFormat) {
            DmciEvents_OLESetDataEvent e = new DmciEvents_OLESetDataEvent(data, dataFormat);
            this.parent.RaiseOnOLESetData(this.parent, e);
            data = e.data;
            dataFormat = e.dataFormat;
        }

        public virtual void OLECompleteDrag(ref int effect) {
            DmciEvents_OLECompleteDragEvent e = new DmciEvents_OLECompleteDragEvent(effect);
            this.parent.RaiseOnOLECompleteDrag(this.parent, e);
            effect = e.effect;
        }

        public virtual void OLEDragOver(ref MCI.DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state) {
            DmciEvents_OLEDragOverEvent e = new DmciEvents_OLEDragOverEvent(data, effect, button, shift, x, y, state);
            this.parent.RaiseOnOLEDragOver(this.parent, e);
            data = e.data;
            effect = e.effect;
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
            state = e.state;
        }

        public virtual void OLEDragDrop(ref MCI.DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y) {
            DmciEvents_OLEDragDropEvent e = new DmciEvents_OLEDragDropEvent(data, effect, button, shift, x, y);
            this.parent.RaiseOnOLEDragDrop(this.parent, e);
            data = e.data;
            effect = e.effect;
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
        }

    }

}
