/*
 * Exposes the hosted ActiveX control's operations as virtual methods of the AxHost wrapper, and
 * its notifications as .NET events. These operations cover HTML, fonts, anchors, tables, frames,
 * OLE objects and scan rectangles. Every method follows one pattern: it checks that the ocx
 * reference is set and throws InvalidActiveXStateException naming itself when it is not. Otherwise
 * it forwards its arguments unchanged to the same-named member of ocx and returns that member's
 * result without inspecting it. Ref parameters flow both ways, so whatever ocx writes into them
 * reaches the caller. Each event keeps its subscribers in one multicast delegate field of this
 * class, built up and torn down with Delegate.Combine and Delegate.Remove.
 */
namespace AxATX45Lib
{


    public partial class AxATX45 : System.Windows.Forms.AxHost
    {
        
        /// <summary>
        /// Both shorts go straight to ocx, and the returned short is whatever the control reports,
        /// with no mapping or range check on this side. Because the method is virtual, a subclass
        /// can intercept or adjust the value before callers see it.
        /// </summary>
        public virtual short GetHtmlFontSize(short sizeIndex, short fontType)
        {
            // This null check is the only precondition enforced here, and every method below
            // repeats it. A call made before ocx is assigned fails with a named exception instead
            // of a NullReferenceException from the forwarded call.
            if ((this.ocx == null))
            {
                // The exception records the member name and MethodInvoke, so a caller catching it
                // can tell which member was attempted and that it was a method call rather than a
                // property get or set.
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetHtmlFontSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.GetHtmlFontSize(sizeIndex, fontType);
            // retVal is returned as is. No status value is turned into an exception here or in any
            // method of this file, so callers must check the short themselves.
            return retVal;
        }
        
        public virtual short AssignHtmlStyle(short style, short flag)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AssignHtmlStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.AssignHtmlStyle(style, flag);
            return retVal;
        }
        
        /// <summary>
        /// The string is handed over as is, including null or empty. Any checking or parsing of
        /// html_string happens inside the control, not in this wrapper.
        /// </summary>
        public virtual short InsertHtmlTag(string html_string)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertHtmlTag", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.InsertHtmlTag(html_string);
            return retVal;
        }
        
        public virtual short SetHtmlLeftIndent(short indent, short flag)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHtmlLeftIndent", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.SetHtmlLeftIndent(indent, flag);
            return retVal;
        }
        
        /// <summary>
        /// headTag is passed by ref, so the caller's value goes in and, after the call, the
        /// caller's variable holds whatever ocx left in it. tagNum travels by value alongside it.
        /// </summary>
        public virtual short GetHtmlHead(ref string headTag, short tagNum)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetHtmlHead", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.GetHtmlHead(ref headTag, tagNum);
            return retVal;
        }
        
        /// <summary>
        /// A single string goes in and a short comes out. Unlike GetHtmlHead there is no ref
        /// parameter, so nothing is written back to the caller.
        /// </summary>
        public virtual short SetHtmlHead(string headStr)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHtmlHead", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.SetHtmlHead(headStr);
            return retVal;
        }
        
        /// <summary>
        /// fName is forwarded without any path check; whether the file exists or the name is valid
        /// is not tested before the call.
        /// </summary>
        public virtual short SetHtmlFileName(string fName)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHtmlFileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.SetHtmlFileName(fName);
            return retVal;
        }
        
        /// <summary>
        /// Both strings travel by ref, so file_name and program_name can each be changed by the
        /// control. C# requires both caller variables to be definitely assigned before the call.
        /// </summary>
        public virtual short GetDefaultProgramM(ref string file_name, ref string program_name)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDefaultProgramM", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.GetDefaultProgramM(ref file_name, ref program_name);
            return retVal;
        }
        
        /// <summary>
        /// The four arguments map one to one onto the control's parameters in the same order.
        /// Swapping family, charSet or size, all shorts, would still compile but send wrong values.
        /// </summary>
        public virtual short SetFixWidthFont(string fontName, short family, short charSet, short size)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetFixWidthFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.SetFixWidthFont(fontName, family, charSet, size);
            return retVal;
        }
        
        /// <summary>
        /// The signature is identical to SetFixWidthFont and only the ocx member called differs, so
        /// an edit that pastes one body into the other would compile and silently call the wrong
        /// member.
        /// </summary>
        public virtual short SetVarWidthFont(string fontName, short family, short charSet, short size)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetVarWidthFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.SetVarWidthFont(fontName, family, charSet, size);
            return retVal;
        }
        
        /// <summary>
        /// flag is an int, wider than the shorts most methods here take. The int returned by
        /// MakeRtf2HtmlFlagM fits this parameter without a cast.
        /// </summary>
        public virtual short Rtf2Html(int flag)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Rtf2Html", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.Rtf2Html(flag);
            return retVal;
        }
        
        /// <summary>
        /// The result is an int rather than a short. The four short inputs are combined inside the
        /// control, not in this wrapper, so how they are packed cannot be read from here.
        /// </summary>
        public virtual int MakeRtf2HtmlFlagM(short styleForBold, short styleForItalic, short styleForUnder, short styleForTT)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MakeRtf2HtmlFlagM", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.MakeRtf2HtmlFlagM(styleForBold, styleForItalic, styleForUnder, styleForTT);
            return retVal;
        }
        
        /// <summary>
        /// Here attrName and attrValue are passed by value, while GetAnchorParam below receives the
        /// same-named pair by ref.
        /// </summary>
        public virtual short SetAnchorParam(string attrName, string attrValue, short cmd)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetAnchorParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.SetAnchorParam(attrName, attrValue, cmd);
            return retVal;
        }
        
        /// <summary>
        /// paramNum is an int, while GetHtmlTableParam takes a short for its paramNum. Implicit
        /// widening lets a short be passed here, but an int passed there needs an explicit cast.
        /// </summary>
        public virtual short GetAnchorParam(ref string attrName, ref string attrValue, int paramNum)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAnchorParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.GetAnchorParam(ref attrName, ref attrValue, paramNum);
            return retVal;
        }
        
        /// <summary>
        /// style comes first here and in GetHtmlTableParam, in both cases ahead of the name and
        /// value strings; flag is last and is a short.
        /// </summary>
        public virtual short SetHtmlTableParam(short style, string name, string value, short flag)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHtmlTableParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.SetHtmlTableParam(style, name, value, flag);
            return retVal;
        }
        
        /// <summary>
        /// name and value are ref, so the control can write into the caller's variables; style and
        /// paramNum pass by value.
        /// </summary>
        public virtual short GetHtmlTableParam(short style, ref string name, ref string value, short paramNum)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetHtmlTableParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.GetHtmlTableParam(style, ref name, ref value, paramNum);
            return retVal;
        }
        
        /// <summary>
        /// All four are shorts, limited to -32768 through 32767 on the managed side. Passing a
        /// larger int needs an explicit cast that wraps in an unchecked context; for example,
        /// (short)40000 becomes -25536 before the control ever sees it.
        /// </summary>
        public virtual short InsertHtmlTableCell(short nCol, short row, short col, short lastRow)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertHtmlTableCell", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.InsertHtmlTableCell(nCol, row, col, lastRow);
            return retVal;
        }
        
        /// <summary>
        /// par and chr are both ref: the caller passes in values and reads back whatever the
        /// control writes. par is an int and chr a short, so the two cannot share one variable
        /// type.
        /// </summary>
        public virtual short FindNextOleObject(ref int par, ref short chr)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindNextOleObject", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.FindNextOleObject(ref par, ref chr);
            return retVal;
        }
        
        public virtual short PositionInfo(int par, short @char, ref int info)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PositionInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.PositionInfo(par, @char, ref info);
            return retVal;
        }
        
        /// <summary>
        /// fileName, wrapType and alignmentType are forwarded in this order and unchanged.
        /// </summary>
        public virtual short InsertFrame(string fileName, short wrapType, short alignmentType)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertFrame", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.InsertFrame(fileName, wrapType, alignmentType);
            return retVal;
        }
        
        /// <summary>
        /// indexFrame is an int and is not range-checked here; a negative or out-of-range index
        /// reaches the control as is.
        /// </summary>
        public virtual short DeleteFrame(int indexFrame)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteFrame", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.DeleteFrame(indexFrame);
            return retVal;
        }
        
        /// <summary>
        /// Four ref shorts receive the rectangle edges in the order top, bottom, left, right. This
        /// differs from the left, top, right, bottom order used by System.Drawing.Rectangle, so a
        /// mix-up swaps coordinates silently.
        /// </summary>
        public virtual short Cur2ScanRect(int curPar, short curChar, ref short top, ref short bottom, ref short left, ref short right)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Cur2ScanRect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.Cur2ScanRect(curPar, curChar, ref top, ref bottom, ref left, ref right);
            return retVal;
        }
        
        /// <summary>
        /// The same four ref edges as Cur2ScanRect, in the same order, but looked up from curPar
        /// alone without a character position.
        /// </summary>
        public virtual short Par2ScanRect(int curPar, ref short top, ref short bottom, ref short left, ref short right)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Par2ScanRect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.Par2ScanRect(curPar, ref top, ref bottom, ref left, ref right);
            return retVal;
        }
        
        /// <summary>
        /// Parameters run the other way from Cur2ScanRect. The edges go in by value in the same
        /// top, bottom, left, right order, and the start and end positions come back through the
        /// four ref parameters.
        /// </summary>
        public virtual short ScanRect2Block(short top, short bottom, short left, short right, ref int strPar, ref short strChar, ref int endPar, ref short endChar)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScanRect2Block", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.ScanRect2Block(top, bottom, left, right, ref strPar, ref strChar, ref endPar, ref endChar);
            return retVal;
        }
        
        /// <summary>
        /// Takes no arguments, so the null check and the forwarded result are all it does.
        /// </summary>
        public virtual short DeleteScanRects()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteScanRects", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short retVal = this.ocx.DeleteScanRects();
            return retVal;
        }
        
        /// <summary>
        /// Explicit add and remove accessors keep subscribers in the dropFileHandler field. Every
        /// event below follows the same pattern with its own field.
        /// </summary>
        public event _DATX45Events_DropFileEventHandler DropFile
        {
            add
            {
                // Delegate.Combine with a null field returns value itself, so the first subscriber
                // needs no special case. Adding the same handler twice puts it in the invocation
                // list twice.
                this.dropFileHandler = ((_DATX45Events_DropFileEventHandler)(System.Delegate.Combine(this.dropFileHandler, value)));
            }
            remove
            {
                // Delegate.Remove drops only the last matching occurrence and returns the field
                // unchanged if value is absent. It returns null once the last handler goes,
                // leaving the field null again.
                this.dropFileHandler = ((_DATX45Events_DropFileEventHandler)(System.Delegate.Remove(this.dropFileHandler, value)));
            }
        }
        
        public event _DATX45Events_DropFileStartEventHandler DropFileStart
        {
            add
            {
                // The cast back to the specific delegate type cannot fail, because the field and
                // value share that type and Combine keeps it. A null result simply casts to null.
                this.dropFileStartHandler = ((_DATX45Events_DropFileStartEventHandler)(System.Delegate.Combine(this.dropFileStartHandler, value)));
            }
            remove
            {
                this.dropFileStartHandler = ((_DATX45Events_DropFileStartEventHandler)(System.Delegate.Remove(this.dropFileStartHandler, value)));
            }
        }
        
        /// <summary>
        /// The Event suffix keeps this name apart from the members AxHost inherits; the subscriber
        /// list lives only in externOleActionEventHandler.
        /// </summary>
        public event _DATX45Events_ExternOleActionEventHandler ExternOleActionEvent
        {
            add
            {
                this.externOleActionEventHandler = ((_DATX45Events_ExternOleActionEventHandler)(System.Delegate.Combine(this.externOleActionEventHandler, value)));
            }
            remove
            {
                this.externOleActionEventHandler = ((_DATX45Events_ExternOleActionEventHandler)(System.Delegate.Remove(this.externOleActionEventHandler, value)));
            }
        }
        
        /// <summary>
        /// KeyDownEvent is distinct from the KeyDown event AxHost inherits from Control. The two
        /// keep separate subscriber lists, so a handler attached to KeyDown is not stored in
        /// keyDownEventHandler.
        /// </summary>
        public event _DATX45Events_KeyDownEventHandler KeyDownEvent
        {
            add
            {
                this.keyDownEventHandler = ((_DATX45Events_KeyDownEventHandler)(System.Delegate.Combine(this.keyDownEventHandler, value)));
            }
            remove
            {
                this.keyDownEventHandler = ((_DATX45Events_KeyDownEventHandler)(System.Delegate.Remove(this.keyDownEventHandler, value)));
            }
        }
        
        /// <summary>
        /// As with KeyDownEvent, this is separate from the inherited KeyPress event and uses its
        /// own field and delegate type.
        /// </summary>
        public event _DATX45Events_KeyPressEventHandler KeyPressEvent
        {
            add
            {
                this.keyPressEventHandler = ((_DATX45Events_KeyPressEventHandler)(System.Delegate.Combine(this.keyPressEventHandler, value)));
            }
            remove
            {
                this.keyPressEventHandler = ((_DATX45Events_KeyPressEventHandler)(System.Delegate.Remove(this.keyPressEventHandler, value)));
            }
        }
        
        public event _DATX45Events_KeyUpEventHandler KeyUpEvent
        {
            add
            {
                this.keyUpEventHandler = ((_DATX45Events_KeyUpEventHandler)(System.Delegate.Combine(this.keyUpEventHandler, value)));
            }
            remove
            {
                this.keyUpEventHandler = ((_DATX45Events_KeyUpEventHandler)(System.Delegate.Remove(this.keyUpEventHandler, value)));
            }
        }
        
        /// <summary>
        /// MouseDownEvent, MouseMoveEvent and MouseUpEvent each have their own field. Subscribing
        /// to one leaves the other two untouched, and none of them shares a list with the inherited
        /// Control mouse events.
        /// </summary>
        public event _DATX45Events_MouseDownEventHandler MouseDownEvent
        {
            add
            {
                this.mouseDownEventHandler = ((_DATX45Events_MouseDownEventHandler)(System.Delegate.Combine(this.mouseDownEventHandler, value)));
            }
            remove
            {
                this.mouseDownEventHandler = ((_DATX45Events_MouseDownEventHandler)(System.Delegate.Remove(this.mouseDownEventHandler, value)));
            }
        }
        
        public event _DATX45Events_MouseMoveEventHandler MouseMoveEvent
        {
            add
            {
                this.mouseMoveEventHandler = ((_DATX45Events_MouseMoveEventHandler)(System.Delegate.Combine(this.mouseMoveEventHandler, value)));
            }
            remove
            {
                this.mouseMoveEventHandler = ((_DATX45Events_MouseMoveEventHandler)(System.Delegate.Remove(this.mouseMoveEventHandler, value)));
            }
        }
        
        public event _DATX45Events_MouseUpEventHandler MouseUpEvent
        {
            add
            {
                this.mouseUpEventHandler = ((_DATX45Events_MouseUpEventHandler)(System.Delegate.Combine(this.mouseUpEventHandler, value)));
            }
            remove
            {
                this.mouseUpEventHandler = ((_DATX45Events_MouseUpEventHandler)(System.Delegate.Remove(this.mouseUpEventHandler, value)));
            }
        }
        
        /// <summary>
        /// PrintEndPage, PrintStartPage and PrintThisPage use three separate fields and delegate
        /// types, so a handler must be attached to each one it should receive.
        /// </summary>
        public event _DATX45Events_PrintEndPageEventHandler PrintEndPage
        {
            add
            {
                this.printEndPageHandler = ((_DATX45Events_PrintEndPageEventHandler)(System.Delegate.Combine(this.printEndPageHandler, value)));
            }
            remove
            {
                this.printEndPageHandler = ((_DATX45Events_PrintEndPageEventHandler)(System.Delegate.Remove(this.printEndPageHandler, value)));
            }
        }
        
        public event _DATX45Events_PrintStartPageEventHandler PrintStartPage
        {
            add
            {
                this.printStartPageHandler = ((_DATX45Events_PrintStartPageEventHandler)(System.Delegate.Combine(this.printStartPageHandler, value)));
            }
            remove
            {
                this.printStartPageHandler = ((_DATX45Events_PrintStartPageEventHandler)(System.Delegate.Remove(this.printStartPageHandler, value)));
            }
        }
        
        public event _DATX45Events_PrintThisPageEventHandler PrintThisPage
        {
            add
            {
                this.printThisPageHandler = ((_DATX45Events_PrintThisPageEventHandler)(System.Delegate.Combine(this.printThisPageHandler, value)));
            }
            remove
            {
                this.printThisPageHandler = ((_DATX45Events_PrintThisPageEventHandler)(System.Delegate.Remove(this.printThisPageHandler, value)));
            }
        }
        
        /// <summary>
        /// The field here is atxHScrollClickHandler, which differs in casing from the event name;
        /// edits must keep the accessors pointing at this field.
        /// </summary>
        public event _DATX45Events_ATXHScrollClickEventHandler ATXHScrollClick
        {
            add
            {
                this.atxHScrollClickHandler = ((_DATX45Events_ATXHScrollClickEventHandler)(System.Delegate.Combine(this.atxHScrollClickHandler, value)));
            }
            remove
            {
                this.atxHScrollClickHandler = ((_DATX45Events_ATXHScrollClickEventHandler)(System.Delegate.Remove(this.atxHScrollClickHandler, value)));
            }
        }
        
        public event _DATX45Events_TagProtectionFaultEventHandler TagProtectionFault
        {
            add
            {
                this.tagProtectionFaultHandler = ((_DATX45Events_TagProtectionFaultEventHandler)(System.Delegate.Combine(this.tagProtectionFaultHandler, value)));
            }
            remove
            {
                this.tagProtectionFaultHandler = ((_DATX45Events_TagProtectionFaultEventHandler)(System.Delegate.Remove(this.tagProtectionFaultHandler, value)));
            }
        }
        
        /// <summary>
        /// ATXHtmlEndParsing uses plain System.EventHandler, so its handlers take sender and
        /// EventArgs only. The other events here use their own _DATX45Events delegate types
        /// instead.
        /// </summary>
        public event System.EventHandler ATXHtmlEndParsing
        {
            add
            {
                this.atxHtmlEndParsingHandler = ((System.EventHandler)(System.Delegate.Combine(this.atxHtmlEndParsingHandler, value)));
            }
            remove
            {
                this.atxHtmlEndParsingHandler = ((System.EventHandler)(System.Delegate.Remove(this.atxHtmlEndParsingHandler, value)));
            }
        }
        
        /// <summary>
        /// ATXHtmlTag and ATXRtfTag below follow the same add and remove pattern, each with its own
        /// field and delegate type, so handlers for one are never combined into the other.
        /// </summary>
        public event _DATX45Events_ATXHtmlTagEventHandler ATXHtmlTag
        {
            add
            {
                this.atxHtmlTagHandler = ((_DATX45Events_ATXHtmlTagEventHandler)(System.Delegate.Combine(this.atxHtmlTagHandler, value)));
            }
            remove
            {
                this.atxHtmlTagHandler = ((_DATX45Events_ATXHtmlTagEventHandler)(System.Delegate.Remove(this.atxHtmlTagHandler, value)));
            }
        }
        
        public event _DATX45Events_ATXRtfTagEventHandler ATXRtfTag
        {
            add
            {
                this.atxRtfTagHandler = ((_DATX45Events_ATXRtfTagEventHandler)(System.Delegate.Combine(this.atxRtfTagHandler, value)));
            }
            remove
            {
                this.atxRtfTagHandler = ((_DATX45Events_ATXRtfTagEventHandler)(System.Delegate.Remove(this.atxRtfTagHandler, value)));
            }
        }
        
        /// <summary>
        /// Removing a handler that was never added here leaves atxHtmlDeleteUnknownTagHandler
        /// unchanged and raises no error.
        /// </summary>
        public event _DATX45Events_ATXHtmlDeleteUnknownTagEventHandler ATXHtmlDeleteUnknownTag
        {
            add
            {
                this.atxHtmlDeleteUnknownTagHandler = ((_DATX45Events_ATXHtmlDeleteUnknownTagEventHandler)(System.Delegate.Combine(this.atxHtmlDeleteUnknownTagHandler, value)));
            }
            remove
            {
                this.atxHtmlDeleteUnknownTagHandler = ((_DATX45Events_ATXHtmlDeleteUnknownTagEventHandler)(System.Delegate.Remove(this.atxHtmlDeleteUnknownTagHandler, value)));
            }
        }
        
        /// <summary>
        /// Like every event in the file, these accessors read and then write the field in two steps
        /// with no locking around them.
        /// </summary>
        public event _DATX45Events_HtmlTagFoundEventHandler HtmlTagFound
        {
            add
            {
                this.htmlTagFoundHandler = ((_DATX45Events_HtmlTagFoundEventHandler)(System.Delegate.Combine(this.htmlTagFoundHandler, value)));
            }
            remove
            {
                this.htmlTagFoundHandler = ((_DATX45Events_HtmlTagFoundEventHandler)(System.Delegate.Remove(this.htmlTagFoundHandler, value)));
            }
        }
    }
}
