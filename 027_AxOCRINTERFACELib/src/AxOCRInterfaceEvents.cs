namespace AxOCRINTERFACELib {

    public class _DOCRInterfaceEvents_RequestPDFPasswordEvent{
        public bool ownerNeeded;
        public bool retry;
        /// <summary>
        /// isResultValid and password go back to the control: the multicaster copies them into the
        /// by-reference arguments after the handlers ran.
        /// </summary>
        public bool isResultValid;
        public string password;
        public _DOCRInterfaceEvents_RequestPDFPasswordEvent(bool ownerNeeded, bool retry, bool isResultValid, string password){
            this.ownerNeeded = ownerNeeded;
            this.retry = retry;
            this.isResultValid = isResultValid;
            this.password = password;
        }
    }

    public class _DOCRInterfaceEvents_AsyncRecognitionHintEvent{
        public int pageNumber;
        public string hint;
        public _DOCRInterfaceEvents_AsyncRecognitionHintEvent(int pageNumber, string hint){
            this.pageNumber = pageNumber;
            this.hint = hint;
        }
    }

    public delegate void _DOCRInterfaceEvents_AsyncRecognizeDoneEventHandler(object sender, _DOCRInterfaceEvents_AsyncRecognizeDoneEvent e);
    public delegate void _DOCRInterfaceEvents_AsyncLocateDoneEventHandler(object sender, _DOCRInterfaceEvents_AsyncLocateDoneEvent e);
    public delegate void _DOCRInterfaceEvents_AsyncAutoRotateDoneEventHandler(object sender, _DOCRInterfaceEvents_AsyncAutoRotateDoneEvent e);
    public delegate void _DOCRInterfaceEvents_AutoRotateProgressEventHandler(object sender, _DOCRInterfaceEvents_AutoRotateProgressEvent e);
    public delegate void _DOCRInterfaceEvents_RecognizeProgressEventHandler(object sender, _DOCRInterfaceEvents_RecognizeProgressEvent e);
    public delegate void _DOCRInterfaceEvents_AsyncMultipleTasksDoneEventHandler(object sender, _DOCRInterfaceEvents_AsyncMultipleTasksDoneEvent e);
    public delegate void _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEventHandler(object sender, _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEvent e);
    public delegate void _DOCRInterfaceEvents_RequestPDFPasswordEventHandler(object sender, _DOCRInterfaceEvents_RequestPDFPasswordEvent e);
    public delegate void _DOCRInterfaceEvents_AsyncRecognitionHintEventHandler(object sender, _DOCRInterfaceEvents_AsyncRecognitionHintEvent e);

    /// <summary>
    /// The sink the wrapper advises on the control's _DOCRInterfaceEvents connection point: each
    /// call becomes an event object raised on the wrapper, with the wrapper as sender.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxOCRInterfaceEventMulticaster : OCRINTERFACELib._DOCRInterfaceEvents {

        private AxOCRInterface parent;

        public AxOCRInterfaceEventMulticaster(AxOCRInterface parent) {
            this.parent = parent;
        }

        public virtual void AsyncRecognizeDone(int pageNumber, bool successful) {
            _DOCRInterfaceEvents_AsyncRecognizeDoneEvent e = new _DOCRInterfaceEvents_AsyncRecognizeDoneEvent(pageNumber, successful);
            this.parent.RaiseOnAsyncRecognizeDone(this.parent, e);
        }

        public virtual void AsyncLocateDone(int pageNumber, bool successful) {
            _DOCRInterfaceEvents_AsyncLocateDoneEvent e = new _DOCRInterfaceEvents_AsyncLocateDoneEvent(pageNumber, successful);
            this.parent.RaiseOnAsyncLocateDone(this.parent, e);
        }

        public virtual void AsyncAutoRotateDone(int pageNumber, int bestAngle) {
            _DOCRInterfaceEvents_AsyncAutoRotateDoneEvent e = new _DOCRInterfaceEvents_AsyncAutoRotateDoneEvent(pageNumber, bestAngle);
            this.parent.RaiseOnAsyncAutoRotateDone(this.parent, e);
        }

        public virtual void AutoRotateProgress(int pageNumber, int percentDone) {
            _DOCRInterfaceEvents_AutoRotateProgressEvent e = new _DOCRInterfaceEvents_AutoRotateProgressEvent(pageNumber, percentDone);
            this.parent.RaiseOnAutoRotateProgress(this.parent, e);
        }

        public virtual void RecognizeProgress(int pageNumber, int percentDone) {
            _DOCRInterfaceEvents_RecognizeProgressEvent e = new _DOCRInterfaceEvents_RecognizeProgressEvent(pageNumber, percentDone);
            this.parent.RaiseOnRecognizeProgress(this.parent, e);
        }

        public virtual void AsyncMultipleTasksDone(int pageNumber) {
            _DOCRInterfaceEvents_AsyncMultipleTasksDoneEvent e = new _DOCRInterfaceEvents_AsyncMultipleTasksDoneEvent(pageNumber);
            this.parent.RaiseOnAsyncMultipleTasksDone(this.parent, e);
        }

        public virtual void AsyncWhiteOnBlackDone(int pageNumber) {
            _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEvent e = new _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEvent(pageNumber);
            this.parent.RaiseOnAsyncWhiteOnBlackDone(this.parent, e);
        }

        public virtual void RequestPDFPassword(bool ownerNeeded, bool retry, ref bool isResultValid, ref string password) {
            _DOCRInterfaceEvents_RequestPDFPasswordEvent e = new _DOCRInterfaceEvents_RequestPDFPasswordEvent(ownerNeeded, retry, isResultValid, password);
            this.parent.RaiseOnRequestPDFPassword(this.parent, e);
            isResultValid = e.isResultValid;
            password = e.password;
        }

        public virtual void AsyncRecognitionHint(int pageNumber, string hint) {
            _DOCRInterfaceEvents_AsyncRecognitionHintEvent e = new _DOCRInterfaceEvents_AsyncRecognitionHintEvent(pageNumber, hint);
            this.parent.RaiseOnAsyncRecognitionHint(this.parent, e);
        }
    }
}
