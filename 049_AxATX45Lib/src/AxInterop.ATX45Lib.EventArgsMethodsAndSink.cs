/*
 * Wraps an ActiveX editor control for Windows Forms and carries its events to .NET handlers. Each
 * event's data travels in a small argument class whose constructor copies every value into a
 * public field of the same name. The AxATX45 methods first check that the ocx interface has been
 * obtained, then pass their arguments unchanged to the COM object and return its result; ref
 * parameters let the control write values back into the caller's variables. AxHost drives the
 * lifecycle through the overrides: AttachInterfaces stores the ocx, CreateSink connects an event
 * multicaster to the _DATX45Events connection point, and DetachSink disconnects it. The internal
 * RaiseOn methods pass each event to its subscribed handler, if there is one.
 */
namespace AxATX45Lib
{
    /// <summary>
    /// Holds the three integers of a change notification. The constructor takes them in the order
    /// changedMask, param1, param2 and stores them without checks, so a caller that swaps two
    /// arguments gets no error.
    /// </summary>
    public class _DATX45Events_ATXChangeEvent
    {
        /// <summary>
        /// Stored exactly as received; no bits are masked or validated here.
        /// </summary>
        public int changedMask;

        public int param1;

        public int param2;

        /// <summary>
        /// Every argument class in this file follows this pattern: one constructor parameter per
        /// field, assigned in declaration order, with no defaults and no other constructors.
        /// </summary>
        public _DATX45Events_ATXChangeEvent(int changedMask, int param1, int param2) 
        {
            this.changedMask = changedMask;
            this.param1 = param1;
            this.param2 = param2;
        }
    }

    /// <summary>
    /// Pairs a short error code with its message. The message is stored as passed, so it can be
    /// null or empty if the raiser supplies that.
    /// </summary>
    public class _DATX45Events_ATXErrorEvent
    {
        /// <summary>
        /// A short, so any value passed from wider integer code must fit in the range -32768 to
        /// 32767.
        /// </summary>
        public short aTXErrorCode;

        public string aTXErrorMessage;

        public _DATX45Events_ATXErrorEvent(short aTXErrorCode, string aTXErrorMessage) 
        {
            this.aTXErrorCode = aTXErrorCode;
            this.aTXErrorMessage = aTXErrorMessage;
        }
    }

    /// <summary>
    /// Has the same two fields as the put event below but is a separate type, so a handler written
    /// for one event can't be attached to the other.
    /// </summary>
    public class _DATX45Events_ATXGetEvent
    {
        public short flag;

        /// <summary>
        /// Public and writable like every field in these classes; nothing here copies a changed
        /// value back to the control.
        /// </summary>
        public string userStr;

        public _DATX45Events_ATXGetEvent(short flag, string userStr) 
        {
            this.flag = flag;
            this.userStr = userStr;
        }
    }

    /// <summary>
    /// Same layout as the get event above: a short flag and a string, stored unchanged.
    /// </summary>
    public class _DATX45Events_ATXPutEvent
    {
        public short flag;

        public string userStr;

        public _DATX45Events_ATXPutEvent(short flag, string userStr) 
        {
            this.flag = flag;
            this.userStr = userStr;
        }
    }

    /// <summary>
    /// Carries one int for a vertical scroll click. Its horizontal counterpart,
    /// ATXHScrollClickEvent, is defined further down with scrollHorz.
    /// </summary>
    public class _DATX45Events_ATXVScrollClickEvent
    {
        public int scrollVert;

        public _DATX45Events_ATXVScrollClickEvent(int scrollVert) 
        {
            this.scrollVert = scrollVert;
        }
    }

    /// <summary>
    /// Carries x and y as ints, then fName and fIndex. DropFileStartEvent below shares the x and y
    /// fields but has fNumber in place of the name and index.
    /// </summary>
    public class _DATX45Events_DropFileEvent
    {
        public int x;

        public int y;

        /// <summary>
        /// Kept as given; no path normalisation or existence check happens here.
        /// </summary>
        public string fName;

        public short fIndex;

        public _DATX45Events_DropFileEvent(int x, int y, string fName, short fIndex) 
        {
            this.x = x;
            this.y = y;
            this.fName = fName;
            this.fIndex = fIndex;
        }
    }

    /// <summary>
    /// Same leading x and y as DropFileEvent, followed by a single short, fNumber.
    /// </summary>
    public class _DATX45Events_DropFileStartEvent
    {
        public int x;

        public int y;

        public short fNumber;

        public _DATX45Events_DropFileStartEvent(int x, int y, short fNumber) 
        {
            this.x = x;
            this.y = y;
            this.fNumber = fNumber;
        }
    }

    /// <summary>
    /// Has the most fields of any argument class here, seven in all. Because several neighbouring
    /// parameters share a type (oleCtl, oleNumber and longParam are all int), a caller that swaps
    /// arguments compiles fine but stores values in the wrong fields.
    /// </summary>
    public class _DATX45Events_ExternOleActionEvent
    {
        public short oleAction;

        public string oleServer;

        public int oleCtl;

        public int oleNumber;

        public short intParam;

        public int longParam;

        public string strParam;

        /// <summary>
        /// Parameter order is oleAction, oleServer, oleCtl, oleNumber, intParam, longParam,
        /// strParam. Each field is assigned from the parameter with the same name.
        /// </summary>
        public _DATX45Events_ExternOleActionEvent(short oleAction, string oleServer, int oleCtl, int oleNumber, short intParam, int longParam, string strParam) 
        {
            this.oleAction = oleAction;
            this.oleServer = oleServer;
            this.oleCtl = oleCtl;
            this.oleNumber = oleNumber;
            this.intParam = intParam;
            this.longParam = longParam;
            this.strParam = strParam;
        }
    }

    /// <summary>
    /// Same layout as KeyUpEvent: keyCode and shift, both short.
    /// </summary>
    public class _DATX45Events_KeyDownEvent
    {
        public short keyCode;

        public short shift;

        public _DATX45Events_KeyDownEvent(short keyCode, short shift) 
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    /// <summary>
    /// Holds a single short, keyAscii; unlike the down and up events it has no shift field.
    /// </summary>
    public class _DATX45Events_KeyPressEvent
    {
        public short keyAscii;

        public _DATX45Events_KeyPressEvent(short keyAscii) 
        {
            this.keyAscii = keyAscii;
        }
    }

    /// <summary>
    /// Mirrors KeyDownEvent field for field; the two stay separate types so their handlers can't be
    /// mixed.
    /// </summary>
    public class _DATX45Events_KeyUpEvent
    {
        public short keyCode;

        public short shift;

        public _DATX45Events_KeyUpEvent(short keyCode, short shift) 
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    /// <summary>
    /// MouseDown, MouseMove and MouseUp share one layout: short button and shift, then int x and y.
    /// </summary>
    public class _DATX45Events_MouseDownEvent
    {
        public short button;

        public short shift;

        public int x;

        public int y;

        /// <summary>
        /// Coordinates are int while button and shift are short. Keep the constructor argument
        /// order (button, shift, x, y) when raising the event.
        /// </summary>
        public _DATX45Events_MouseDownEvent(short button, short shift, int x, int y) 
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _DATX45Events_MouseMoveEvent
    {
        public short button;

        public short shift;

        public int x;

        public int y;

        public _DATX45Events_MouseMoveEvent(short button, short shift, int x, int y) 
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _DATX45Events_MouseUpEvent
    {
        public short button;

        public short shift;

        public int x;

        public int y;

        public _DATX45Events_MouseUpEvent(short button, short shift, int x, int y) 
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// Carries the page number and a short skipEndPageFlag. The flag is a plain public field, so a
    /// handler may assign it, but nothing in this class reads it back.
    /// </summary>
    public class _DATX45Events_PrintEndPageEvent
    {
        public short pageNumber;

        public short skipEndPageFlag;

        public _DATX45Events_PrintEndPageEvent(short pageNumber, short skipEndPageFlag) 
        {
            this.pageNumber = pageNumber;
            this.skipEndPageFlag = skipEndPageFlag;
        }
    }

    /// <summary>
    /// Has a short page number and two int indents. Compare PrintRegion and PrintAText, whose
    /// indent parameters are also int.
    /// </summary>
    public class _DATX45Events_PrintStartPageEvent
    {
        public short pageNumber;

        public int topIndent;

        public int leftIndent;

        public _DATX45Events_PrintStartPageEvent(short pageNumber, int topIndent, int leftIndent) 
        {
            this.pageNumber = pageNumber;
            this.topIndent = topIndent;
            this.leftIndent = leftIndent;
        }
    }

    /// <summary>
    /// Adds dialogString between the page number and skipPageFlag, in that constructor order.
    /// </summary>
    public class _DATX45Events_PrintThisPageEvent
    {
        public short pageNumber;

        public string dialogString;

        public short skipPageFlag;

        public _DATX45Events_PrintThisPageEvent(short pageNumber, string dialogString, short skipPageFlag) 
        {
            this.pageNumber = pageNumber;
            this.dialogString = dialogString;
            this.skipPageFlag = skipPageFlag;
        }
    }

    /// <summary>
    /// Horizontal counterpart of ATXVScrollClickEvent, with a single int, scrollHorz.
    /// </summary>
    public class _DATX45Events_ATXHScrollClickEvent
    {
        public int scrollHorz;

        public _DATX45Events_ATXHScrollClickEvent(int scrollHorz) 
        {
            this.scrollHorz = scrollHorz;
        }
    }

    /// <summary>
    /// The only argument classes here with bool fields are this one and
    /// ATXHtmlDeleteUnknownTagEvent. Both expose allow as a writable public field.
    /// </summary>
    public class _DATX45Events_TagProtectionFaultEvent
    {
        public short operation;

        public int hTag;

        public int nTag;

        public bool allow;

        /// <summary>
        /// hTag and nTag are both int and sit next to each other, so passing them in swapped order
        /// still compiles.
        /// </summary>
        public _DATX45Events_TagProtectionFaultEvent(short operation, int hTag, int nTag, bool allow) 
        {
            this.operation = operation;
            this.hTag = hTag;
            this.nTag = nTag;
            this.allow = allow;
        }
    }

    /// <summary>
    /// ATXHtmlTagEvent, ATXRtfTagEvent and HtmlTagFoundEvent all have an int iPrg, a short iChr and
    /// a tag string. Only the string field's name differs (htmlTag or rtfTag).
    /// </summary>
    public class _DATX45Events_ATXHtmlTagEvent
    {
        public int iPrg;

        public short iChr;

        public string htmlTag;

        public _DATX45Events_ATXHtmlTagEvent(int iPrg, short iChr, string htmlTag) 
        {
            this.iPrg = iPrg;
            this.iChr = iChr;
            this.htmlTag = htmlTag;
        }
    }

    public class _DATX45Events_ATXRtfTagEvent
    {
        public int iPrg;

        public short iChr;

        public string rtfTag;

        public _DATX45Events_ATXRtfTagEvent(int iPrg, short iChr, string rtfTag) 
        {
            this.iPrg = iPrg;
            this.iChr = iChr;
            this.rtfTag = rtfTag;
        }
    }

    /// <summary>
    /// Puts allow first, then tagName, par and pos. par is int and pos is short, the same type
    /// pairing used for iPrg and iChr in the tag events.
    /// </summary>
    public class _DATX45Events_ATXHtmlDeleteUnknownTagEvent
    {
        public bool allow;

        public string tagName;

        public int par;

        public short pos;

        public _DATX45Events_ATXHtmlDeleteUnknownTagEvent(bool allow, string tagName, int par, short pos) 
        {
            this.allow = allow;
            this.tagName = tagName;
            this.par = par;
            this.pos = pos;
        }
    }

    /// <summary>
    /// Same shape as ATXHtmlTagEvent but a separate type, so the two events keep separate handler
    /// signatures.
    /// </summary>
    public class _DATX45Events_HtmlTagFoundEvent
    {
        public int iPrg;

        public short iChr;

        public string htmlTag;

        public _DATX45Events_HtmlTagFoundEvent(int iPrg, short iChr, string htmlTag) 
        {
            this.iPrg = iPrg;
            this.iChr = iChr;
            this.htmlTag = htmlTag;
        }
    }

    public partial class AxATX45 : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// tag and n go in by value. name and value are ref, so whatever strings the control writes
        /// into them replace the caller's variables once the call returns.
        /// </summary>
        public virtual short ParseHtmlTagM(string tag, ref string name, ref string value, short n) 
        {
            // ocx stays null until AttachInterfaces succeeds. Throwing
            // InvalidActiveXStateException with the method name and MethodInvoke points to the
            // exact call made too early, which a NullReferenceException would not. Every wrapper
            // below repeats this guard.
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ParseHtmlTagM", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            // Any exception raised by the COM call is not caught here and reaches the caller. The
            // short result is returned as is, with no interpretation.
            c = this.ocx.ParseHtmlTagM(tag, ref name, ref value, n);
            return c;
        }

        /// <summary>
        /// All six parameters are ref. The control can overwrite each of them, so a caller needs
        /// initialised variables for all six even if it only wants one value back.
        /// </summary>
        public virtual short GetBodyAttribute(ref string bgImage, ref int bgColor, ref int text, ref int link, ref int alink, ref int vlink) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBodyAttribute", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.GetBodyAttribute(ref bgImage, ref bgColor, ref text, ref link, ref alink, ref vlink);
            return c;
        }

        /// <summary>
        /// Takes the same six values as GetBodyAttribute, but by value and in the same order. A
        /// value read there can be passed straight back here.
        /// </summary>
        public virtual short SetBodyAttribute(string bgImage, int bgColor, int text, int link, int alink, int vlink) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetBodyAttribute", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.SetBodyAttribute(bgImage, bgColor, text, link, alink, vlink);
            return c;
        }

        /// <summary>
        /// vbBody is ref, so the body text comes back through it rather than through the short
        /// result.
        /// </summary>
        public virtual short GetBodyTag(ref string vbBody) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBodyTag", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.GetBodyTag(ref vbBody);
            return c;
        }

        /// <summary>
        /// hTag goes in by value and anchor comes back through a ref string.
        /// </summary>
        public virtual short GetAnchorByHTag(int hTag, ref string anchor) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAnchorByHTag", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.GetAnchorByHTag(hTag, ref anchor);
            return c;
        }

        /// <summary>
        /// Read side of the title pair: the title arrives through the ref parameter. SetHtmlTitle
        /// below takes it by value.
        /// </summary>
        public virtual short GetHtmlTitle(ref string title) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetHtmlTitle", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.GetHtmlTitle(ref title);
            return c;
        }

        public virtual short SetHtmlTitle(string title) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHtmlTitle", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.SetHtmlTitle(title);
            return c;
        }

        /// <summary>
        /// Both arguments are short and go through unchanged; the short the control returns is
        /// passed back as the result.
        /// </summary>
        public virtual short GetHtmlFontSizeIndex(short size, short fontType) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetHtmlFontSizeIndex", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.GetHtmlFontSizeIndex(size, fontType);
            return c;
        }

        /// <summary>
        /// Unlike most wrappers, this one returns a string from the control instead of a short
        /// status.
        /// </summary>
        public virtual string About() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("About", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string c;
            c = this.ocx.About();
            return c;
        }

        public virtual short ClearAll() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClearAll", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.ClearAll();
            return c;
        }

        /// <summary>
        /// Returns an int straight from the control; the wrapper does no unit conversion.
        /// </summary>
        public virtual int DocHeight() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DocHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.DocHeight();
            return c;
        }

        /// <summary>
        /// C# has no named indexed properties, so an indexed COM property appears as a get_/set_
        /// method pair that takes the index first. The footer, header and tab properties below
        /// follow the same scheme.
        /// </summary>
        public virtual string get_FooterFText(short whatFooter) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_FooterFText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string c;
            c = this.ocx.get_FooterFText(whatFooter);
            return c;
        }

        /// <summary>
        /// param0 is the new value for the slot chosen by whatFooter. The setter returns nothing,
        /// so the caller gets no status back.
        /// </summary>
        public virtual void set_FooterFText(short whatFooter, string param0) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_FooterFText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_FooterFText(whatFooter, param0);
        }

        /// <summary>
        /// Header counterpart of get_FooterFText, indexed by a short whatHeader.
        /// </summary>
        public virtual string get_HeaderFText(short whatHeader) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_HeaderFText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string c;
            c = this.ocx.get_HeaderFText(whatHeader);
            return c;
        }

        /// <summary>
        /// Writes the header text for whatHeader; like set_FooterFText it has no return value.
        /// </summary>
        public virtual void set_HeaderFText(short whatHeader, string param0) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_HeaderFText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_HeaderFText(whatHeader, param0);
        }

        /// <summary>
        /// One of the few wrappers that returns a bool.
        /// </summary>
        public virtual bool IsHidden() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsHidden", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool c;
            c = this.ocx.IsHidden();
            return c;
        }

        /// <summary>
        /// NewHTag and NewNTag each return an int from the control. No value is cached or tracked
        /// on the .NET side, so each call reaches the control afresh.
        /// </summary>
        public virtual int NewHTag() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NewHTag", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.NewHTag();
            return c;
        }

        public virtual int NewNTag() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NewNTag", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.NewNTag();
            return c;
        }

        /// <summary>
        /// The index is a short, as in every indexed accessor in this file.
        /// </summary>
        public virtual short get_TabAlignment(short index) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_TabAlignment", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.get_TabAlignment(index);
            return c;
        }

        public virtual void set_TabAlignment(short index, short param0) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_TabAlignment", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_TabAlignment(index, param0);
        }

        /// <summary>
        /// get_TabLocations returns int while get_TabAlignment returns short for the same kind of
        /// index, so keep the element types apart when copying between them.
        /// </summary>
        public virtual int get_TabLocations(short index) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_TabLocations", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.get_TabLocations(index);
            return c;
        }

        public virtual void set_TabLocations(short index, int param0) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_TabLocations", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_TabLocations(index, param0);
        }

        public virtual int TextLength() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.TextLength();
            return c;
        }

        /// <summary>
        /// Void wrapper: the control gets parnum, and nothing comes back to report success.
        /// </summary>
        public virtual void delPar(int parnum) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("delPar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.delPar(parnum);
        }

        /// <summary>
        /// The dp-prefixed tab accessors match the plain ones in signature (short index, short
        /// alignment, int location) but call separate COM members.
        /// </summary>
        public virtual short get_dpTabAlignment(short index) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_dpTabAlignment", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.get_dpTabAlignment(index);
            return c;
        }

        public virtual void set_dpTabAlignment(short index, short param0) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_dpTabAlignment", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_dpTabAlignment(index, param0);
        }

        public virtual int get_dpTabLocations(short index) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_dpTabLocations", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.get_dpTabLocations(index);
            return c;
        }

        public virtual void set_dpTabLocations(short index, int param0) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_dpTabLocations", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_dpTabLocations(index, param0);
        }

        /// <summary>
        /// Returns an int count-like value from the control unchanged.
        /// </summary>
        public virtual int numParagraphs() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("numParagraphs", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.numParagraphs();
            return c;
        }

        public virtual int AtxStruct() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AtxStruct", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.AtxStruct();
            return c;
        }

        /// <summary>
        /// ToUpper and ToLower take no arguments and return nothing. Whatever they act on is chosen
        /// inside the control.
        /// </summary>
        public virtual void ToUpper() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ToUpper", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ToUpper();
        }

        public virtual void ToLower() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ToLower", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ToLower();
        }

        public virtual int FindPhraseEX(
                    string what, 
                    int dir, 
                    bool @case, 
                    string name, 
                    int ht, 
                    int wd, 
                    int bl, 
                    int it, 
                    int ul, 
                    int st, 
                    int sh, 
                    int su, 
                    int color, 
                    int hi, 
                    int tag, 
                    ref int lBeg, 
                    ref int lFin) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindPhraseEX", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            // Arguments are forwarded in declaration order. Most are int, so reordering them here
            // would compile and silently send values to the wrong positions.
            c = this.ocx.FindPhraseEX(what, dir, @case, name, ht, wd, bl, it, ul, st, sh, su, color, hi, tag, ref lBeg, ref lFin);
            return c;
        }

        /// <summary>
        /// bord goes in by value. side, shape and shadow come back through ref shorts, since the
        /// method itself returns nothing.
        /// </summary>
        public virtual void GETBORDER(int bord, ref short side, ref short shape, ref short shadow) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GETBORDER", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GETBORDER(bord, ref side, ref shape, ref shadow);
        }

        /// <summary>
        /// Takes the same three shorts that GETBORDER writes out and returns an int, so the two can
        /// be paired by a caller.
        /// </summary>
        public virtual int MakeBorder(short side, short shape, short shadow) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MakeBorder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.MakeBorder(side, shape, shadow);
            return c;
        }

        public virtual void PrintFinish() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintFinish", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintFinish();
        }

        /// <summary>
        /// topIndent is ref, so the control can write an updated indent back into the caller's
        /// variable. par_from and par_to are int here, while PrintAText takes its paragraph bounds
        /// as short.
        /// </summary>
        public virtual short PrintRegion(ref int topIndent, int textOnPage, int leftIndent, int docWidth, int par_from, int par_to) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintRegion", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.PrintRegion(ref topIndent, textOnPage, leftIndent, docWidth, par_from, par_to);
            return c;
        }

        public virtual void PrintTitle(string lpsz) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintTitle", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintTitle(lpsz);
        }

        /// <summary>
        /// Every argument is by value. parfrom, parto and flags are short, so paragraph numbers
        /// above 32767 can't be expressed through this method.
        /// </summary>
        public virtual short PrintAText(int topIndent, int bottomIndent, int leftIndent, int docWidth, short parfrom, short parto, short flags) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintAText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.PrintAText(topIndent, bottomIndent, leftIndent, docWidth, parfrom, parto, flags);
            return c;
        }

        /// <summary>
        /// Like PrintAText, except the page selection is a single string (pages) in place of
        /// parfrom and parto.
        /// </summary>
        public virtual short PrintATextPages(int topIndent, int bottomIndent, int leftIndent, int docWidth, string pages, short flags) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintATextPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.PrintATextPages(topIndent, bottomIndent, leftIndent, docWidth, pages, flags);
            return c;
        }

        /// <summary>
        /// PrintInit, PrintExit, PrintStart, PrintStartDoc and PrintEndDoc each take the
        /// device-context handle as an int and pass it on unchanged. Their return types differ:
        /// int, void, short, int and void.
        /// </summary>
        public virtual int PrintInit(int hDC) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintInit", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.PrintInit(hDC);
            return c;
        }

        public virtual void PrintExit(int hDC) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintExit", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintExit(hDC);
        }

        public virtual short PrintStart(int hDC) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintStart", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.PrintStart(hDC);
            return c;
        }

        public virtual int PrintStartDoc(int hDC) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintStartDoc", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int c;
            c = this.ocx.PrintStartDoc(hDC);
            return c;
        }

        public virtual void PrintEndDoc(int hDC) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintEndDoc", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintEndDoc(hDC);
        }

        /// <summary>
        /// All three parameters are ref shorts that the control may overwrite; the short result is
        /// returned separately.
        /// </summary>
        public virtual short TableParagraphs(ref short tableRow, ref  short tableCol, ref short tableCellRow) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TableParagraphs", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.TableParagraphs(ref tableRow, ref tableCol, ref tableCellRow);
            return c;
        }

        public virtual short TableRows() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TableRows", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.TableRows();
            return c;
        }

        /// <summary>
        /// rows and cols are short and forwarded without range checks, so zero or negative counts
        /// reach the control unchanged.
        /// </summary>
        public virtual short InsertTable(short rows, short cols) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertTable", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.InsertTable(rows, cols);
            return c;
        }

        public virtual short ConvertToTable() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertToTable", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.ConvertToTable();
            return c;
        }

        public virtual short TableBorder(short border) 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TableBorder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.TableBorder(border);
            return c;
        }

        public virtual short DeleteTableRow() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteTableRow", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.DeleteTableRow();
            return c;
        }

        public virtual short DeleteTableCell() 
        {
            if ((this.ocx == null)) 
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteTableCell", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short c;
            c = this.ocx.DeleteTableCell();
            return c;
        }

        /// <summary>
        /// AxHost calls this to hook up events. The multicaster is built around this wrapper, and
        /// ConnectionPointCookie connects it to the ocx for the _DATX45Events interface. Any
        /// exception is caught and discarded, so if connecting fails the control still loads but no
        /// events arrive through this sink.
        /// </summary>
        protected override void CreateSink() 
        {
            try
            {
                this.eventMulticaster = new AxATX45EventMulticaster(this);
                // Uses this.ocx, so it depends on AttachInterfaces having already set that field.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ATX45Lib._DATX45Events));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Disconnect ends the connection made in CreateSink. If CreateSink failed and cookie is
        /// still null, the resulting exception is caught and dropped here too.
        /// </summary>
        protected override void DetachSink() 
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// GetOcx returns the hosted COM object, and the cast pins it to the _DATX45 interface that
        /// every wrapper above calls. If the cast throws, the exception is discarded and ocx keeps
        /// its earlier value, so the wrappers then raise InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() 
        {
            try
            {
                this.ocx = ((ATX45Lib._DATX45)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can raise the event. If no handler is subscribed
        /// the notification is dropped without error. Otherwise the delegate runs synchronously on
        /// the calling thread, and every subscriber gets the same argument object.
        /// </summary>
        internal void RaiseOnATXChange(object sender, _DATX45Events_ATXChangeEvent e) 
        {
            if ((this.atxChangeHandler != null)) 
            {
                this.atxChangeHandler(sender, e);
            }
        }

        /// <summary>
        /// Follows the same check-then-invoke pattern as RaiseOnATXChange. An exception thrown by a
        /// handler propagates back to whoever called this method.
        /// </summary>
        internal void RaiseOnATXError(object sender, _DATX45Events_ATXErrorEvent e) 
        {
            if ((this.atxErrorHandler != null)) 
            {
                this.atxErrorHandler(sender, e);
            }
        }

        internal void RaiseOnATXGet(object sender, _DATX45Events_ATXGetEvent e) 
        {
            if ((this.atxGetHandler != null)) 
            {
                this.atxGetHandler(sender, e);
            }
        }

        internal void RaiseOnATXPut(object sender, _DATX45Events_ATXPutEvent e) 
        {
            if ((this.atxPutHandler != null)) 
            {
                this.atxPutHandler(sender, e);
            }
        }

        internal void RaiseOnATXVScrollClick(object sender, _DATX45Events_ATXVScrollClickEvent e) 
        {
            if ((this.atxVScrollClickHandler != null)) 
            {
                this.atxVScrollClickHandler(sender, e);
            }
        }

        /// <summary>
        /// Click has no event data, so it uses the plain System.EventArgs instead of a dedicated
        /// argument class.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, System.EventArgs e) 
        {
            if ((this.clickEventHandler != null)) 
            {
                this.clickEventHandler(sender, e);
            }
        }

        /// <summary>
        /// Double-click likewise carries only System.EventArgs.
        /// </summary>
        internal void RaiseOnDblClick(object sender, System.EventArgs e) 
        {
            if ((this.dblClickHandler != null)) 
            {
                this.dblClickHandler(sender, e);
            }
        }

        /// <summary>
        /// Each drop notification arrives with its own argument object; nothing here groups it with
        /// the matching DropFileStart call.
        /// </summary>
        internal void RaiseOnDropFile(object sender, _DATX45Events_DropFileEvent e) 
        {
            if ((this.dropFileHandler != null)) 
            {
                this.dropFileHandler(sender, e);
            }
        }

        internal void RaiseOnDropFileStart(object sender, _DATX45Events_DropFileStartEvent e) 
        {
            if ((this.dropFileStartHandler != null)) 
            {
                this.dropFileStartHandler(sender, e);
            }
        }

        internal void RaiseOnExternOleActionEvent(object sender, _DATX45Events_ExternOleActionEvent e) 
        {
            if ((this.externOleActionEventHandler != null)) 
            {
                this.externOleActionEventHandler(sender, e);
            }
        }

        /// <summary>
        /// The key and mouse raisers pass their argument objects by reference. A handler that
        /// changes a field alters the object the caller holds.
        /// </summary>
        internal void RaiseOnKeyDownEvent(object sender, _DATX45Events_KeyDownEvent e) 
        {
            if ((this.keyDownEventHandler != null)) 
            {
                this.keyDownEventHandler(sender, e);
            }
        }

        internal void RaiseOnKeyPressEvent(object sender, _DATX45Events_KeyPressEvent e) 
        {
            if ((this.keyPressEventHandler != null)) 
            {
                this.keyPressEventHandler(sender, e);
            }
        }

        internal void RaiseOnKeyUpEvent(object sender, _DATX45Events_KeyUpEvent e) 
        {
            if ((this.keyUpEventHandler != null)) 
            {
                this.keyUpEventHandler(sender, e);
            }
        }

        internal void RaiseOnMouseDownEvent(object sender, _DATX45Events_MouseDownEvent e) 
        {
            if ((this.mouseDownEventHandler != null)) 
            {
                this.mouseDownEventHandler(sender, e);
            }
        }

        internal void RaiseOnMouseMoveEvent(object sender, _DATX45Events_MouseMoveEvent e) 
        {
            if ((this.mouseMoveEventHandler != null)) 
            {
                this.mouseMoveEventHandler(sender, e);
            }
        }

        internal void RaiseOnMouseUpEvent(object sender, _DATX45Events_MouseUpEvent e) 
        {
            if ((this.mouseUpEventHandler != null)) 
            {
                this.mouseUpEventHandler(sender, e);
            }
        }

        /// <summary>
        /// Handlers may set skipEndPageFlag on e. The caller sees the change afterwards only by
        /// reading the same object it passed in.
        /// </summary>
        internal void RaiseOnPrintEndPage(object sender, _DATX45Events_PrintEndPageEvent e) 
        {
            if ((this.printEndPageHandler != null)) 
            {
                this.printEndPageHandler(sender, e);
            }
        }

        internal void RaiseOnPrintStartPage(object sender, _DATX45Events_PrintStartPageEvent e) 
        {
            if ((this.printStartPageHandler != null)) 
            {
                this.printStartPageHandler(sender, e);
            }
        }

        /// <summary>
        /// A change a handler makes to skipPageFlag or dialogString stays on e after this returns,
        /// for the caller to read.
        /// </summary>
        internal void RaiseOnPrintThisPage(object sender, _DATX45Events_PrintThisPageEvent e) 
        {
            if ((this.printThisPageHandler != null)) 
            {
                this.printThisPageHandler(sender, e);
            }
        }

        internal void RaiseOnATXHScrollClick(object sender, _DATX45Events_ATXHScrollClickEvent e) 
        {
            if ((this.atxHScrollClickHandler != null)) 
            {
                this.atxHScrollClickHandler(sender, e);
            }
        }

        /// <summary>
        /// A handler can set e.allow. As with the print flags, the change lives only on the
        /// argument object passed in.
        /// </summary>
        internal void RaiseOnTagProtectionFault(object sender, _DATX45Events_TagProtectionFaultEvent e) 
        {
            if ((this.tagProtectionFaultHandler != null)) 
            {
                this.tagProtectionFaultHandler(sender, e);
            }
        }

        /// <summary>
        /// End of HTML parsing carries no data, so it uses System.EventArgs.
        /// </summary>
        internal void RaiseOnATXHtmlEndParsing(object sender, System.EventArgs e) 
        {
            if ((this.atxHtmlEndParsingHandler != null)) 
            {
                this.atxHtmlEndParsingHandler(sender, e);
            }
        }

        internal void RaiseOnATXHtmlTag(object sender, _DATX45Events_ATXHtmlTagEvent e) 
        {
            if ((this.atxHtmlTagHandler != null)) 
            {
                this.atxHtmlTagHandler(sender, e);
            }
        }

        internal void RaiseOnATXRtfTag(object sender, _DATX45Events_ATXRtfTagEvent e) 
        {
            if ((this.atxRtfTagHandler != null)) 
            {
                this.atxRtfTagHandler(sender, e);
            }
        }

        /// <summary>
        /// e.allow is writable here as well; whatever a handler sets remains on the object the
        /// caller passed in.
        /// </summary>
        internal void RaiseOnATXHtmlDeleteUnknownTag(object sender, _DATX45Events_ATXHtmlDeleteUnknownTagEvent e) 
        {
            if ((this.atxHtmlDeleteUnknownTagHandler != null)) 
            {
                this.atxHtmlDeleteUnknownTagHandler(sender, e);
            }
        }

        /// <summary>
        /// Last raiser. Its argument has the same layout as ATXHtmlTagEvent but goes to a separate
        /// handler field, htmlTagFoundHandler.
        /// </summary>
        internal void RaiseOnHtmlTagFound(object sender, _DATX45Events_HtmlTagFoundEvent e) 
        {
            if ((this.htmlTagFoundHandler != null)) 
            {
                this.htmlTagFoundHandler(sender, e);
            }
        }
    }
}
