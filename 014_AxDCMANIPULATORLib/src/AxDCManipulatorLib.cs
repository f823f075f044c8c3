/*
 * Hosts a COM ActiveX control inside Windows Forms. AxHost creates the control from the class ID
 * given to the base constructor, then AttachInterfaces casts it to _DDCManipulator and stores it
 * in ocx. Every public property and method first checks ocx and throws
 * InvalidActiveXStateException while it is null, then forwards the call to the control. Members
 * that deal in pictures use AxHost's helpers to convert between System.Drawing.Image and the COM
 * IPictureDisp type, both for arguments and for results. CreateSink and DetachSink connect and
 * disconnect an AxDCManipulatorEventMulticaster on the control's event interface through a
 * connection point cookie.
 */
namespace AxDCMANIPULATORLib {
    /// <summary>
    /// The ClsidAttribute holds the same class ID string as the one passed to the base constructor,
    /// so both name one COM class and should be changed together.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{6688a6cb-6ed7-11d0-9edd-444553540000}")]
    public class AxDCManipulator : System.Windows.Forms.AxHost {
        /// <summary>
        /// Typed COM interface of the hosted control, set only by AttachInterfaces; it stays null
        /// until that succeeds, and every member below checks it before calling through.
        /// </summary>
        private DCMANIPULATORLib._DDCManipulator ocx;
        /// <summary>
        /// Event sink built in CreateSink and handed to the connection point; it keeps a back
        /// reference to this host.
        /// </summary>
        private AxDCManipulatorEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection returned when the sink is advised; DetachSink disconnects through it, and it
        /// remains null if CreateSink threw before assigning it.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// AxHost creates the ActiveX object from this class ID; no interface is usable until
        /// AxHost later calls AttachInterfaces.
        /// </summary>
        public AxDCManipulator() : base("6688a6cb-6ed7-11d0-9edd-444553540000") {}

        /// <summary>
        /// DispId values 1 to 7 give each property its dispatch ID. Hidden keeps the designer from
        /// writing these values into form code, so they are only set from code at run time. Getters
        /// and setters raise InvalidActiveXStateException with PropertyGet or PropertySet as the
        /// kind.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int LastPictureWidth {
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastPictureWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value comes straight from the control; nothing is cached on the managed
                // side, so each read is a COM call.
                return ocx.LastPictureWidth;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastPictureWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.LastPictureWidth = value;
            }
        }

        /// <summary>
        /// Each margin is a plain int pass-through, and no range check happens here, so any value,
        /// including a negative one, reaches the control unchanged.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual int TopMargin {
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopMargin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.TopMargin;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopMargin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.TopMargin = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(3)]
        public virtual int LeftMargin {
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LeftMargin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.LeftMargin;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LeftMargin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.LeftMargin = value;
            }
        }

        [System.Runtime.InteropServices.DispId(4)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int BottomMargin {
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BottomMargin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.BottomMargin;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BottomMargin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.BottomMargin = value;
            }
        }

        [System.Runtime.InteropServices.DispId(5)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int RightMargin {
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RightMargin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.RightMargin;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RightMargin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.RightMargin = value;
            }
        }

        /// <summary>
        /// A string is handed to the control as is, with no validation in the wrapper.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(6)]
        public virtual string FontName {
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FontName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FontName;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FontName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FontName = value;
            }
        }

        /// <summary>
        /// Another unchecked int pass-through; any bounds are enforced only by the control itself.
        /// </summary>
        [System.Runtime.InteropServices.DispId(7)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int HistoryLength {
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HistoryLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.HistoryLength;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HistoryLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.HistoryLength = value;
            }
        }

        /// <summary>
        /// Source rectangle arguments come in top, left, bottom, right order rather than x, y,
        /// width, height. The device-context handle is a plain int passed through. The control's
        /// IPictureDisp result is converted to an Image by GetPictureFromIPicture.
        /// </summary>
        public virtual System.Drawing.Image CreatePicture(int hSrcDC, int nSrcTop, int nSrcLeft, int nSrcBottom, int nSrcRight, int nDesiredHeight) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreatePicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            stdole.IPictureDisp temp0;
            {
                // The inner block only copies the returned interface into temp0; no conversion
                // happens until the return line.
                stdole.IPictureDisp unboxTemp = ocx.CreatePicture(hSrcDC, nSrcTop, nSrcLeft, nSrcBottom, nSrcRight, nDesiredHeight);
                temp0 = unboxTemp;
            }
            return GetPictureFromIPicture(temp0);
        }

        /// <summary>
        /// Takes the same rectangle and desired height as CreatePicture but no device context, and
        /// returns the control's int unchanged, with no unboxing or conversion beyond the copy.
        /// </summary>
        public virtual int CalculatePictureWidth(int nSrcTop, int nSrcLeft, int nSrcBottom, int nSrcRight, int nDesiredHeight) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalculatePictureWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int temp2;
            {
                int unboxTemp = ocx.CalculatePictureWidth(nSrcTop, nSrcLeft, nSrcBottom, nSrcRight, nDesiredHeight);
                temp2 = unboxTemp;
            }
            return temp2;
        }

        /// <summary>
        /// Both device-context handles are ints passed through unchecked; nothing is returned, so
        /// any result is whatever the control draws into hDestDC.
        /// </summary>
        public virtual void FitBlitToDestination(int hSrcDC, int nSrcTop, int nSrcLeft, int nSrcBottom, int nSrcRight, int hDestDC) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FitBlitToDestination", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.FitBlitToDestination(hSrcDC, nSrcTop, nSrcLeft, nSrcBottom, nSrcRight, hDestDC);
        }

        /// <summary>
        /// Both sizes go to the control untouched; the wrapper does not store them, so any effect
        /// on later calls lives in the control's own state.
        /// </summary>
        public virtual void SetDestinationSize(int nDestWidth, int nDestHeight) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetDestinationSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetDestinationSize(nDestWidth, nDestHeight);
        }

        /// <summary>
        /// Text and destination handle are forwarded as they are.
        /// </summary>
        public virtual void FitDisplayText(string sText, int hDestDC) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FitDisplayText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.FitDisplayText(sText, hDestDC);
        }

        /// <summary>
        /// Colors travel as raw ints, not System.Drawing.Color, so callers must convert before
        /// calling.
        /// </summary>
        public virtual void SetColors(int nForeColor, int nBackColor) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetColors", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetColors(nForeColor, nBackColor);
        }

        /// <summary>
        /// Takes a device-context handle; InvertPixelsPicture is the Image-based counterpart with
        /// the same single argument.
        /// </summary>
        public virtual void InvertPixels(int hSrcDC) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InvertPixels", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.InvertPixels(hSrcDC);
        }

        /// <summary>
        /// The rectangle again uses top, left, bottom, right order; the two bools are marshalled to
        /// the control along with the text and handle.
        /// </summary>
        public virtual void RectFitDisplayText(int nTop, int nLeft, int nBottom, int nRight, string sText, int hDestDC, bool bEraseBkgd, bool bEraseWithBlack) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RectFitDisplayText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.RectFitDisplayText(nTop, nLeft, nBottom, nRight, sText, hDestDC, bEraseBkgd, bEraseWithBlack);
        }

        /// <summary>
        /// Only a destination handle is passed; any text to draw must already be held by the
        /// control.
        /// </summary>
        public virtual void UpdateTextDisplay(int hDestDC) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UpdateTextDisplay", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.UpdateTextDisplay(hDestDC);
        }

        /// <summary>
        /// Takes a source and a destination handle, where UpdateImageDisplayPicture takes an Image
        /// and returns one.
        /// </summary>
        public virtual void UpdateImageDisplay(int hSrcDC, int hDestDC) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UpdateImageDisplay", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.UpdateImageDisplay(hSrcDC, hDestDC);
        }

        /// <summary>
        /// Any clearing happens inside the control; the wrapper has no buffers of its own.
        /// </summary>
        public virtual void ClearBuffers() {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClearBuffers", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ClearBuffers();
        }

        /// <summary>
        /// Same arguments as CreatePicture plus nDesiredWidth, with the same IPictureDisp to Image
        /// conversion of the result.
        /// </summary>
        public virtual System.Drawing.Image CreateThumbnail(int hSrcDC, int nSrcTop, int nSrcLeft, int nSrcBottom, int nSrcRight, int nDesiredHeight, int nDesiredWidth) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreateThumbnail", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            stdole.IPictureDisp temp0;
            {
                stdole.IPictureDisp unboxTemp = ocx.CreateThumbnail(hSrcDC, nSrcTop, nSrcLeft, nSrcBottom, nSrcRight, nDesiredHeight, nDesiredWidth);
                temp0 = unboxTemp;
            }
            return GetPictureFromIPicture(temp0);
        }

        public virtual System.Drawing.Image CreateThumbnailPicture(System.Drawing.Image picSource, int nSrcTop, int nSrcLeft, int nSrcBottom, int nSrcRight, int nDesiredHeight, int nDesiredWidth) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreateThumbnailPicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // GetIPictureFromPicture returns object, so the cast to IPictureDisp is needed before
            // the control can accept the picture.
            stdole.IPictureDisp typedPicSource = ((stdole.IPictureDisp)(GetIPictureFromPicture(picSource)));
            stdole.IPictureDisp temp2;
            {
                stdole.IPictureDisp unboxTemp = ocx.CreateThumbnailPicture(typedPicSource, nSrcTop, nSrcLeft, nSrcBottom, nSrcRight, nDesiredHeight, nDesiredWidth);
                temp2 = unboxTemp;
            }
            return GetPictureFromIPicture(temp2);
        }

        /// <summary>
        /// Image-based form of FitBlitToDestination: the source picture replaces the source handle,
        /// no destination handle is taken, and the result comes back as a new Image.
        /// </summary>
        public virtual System.Drawing.Image FitBlitToDestinationPicture(System.Drawing.Image picSource, int nSrcTop, int nSrcLeft, int nSrcBottom, int nSrcRight) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FitBlitToDestinationPicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            stdole.IPictureDisp typedPicSource = ((stdole.IPictureDisp)(GetIPictureFromPicture(picSource)));
            stdole.IPictureDisp temp3;
            {
                stdole.IPictureDisp unboxTemp = ocx.FitBlitToDestinationPicture(typedPicSource, nSrcTop, nSrcLeft, nSrcBottom, nSrcRight);
                temp3 = unboxTemp;
            }
            return GetPictureFromIPicture(temp3);
        }

        /// <summary>
        /// Takes only the text, where FitDisplayText also takes a destination handle; the drawn
        /// result is returned as an Image.
        /// </summary>
        public virtual System.Drawing.Image FitDisplayTextPicture(string sText) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FitDisplayTextPicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            stdole.IPictureDisp temp5;
            {
                stdole.IPictureDisp unboxTemp = ocx.FitDisplayTextPicture(sText);
                temp5 = unboxTemp;
            }
            return GetPictureFromIPicture(temp5);
        }

        /// <summary>
        /// Converts the Image for the control but returns nothing and reads nothing back.
        /// </summary>
        public virtual void InvertPixelsPicture(System.Drawing.Image picSource) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InvertPixelsPicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            stdole.IPictureDisp typedPicSource = ((stdole.IPictureDisp)(GetIPictureFromPicture(picSource)));
            ocx.InvertPixelsPicture(typedPicSource);
        }

        /// <summary>
        /// The source Image goes in converted to IPictureDisp, and the control's returned picture
        /// is converted back to an Image.
        /// </summary>
        public virtual System.Drawing.Image UpdateImageDisplayPicture(System.Drawing.Image picSource) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UpdateImageDisplayPicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            stdole.IPictureDisp typedPicSource = ((stdole.IPictureDisp)(GetIPictureFromPicture(picSource)));
            stdole.IPictureDisp temp5;
            {
                stdole.IPictureDisp unboxTemp = ocx.UpdateImageDisplayPicture(typedPicSource);
                temp5 = unboxTemp;
            }
            return GetPictureFromIPicture(temp5);
        }

        /// <summary>
        /// Takes no arguments, so its output depends entirely on state already held by the control.
        /// </summary>
        public virtual System.Drawing.Image UpdateTextDisplayPicture() {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UpdateTextDisplayPicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            stdole.IPictureDisp temp27;
            {
                stdole.IPictureDisp unboxTemp = ocx.UpdateTextDisplayPicture();
                temp27 = unboxTemp;
            }
            return GetPictureFromIPicture(temp27);
        }
        /// <summary>
        /// Builds the sink and advises it on the control's _DDCManipulatorEvents connection point,
        /// using ocx set earlier by AttachInterfaces. Any exception is swallowed, leaving the
        /// control running with no event sink and cookie still null.
        /// </summary>
        protected override void CreateSink() {
            try {
                eventMulticaster = new AxDCManipulatorEventMulticaster(this);
                cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(DCMANIPULATORLib._DDCManipulatorEvents));
            }
            catch (System.Exception) {}
        }
        protected override void DetachSink() {
            try {
                // If CreateSink failed, cookie is null; the resulting exception is absorbed by the
                // catch below, just like a failed disconnect.
                cookie.Disconnect();
            }
            catch (System.Exception) {}
        }
        /// <summary>
        /// Runs once AxHost has created the COM object; every other member depends on the ocx it
        /// sets here.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // The cast throws if the object lacks _DDCManipulator, and the catch then leaves
                // ocx null, so every property and method afterwards raises
                // InvalidActiveXStateException.
                ocx = ((DCMANIPULATORLib._DDCManipulator)(GetOcx()));
            }
            catch (System.Exception) {}
        }
    }

    /// <summary>
    /// ClassInterfaceType.None gives COM no automatic class interface, so the connection point
    /// reaches this object only through _DDCManipulatorEvents.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxDCManipulatorEventMulticaster : DCMANIPULATORLib._DDCManipulatorEvents {
        /// <summary>
        /// Owning host passed in by CreateSink and set once in the constructor.
        /// </summary>
        private AxDCManipulator parent;
        public AxDCManipulatorEventMulticaster(AxDCManipulator parent) {
            this.parent = parent;
        }
    }
}
