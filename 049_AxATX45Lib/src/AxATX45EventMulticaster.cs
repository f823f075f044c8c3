namespace AxATX45Lib {

    public delegate void _DATX45Events_ATXChangeEventHandler(object sender, _DATX45Events_ATXChangeEvent e);

    public delegate void _DATX45Events_ATXErrorEventHandler(object sender, _DATX45Events_ATXErrorEvent e);

    public delegate void _DATX45Events_ATXGetEventHandler(object sender, _DATX45Events_ATXGetEvent e);

    public delegate void _DATX45Events_ATXPutEventHandler(object sender, _DATX45Events_ATXPutEvent e);

    public delegate void _DATX45Events_ATXVScrollClickEventHandler(object sender, _DATX45Events_ATXVScrollClickEvent e);

    public delegate void _DATX45Events_DropFileEventHandler(object sender, _DATX45Events_DropFileEvent e);

    public delegate void _DATX45Events_DropFileStartEventHandler(object sender, _DATX45Events_DropFileStartEvent e);

    public delegate void _DATX45Events_ExternOleActionEventHandler(object sender, _DATX45Events_ExternOleActionEvent e);

    public delegate void _DATX45Events_KeyDownEventHandler(object sender, _DATX45Events_KeyDownEvent e);

    public delegate void _DATX45Events_KeyPressEventHandler(object sender, _DATX45Events_KeyPressEvent e);

    public delegate void _DATX45Events_KeyUpEventHandler(object sender, _DATX45Events_KeyUpEvent e);

    public delegate void _DATX45Events_MouseDownEventHandler(object sender, _DATX45Events_MouseDownEvent e);

    public delegate void _DATX45Events_MouseMoveEventHandler(object sender, _DATX45Events_MouseMoveEvent e);

    public delegate void _DATX45Events_MouseUpEventHandler(object sender, _DATX45Events_MouseUpEvent e);

    public delegate void _DATX45Events_PrintEndPageEventHandler(object sender, _DATX45Events_PrintEndPageEvent e);

    public delegate void _DATX45Events_PrintStartPageEventHandler(object sender, _DATX45Events_PrintStartPageEvent e);

    public delegate void _DATX45Events_PrintThisPageEventHandler(object sender, _DATX45Events_PrintThisPageEvent e);

    public delegate void _DATX45Events_ATXHScrollClickEventHandler(object sender, _DATX45Events_ATXHScrollClickEvent e);

    public delegate void _DATX45Events_TagProtectionFaultEventHandler(object sender, _DATX45Events_TagProtectionFaultEvent e);

    public delegate void _DATX45Events_ATXHtmlTagEventHandler(object sender, _DATX45Events_ATXHtmlTagEvent e);

    public delegate void _DATX45Events_ATXRtfTagEventHandler(object sender, _DATX45Events_ATXRtfTagEvent e);

    public delegate void _DATX45Events_ATXHtmlDeleteUnknownTagEventHandler(object sender, _DATX45Events_ATXHtmlDeleteUnknownTagEvent e);

    public delegate void _DATX45Events_HtmlTagFoundEventHandler(object sender, _DATX45Events_HtmlTagFoundEvent e);

    /// <summary>
    /// The sink the wrapper advises on the control's _DATX45Events connection point: each call
    /// becomes an event object raised on the wrapper with the wrapper as sender, and the values a
    /// handler leaves in the object's fields go back to the control through the by-reference
    /// arguments.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxATX45EventMulticaster : ATX45Lib._DATX45Events {

        private AxATX45 parent;

        public AxATX45EventMulticaster(AxATX45 parent) {
            this.parent = parent;
        }

        public virtual void ATXChange(ref int changedMask, ref int param1, ref int param2) {
            _DATX45Events_ATXChangeEvent e = new _DATX45Events_ATXChangeEvent(changedMask, param1, param2);
            this.parent.RaiseOnATXChange(this.parent, e);
            changedMask = e.changedMask;
            param1 = e.param1;
            param2 = e.param2;
        }

        public virtual void ATXError(ref short aTXErrorCode, ref string aTXErrorMessage) {
            _DATX45Events_ATXErrorEvent e = new _DATX45Events_ATXErrorEvent(aTXErrorCode, aTXErrorMessage);
            this.parent.RaiseOnATXError(this.parent, e);
            aTXErrorCode = e.aTXErrorCode;
            aTXErrorMessage = e.aTXErrorMessage;
        }

        public virtual void ATXGet(ref short flag, ref string userStr) {
            _DATX45Events_ATXGetEvent e = new _DATX45Events_ATXGetEvent(flag, userStr);
            this.parent.RaiseOnATXGet(this.parent, e);
            flag = e.flag;
            userStr = e.userStr;
        }

        public virtual void ATXPut(ref short flag, ref string userStr) {
            _DATX45Events_ATXPutEvent e = new _DATX45Events_ATXPutEvent(flag, userStr);
            this.parent.RaiseOnATXPut(this.parent, e);
            flag = e.flag;
            userStr = e.userStr;
        }

        public virtual void ATXVScrollClick(ref int scrollVert) {
            _DATX45Events_ATXVScrollClickEvent e = new _DATX45Events_ATXVScrollClickEvent(scrollVert);
            this.parent.RaiseOnATXVScrollClick(this.parent, e);
            scrollVert = e.scrollVert;
        }

        public virtual void Click() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnClickEvent(this.parent, e);
        }

        public virtual void DblClick() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDblClick(this.parent, e);
        }

        public virtual void DropFile(ref int x, ref int y, ref string fName, ref short fIndex) {
            _DATX45Events_DropFileEvent e = new _DATX45Events_DropFileEvent(x, y, fName, fIndex);
            this.parent.RaiseOnDropFile(this.parent, e);
            x = e.x;
            y = e.y;
            fName = e.fName;
            fIndex = e.fIndex;
        }

        public virtual void DropFileStart(ref int x, ref int y, ref short fNumber) {
            _DATX45Events_DropFileStartEvent e = new _DATX45Events_DropFileStartEvent(x, y, fNumber);
            this.parent.RaiseOnDropFileStart(this.parent, e);
            x = e.x;
            y = e.y;
            fNumber = e.fNumber;
        }

        public virtual void ExternOleAction(ref short oleAction, ref string oleServer, ref int oleCtl, ref int oleNumber, ref short intParam, ref int longParam, ref string strParam) {
            _DATX45Events_ExternOleActionEvent e = new _DATX45Events_ExternOleActionEvent(oleAction, oleServer, oleCtl, oleNumber, intParam, longParam, strParam);
            this.parent.RaiseOnExternOleActionEvent(this.parent, e);
            oleAction = e.oleAction;
            oleServer = e.oleServer;
            oleCtl = e.oleCtl;
            oleNumber = e.oleNumber;
            intParam = e.intParam;
            longParam = e.longParam;
            strParam = e.strParam;
        }

        public virtual void KeyDown(ref short keyCode, short shift) {
            _DATX45Events_KeyDownEvent e = new _DATX45Events_KeyDownEvent(keyCode, shift);
            this.parent.RaiseOnKeyDownEvent(this.parent, e);
            keyCode = e.keyCode;
        }

        public virtual void KeyPress(ref short keyAscii) {
            _DATX45Events_KeyPressEvent e = new _DATX45Events_KeyPressEvent(keyAscii);
            this.parent.RaiseOnKeyPressEvent(this.parent, e);
            keyAscii = e.keyAscii;
        }

        public virtual void KeyUp(ref short keyCode, short shift) {
            _DATX45Events_KeyUpEvent e = new _DATX45Events_KeyUpEvent(keyCode, shift);
            this.parent.RaiseOnKeyUpEvent(this.parent, e);
            keyCode = e.keyCode;
        }

        public virtual void MouseDown(short button, short shift, int x, int y) {
            _DATX45Events_MouseDownEvent e = new _DATX45Events_MouseDownEvent(button, shift, x, y);
            this.parent.RaiseOnMouseDownEvent(this.parent, e);
        }

        public virtual void MouseMove(short button, short shift, int x, int y) {
            _DATX45Events_MouseMoveEvent e = new _DATX45Events_MouseMoveEvent(button, shift, x, y);
            this.parent.RaiseOnMouseMoveEvent(this.parent, e);
        }

        public virtual void MouseUp(short button, short shift, int x, int y) {
            _DATX45Events_MouseUpEvent e = new _DATX45Events_MouseUpEvent(button, shift, x, y);
            this.parent.RaiseOnMouseUpEvent(this.parent, e);
        }

        public virtual void PrintEndPage(ref short pageNumber, ref short skipEndPageFlag) {
            _DATX45Events_PrintEndPageEvent e = new _DATX45Events_PrintEndPageEvent(pageNumber, skipEndPageFlag);
            this.parent.RaiseOnPrintEndPage(this.parent, e);
            pageNumber = e.pageNumber;
            skipEndPageFlag = e.skipEndPageFlag;
        }

        public virtual void PrintStartPage(ref short pageNumber, ref int topIndent, ref int leftIndent) {
            _DATX45Events_PrintStartPageEvent e = new _DATX45Events_PrintStartPageEvent(pageNumber, topIndent, leftIndent);
            this.parent.RaiseOnPrintStartPage(this.parent, e);
            pageNumber = e.pageNumber;
            topIndent = e.topIndent;
            leftIndent = e.leftIndent;
        }

        public virtual void PrintThisPage(ref short pageNumber, ref string dialogString, ref short skipPageFlag) {
            _DATX45Events_PrintThisPageEvent e = new _DATX45Events_PrintThisPageEvent(pageNumber, dialogString, skipPageFlag);
            this.parent.RaiseOnPrintThisPage(this.parent, e);
            pageNumber = e.pageNumber;
            dialogString = e.dialogString;
            skipPageFlag = e.skipPageFlag;
        }

        public virtual void ATXHScrollClick(ref int scrollHorz) {
            _DATX45Events_ATXHScrollClickEvent e = new _DATX45Events_ATXHScrollClickEvent(scrollHorz);
            this.parent.RaiseOnATXHScrollClick(this.parent, e);
            scrollHorz = e.scrollHorz;
        }

        public virtual void TagProtectionFault(short operation, int hTag, int nTag, ref bool allow) {
            _DATX45Events_TagProtectionFaultEvent e = new _DATX45Events_TagProtectionFaultEvent(operation, hTag, nTag, allow);
            this.parent.RaiseOnTagProtectionFault(this.parent, e);
            allow = e.allow;
        }

        public virtual void ATXHtmlEndParsing() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnATXHtmlEndParsing(this.parent, e);
        }

        public virtual void ATXHtmlTag(ref int iPrg, ref short iChr, ref string htmlTag) {
            _DATX45Events_ATXHtmlTagEvent e = new _DATX45Events_ATXHtmlTagEvent(iPrg, iChr, htmlTag);
            this.parent.RaiseOnATXHtmlTag(this.parent, e);
            iPrg = e.iPrg;
            iChr = e.iChr;
            htmlTag = e.htmlTag;
        }

        public virtual void ATXRtfTag(ref int iPrg, ref short iChr, ref string rtfTag) {
            _DATX45Events_ATXRtfTagEvent e = new _DATX45Events_ATXRtfTagEvent(iPrg, iChr, rtfTag);
            this.parent.RaiseOnATXRtfTag(this.parent, e);
            iPrg = e.iPrg;
            iChr = e.iChr;
            rtfTag = e.rtfTag;
        }

        public virtual void ATXHtmlDeleteUnknownTag(ref bool allow, string tagName, int par, short pos) {
            _DATX45Events_ATXHtmlDeleteUnknownTagEvent e = new _DATX45Events_ATXHtmlDeleteUnknownTagEvent(allow, tagName, par, pos);
            this.parent.RaiseOnATXHtmlDeleteUnknownTag(this.parent, e);
            allow = e.allow;
        }

        public virtual void HtmlTagFound(int iPrg, short iChr, string htmlTag) {
            _DATX45Events_HtmlTagFoundEvent e = new _DATX45Events_HtmlTagFoundEvent(iPrg, iChr, htmlTag);
            this.parent.RaiseOnHtmlTagFound(this.parent, e);
        }

    }
}
