/*
 * Wraps an ActiveX OCR control in a Windows Forms AxHost so .NET code can set its properties, call
 * its methods and receive its events. AxHost creates the control from the class id passed to the
 * base constructor. AttachInterfaces then stores the control's dispatch interface in ocx, and
 * CreateSink connects an event multicaster to the control's event interface. Every property and
 * method forwards straight to ocx and throws InvalidActiveXStateException while ocx is still null.
 * Events come back through the internal RaiseOn methods, several of which carry the small argument
 * classes defined after the control.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using OCRINTERFACELib;


namespace AxOCRINTERFACELib {

    /// <summary>
    /// DefaultEvent makes AsyncRecognizeDone the event the designer wires by default. The
    /// ClsidAttribute holds the same id as the string given to the base constructor, so the two
    /// should stay identical.
    /// </summary>
    [ DefaultEvent("AsyncRecognizeDone")]
        [ DesignTimeVisible(true)]
        [ System.Windows.Forms.AxHost.ClsidAttribute("{4080a383-ad8d-11cf-9c96-444553540000}")]
        public class AxOCRInterface : AxHost {
        /// <summary>
        /// Dispatch interface of the live control. It stays null until AttachInterfaces succeeds,
        /// and the null check at the top of every member below depends on that.
        /// </summary>
        private OCRINTERFACELib._DOCRInterface ocx;
        /// <summary>
        /// Sink object handed to the control's connection point in CreateSink. It is constructed
        /// with a reference back to this wrapper.
        /// </summary>
        private AxOCRInterfaceEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection kept from CreateSink so DetachSink can disconnect the sink later. It stays
        /// null if CreateSink failed before assigning it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        ///	Initializes a new instance of the AxOCRInterface control.
        /// </summary>
        public AxOCRInterface() : base("4080a383-ad8d-11cf-9c96-444553540000"){
            // Registers AboutBox with AxHost so the host's about-box command reaches the control's
            // own dialog. AboutBox itself still throws if the control is not attached yet.
            SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// Hidden keeps the designer from writing this value into the form's code, so the value
        /// lives only on the running control; every property below does the same. The getter and
        /// setter report PropertyGet or PropertySet, so the exception shows which direction failed.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual bool AutoInit{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("AutoInit", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (bool) (ocx.AutoInit);
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("AutoInit", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AutoInit = (bool) value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(2)]
            public virtual string UserDictionary{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("UserDictionary", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.UserDictionary;
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("UserDictionary", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.UserDictionary = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(3)]
            public virtual int Error{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Error", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (int) (ocx.Error);
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Error", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Error = (int) value;
            }
        }

        [ DispId(4)]
            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string ErrorText{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("ErrorText", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ErrorText;
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("ErrorText", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ErrorText = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(5)]
            public virtual string IllegibleCharacter{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("IllegibleCharacter", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.IllegibleCharacter;
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("IllegibleCharacter", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.IllegibleCharacter = value;
            }
        }

        /// <summary>
        /// Reads and writes go straight to the control. Any effect of switching this flag happens
        /// inside the control, not in this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(6)]
            public virtual bool OpenSession{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("OpenSession", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (bool) (ocx.OpenSession);
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("OpenSession", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.OpenSession = (bool) value;
            }
        }

        [ DispId(7)]
            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual object Pages{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Pages", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Pages;
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Pages", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Pages = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(8)]
            public virtual int RTKError{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("RTKError", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (int) (ocx.RTKError);
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("RTKError", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.RTKError = (int) value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(12)]
            public virtual OCRINTERFACELib.enumLanguage Language{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Language", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (OCRINTERFACELib.enumLanguage) (ocx.Language);
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Language", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Language = (OCRINTERFACELib.enumLanguage) value;
            }
        }

        [ DispId(13)]
            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual bool OCREngineFound{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("OCREngineFound", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (bool) (ocx.OCREngineFound);
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("OCREngineFound", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.OCREngineFound = (bool) value;
            }
        }

        [ DispId(15)]
            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int OCRError{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("OCRError", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (int) (ocx.OCRError);
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("OCRError", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.OCRError = (int) value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(16)]
            public virtual object Engines{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Engines", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Engines;
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Engines", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Engines = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(17)]
            public virtual object Languages{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Languages", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Languages;
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("Languages", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Languages = value;
            }
        }

        [ DispId(20)]
            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int RecognitionSpeed{
            get{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("RecognitionSpeed", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (int) (ocx.RecognitionSpeed);
            }
            set{
                 if (ocx == null){
                    throw new AxHost.InvalidActiveXStateException("RecognitionSpeed", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.RecognitionSpeed = (int) value;
            }
        }

        /// <summary>
        /// Events exposed to forms. Each one is fired only from its matching RaiseOn method below,
        /// so a handler runs only after the control has called back through the sink connected in
        /// CreateSink.
        /// </summary>
        public event _DOCRInterfaceEvents_AsyncRecognizeDoneEventHandler AsyncRecognizeDone;
        public event _DOCRInterfaceEvents_AsyncLocateDoneEventHandler AsyncLocateDone;
        public event _DOCRInterfaceEvents_AsyncAutoRotateDoneEventHandler AsyncAutoRotateDone;
        public event _DOCRInterfaceEvents_AutoRotateProgressEventHandler AutoRotateProgress;

        public event _DOCRInterfaceEvents_RecognizeProgressEventHandler RecognizeProgress;

        public event _DOCRInterfaceEvents_AsyncMultipleTasksDoneEventHandler AsyncMultipleTasksDone;    
        public event _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEventHandler AsyncWhiteOnBlackDone;   
        public event _DOCRInterfaceEvents_RequestPDFPasswordEventHandler RequestPDFPassword;
        public event _DOCRInterfaceEvents_AsyncRecognitionHintEventHandler AsyncRecognitionHint;

        /// <summary>
        /// Methods follow the same guard as the properties but report MethodInvoke in the
        /// exception. The file name is passed to the control without any existence or path check.
        /// </summary>
        public virtual void SaveText(string filename){
            if (ocx == null){
                throw new AxHost.InvalidActiveXStateException("SaveText",AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SaveText(filename);
        }

        /// <summary>
        /// The word is forwarded as is; duplicates or empty strings are not filtered here.
        /// </summary>
        public virtual void AddWord(string word){
            if (ocx == null){
                throw new AxHost.InvalidActiveXStateException("AddWord",AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AddWord(word);
        }

        public virtual void SaveRTFText(string filename){
            if (ocx == null){
                throw new AxHost.InvalidActiveXStateException("SaveRTFText",AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SaveRTFText(filename);
        }

        /// <summary>
        /// Each call goes to the control, and nothing is cached. The control's result is returned
        /// as an int.
        /// </summary>
        public virtual int CountPages(string filename){
            if (ocx == null){
                throw new AxHost.InvalidActiveXStateException("CountPages",AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int CountPagesRet = (int) ocx.CountPages(filename);
            return CountPagesRet;
        }

        /// <summary>
        /// pageNum is passed exactly as given. Whether the control counts pages from zero or one is
        /// not checked or adjusted here.
        /// </summary>
        public virtual int PageColorDepth(string filename, int pageNum){
            if (ocx == null){
                throw new AxHost.InvalidActiveXStateException("PageColorDepth",AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int PageColorDepthRet = (int) ocx.PageColorDepth(filename, pageNum);
            return PageColorDepthRet;
        }

        /// <summary>
        /// The control's result is returned as an untyped object, so callers decide how to cast it.
        /// </summary>
        public virtual object LoadFormData(string filename){
            if (ocx == null){
                throw new AxHost.InvalidActiveXStateException("LoadFormData",AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object LoadFormDataRet = (object) ocx.LoadFormData(filename);
            return LoadFormDataRet;
        }

        /// <summary>
        /// This is also the target of the delegate registered in the constructor. Before attachment
        /// it throws like every other member.
        /// </summary>
        public virtual void AboutBox(){
            if (ocx == null){
                throw new AxHost.InvalidActiveXStateException("AboutBox",AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Creates the sink.
        /// </summary>	
        protected override void CreateSink() {
            // The sink is given this wrapper, whose internal RaiseOn methods are the only way to
            // fire its events. The cookie then subscribes the sink to the _DOCRInterfaceEvents
            // connection point of ocx. Any exception is discarded, which leaves the control usable
            // without events and leaves cookie null if the cookie was never built.
            try {
                eventMulticaster = new AxOCRInterfaceEventMulticaster(this);
                // Depends on ocx having already been set by AttachInterfaces, because ocx is the
                // event source handed to the cookie.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(OCRINTERFACELib._DOCRInterfaceEvents));
            }
            catch(Exception) {
            }
        }

        /// <summary>
        /// Detaches the sink.
        /// </summary>
        protected override void DetachSink() {
            try {
                // If CreateSink never assigned cookie, this call throws and the catch discards the
                // exception. Detaching therefore never raises to the caller.
                cookie.Disconnect();
            }
            catch(Exception) {
            }
        }

        /// <summary>
        ///	Called when the control attaches to the ActiveX control.
        ///	This is where we can attach our interface and event handlers.
        /// </summary>
        protected override void AttachInterfaces() {
            try {	
                // GetOcx returns the underlying control object. If the cast fails, the exception
                // is discarded and ocx stays null, so every property and method afterwards throws
                // InvalidActiveXStateException.
                ocx = (OCRINTERFACELib._DOCRInterface) GetOcx();
            }
            catch(Exception ) {
            }
        }

        /// <summary>
        /// Each RaiseOn method is internal and passes sender and e to the handlers unchanged. With
        /// no handler attached, the event is simply dropped.
        /// </summary>
        internal void RaiseOnAsyncRecognizeDone(object sender, _DOCRInterfaceEvents_AsyncRecognizeDoneEvent e){
            if (AsyncRecognizeDone != null) {
                AsyncRecognizeDone(sender, e);
            }
        }
        internal void RaiseOnAsyncLocateDone(object sender, _DOCRInterfaceEvents_AsyncLocateDoneEvent e){
            if (AsyncLocateDone != null) {
                AsyncLocateDone(sender, e);
            }
        }
        internal void RaiseOnAsyncAutoRotateDone(object sender, _DOCRInterfaceEvents_AsyncAutoRotateDoneEvent e){
            if (AsyncAutoRotateDone != null) {
                AsyncAutoRotateDone(sender, e);
            }
        }
        /// <summary>
        /// percentDone arrives inside e as the sink supplied it; no clamping to a 0 to 100 range
        /// happens here.
        /// </summary>
        internal void RaiseOnAutoRotateProgress(object sender, _DOCRInterfaceEvents_AutoRotateProgressEvent e){
            if (AutoRotateProgress != null) {
                AutoRotateProgress(sender, e);
            }
        }
        /// <summary>
        /// The same forwarding applies to recognition progress. Page number and percentage are
        /// untouched.
        /// </summary>
        internal void RaiseOnRecognizeProgress(object sender, _DOCRInterfaceEvents_RecognizeProgressEvent e){
            if (RecognizeProgress != null) {
                RecognizeProgress(sender, e);
            }
        }
        internal void RaiseOnAsyncMultipleTasksDone(object sender, _DOCRInterfaceEvents_AsyncMultipleTasksDoneEvent e){
            if (AsyncMultipleTasksDone != null) {
                AsyncMultipleTasksDone(sender, e);
            }
        }
        internal void RaiseOnAsyncWhiteOnBlackDone(object sender, _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEvent e){
            if (AsyncWhiteOnBlackDone != null) {
                AsyncWhiteOnBlackDone(sender, e);
            }
        }
        /// <summary>
        /// e is handed to the handlers unchanged. Any value a handler stores on it is visible only
        /// through that same object.
        /// </summary>
        internal void RaiseOnRequestPDFPassword(object sender, _DOCRInterfaceEvents_RequestPDFPasswordEvent e){
            if (RequestPDFPassword != null) {
                RequestPDFPassword(sender, e);
            }
        }
        /// <summary>
        /// This is the last forwarder and follows the same rule: it does nothing when
        /// AsyncRecognitionHint has no subscribers.
        /// </summary>
        internal void RaiseOnAsyncRecognitionHint(object sender, _DOCRInterfaceEvents_AsyncRecognitionHintEvent e){
            if (AsyncRecognitionHint != null) {
                AsyncRecognitionHint(sender, e);
            }
        }
    }


    /// <summary>
    /// Plain argument holder with public fields set once in the constructor and not validated.
    /// pageNumber and successful are exactly what the creator passed in.
    /// </summary>
    public class _DOCRInterfaceEvents_AsyncRecognizeDoneEvent{
        public int pageNumber;
        public bool successful;
        public _DOCRInterfaceEvents_AsyncRecognizeDoneEvent(int pageNumber, bool successful){
            this.pageNumber = pageNumber;
            this.successful = successful;
        }
    }

    /// <summary>
    /// Same shape as the recognize-done arguments, used for the locate-done event.
    /// </summary>
    public class _DOCRInterfaceEvents_AsyncLocateDoneEvent{
        public int pageNumber;
        public bool successful;
        public _DOCRInterfaceEvents_AsyncLocateDoneEvent(int pageNumber, bool successful){
            this.pageNumber = pageNumber;
            this.successful = successful;
        }
    }

    /// <summary>
    /// bestAngle is stored as the int it was given. No normalisation to a range of angles is done
    /// here.
    /// </summary>
    public class _DOCRInterfaceEvents_AsyncAutoRotateDoneEvent{
        public int pageNumber;
        public int bestAngle;
        public _DOCRInterfaceEvents_AsyncAutoRotateDoneEvent(int pageNumber, int bestAngle){
            this.pageNumber = pageNumber;
            this.bestAngle = bestAngle;
        }
    }

    /// <summary>
    /// Holds a page number and a percentage for rotation progress; both fields stay public and
    /// writable after construction.
    /// </summary>
    public class _DOCRInterfaceEvents_AutoRotateProgressEvent{
        public int pageNumber;
        public int percentDone;
        public _DOCRInterfaceEvents_AutoRotateProgressEvent(int pageNumber, int percentDone){
            this.pageNumber = pageNumber;
            this.percentDone = percentDone;
        }
    }

    /// <summary>
    /// Same fields as the rotation progress arguments, used for recognition progress.
    /// </summary>
    public class _DOCRInterfaceEvents_RecognizeProgressEvent{
        public int pageNumber;
        public int percentDone;
        public _DOCRInterfaceEvents_RecognizeProgressEvent(int pageNumber, int percentDone){
            this.pageNumber = pageNumber;
            this.percentDone = percentDone;
        }
    }

    /// <summary>
    /// Carries only the page number, with no success flag.
    /// </summary>
    public class _DOCRInterfaceEvents_AsyncMultipleTasksDoneEvent{
        public int pageNumber;
        public _DOCRInterfaceEvents_AsyncMultipleTasksDoneEvent(int pageNumber){
            this.pageNumber = pageNumber;
        }
    }

    /// <summary>
    /// Also carries only the page number, with no result or success value.
    /// </summary>
    public class _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEvent{
        public int pageNumber;
        public _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEvent(int pageNumber){
            this.pageNumber = pageNumber;
        }
    }
}
