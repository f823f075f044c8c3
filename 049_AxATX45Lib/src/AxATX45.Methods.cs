/*
 * Exposes the ActiveX control's methods as members of a Windows Forms host control, and each
 * method forwards one call to the underlying control object held in the ocx field. Every method
 * first checks that ocx is non-null. If it is not yet set, the method throws
 * AxHost.InvalidActiveXStateException, naming the method and marking the failure as a method
 * invocation. Otherwise the arguments go to the matching ocx method unchanged, and its result
 * comes back unchanged. No returned code is turned into an exception, so callers must let the host
 * create the control before calling any of these, and must check the returned values themselves.
 */
namespace AxATX45Lib
{
    using System.Windows.Forms;
    
    
    /// <summary>
    ///This class contains some wrapper methods to ensure the control's integrity
    ///It is recommended that you use this helper class to its direct functions
    ///since an exception will be thrown trying to access them while the control is
    ///not properly installed or created.
    ///</summary>
    public partial class AxATX45 : AxHost
    {
        
        /// <summary>
        /// Passes effect to the control and returns its short result. Like every method here it is
        /// virtual, so a subclass can intercept the call, but an override that skips the null check
        /// loses the descriptive exception.
        /// </summary>
        public virtual short DragDrop(short effect)
        {
            // The check comes before any use of ocx, so a call made before the control exists
            // fails with InvalidActiveXStateException rather than a NullReferenceException. The
            // string passed is this method's name, so renaming the method means renaming the
            // string too, or the error will point at the wrong member.
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DragDrop", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The return value is not inspected. Whatever short the control reports is handed back
            // as is, with no mapping to exceptions or enums.
            short ret = this.ocx.DragDrop(effect);
            return ret;
        }
        
        /// <summary>
        /// Forwards curPar as an int and curChar as a short, followed by the four edge values in
        /// the control's declared order. The wrapper checks nothing, so swapped top/bottom or
        /// left/right arguments pass through silently.
        /// </summary>
        public virtual short SetScanRect(int curPar, short curChar, short top, short bottom, short left, short right)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetScanRect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetScanRect(curPar, curChar, top, bottom, left, right);
            return ret;
        }
        
        /// <summary>
        /// Returns nothing, so the only failure the wrapper itself can produce is the exception
        /// thrown when ocx is null.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// rowsToDelete is forwarded unchanged; any range checking on it is left entirely to the
        /// control.
        /// </summary>
        public virtual short DeleteTableCol(short rowsToDelete)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DeleteTableCol", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.DeleteTableCol(rowsToDelete);
            return ret;
        }
        
        /// <summary>
        /// rowsToMerge goes across as a short and the control's short result comes back unchanged;
        /// nothing is validated here.
        /// </summary>
        public virtual short MergeTableCell(short rowsToMerge)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MergeTableCell", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.MergeTableCell(rowsToMerge);
            return ret;
        }
        
        /// <summary>
        /// Same shape as MergeTableCell: one short in, one short out, with the null check as the
        /// only logic in the wrapper.
        /// </summary>
        public virtual short SplitTableCell(short splitN)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SplitTableCell", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SplitTableCell(splitN);
            return ret;
        }
        
        /// <summary>
        /// Takes no arguments, so what it acts on depends only on state held inside the control,
        /// not on anything stored by this wrapper.
        /// </summary>
        public virtual short InsertTableRow()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("InsertTableRow", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.InsertTableRow();
            return ret;
        }
        
        /// <summary>
        /// boundNom and numRows are short while delta is int, matching the control's signature. A
        /// caller holding int counts must narrow them to short first, and counts above 32767 cannot
        /// be expressed.
        /// </summary>
        public virtual short ChangeTableBound(short boundNom, short numRows, int delta)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ChangeTableBound", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.ChangeTableBound(boundNom, numRows, delta);
            return ret;
        }
        
        /// <summary>
        /// All four arguments are ref, so the caller's variables receive whatever the control
        /// writes. They must be definitely assigned before the call, for example set to 0. If ocx
        /// is null, the throw happens before the forward call, so those variables keep their
        /// initial values of 0.
        /// </summary>
        public virtual short GetSelCellsBounds(ref short col1Nom, ref short col2Nom, ref int lBoundPoz, ref int rBoundPoz)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetSelCellsBounds", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetSelCellsBounds(ref col1Nom, ref col2Nom, ref lBoundPoz, ref rBoundPoz);
            return ret;
        }
        
        /// <summary>
        /// Outputs come back through the five ref arguments while the short result is returned
        /// separately; the wrapper reads none of them.
        /// </summary>
        public virtual short GetCurCellInfo(ref short rnom, ref short cnom, ref int pnum, ref int cleft, ref int cwidth)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCurCellInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetCurCellInfo(ref rnom, ref cnom, ref pnum, ref cleft, ref cwidth);
            return ret;
        }
        
        /// <summary>
        /// Same pattern as GetCurCellInfo, with four ref outputs; two are short and two are int, so
        /// the caller must declare matching variable types.
        /// </summary>
        public virtual short GetCurRowInfo(ref short rnom, ref short cnum, ref int rleft, ref int rwidth)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCurRowInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetCurRowInfo(ref rnom, ref cnum, ref rleft, ref rwidth);
            return ret;
        }
        
        /// <summary>
        /// Four ref outputs again. Because nothing is cached on the wrapper, each call goes to the
        /// control for fresh values.
        /// </summary>
        public virtual short GetCurTableInfo(ref short tnom, ref short rnum, ref int tleft, ref int twidth)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCurTableInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetCurTableInfo(ref tnom, ref rnum, ref tleft, ref twidth);
            return ret;
        }
        
        /// <summary>
        /// tnom, endFlag and selectFlag go across in that order. This method stores nothing on the
        /// wrapper, so a later GetCurTableInfo reads the result back from the control.
        /// </summary>
        public virtual short SetCurTable(short tnom, short endFlag, short selectFlag)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetCurTable", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetCurTable(tnom, endFlag, selectFlag);
            return ret;
        }
        
        /// <summary>
        /// Same argument order as SetCurTable, with rnom as the row number; no range check is made
        /// here.
        /// </summary>
        public virtual short SetCurTableRow(short rnom, short endFlag, short selectFlag)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetCurTableRow", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetCurTableRow(rnom, endFlag, selectFlag);
            return ret;
        }
        
        /// <summary>
        /// Same argument order as SetCurTable, with cnom as the cell number passed as a short.
        /// </summary>
        public virtual short SetCurTableRowCell(short cnom, short endFlag, short selectFlag)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetCurTableRowCell", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetCurTableRowCell(cnom, endFlag, selectFlag);
            return ret;
        }
        
        /// <summary>
        /// numRows is a short and rH an int. Reading the value back through GetCurRowh goes to the
        /// control again rather than to any local copy.
        /// </summary>
        public virtual short SetCurRowh(short numRows, int rH)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetCurRowh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetCurRowh(numRows, rH);
            return ret;
        }
        
        /// <summary>
        /// rH is ref here but passed by value in SetCurRowh. The caller's variable holds whatever
        /// the control wrote once the call returns.
        /// </summary>
        public virtual short GetCurRowh(ref int rH)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCurRowh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetCurRowh(ref rH);
            return ret;
        }
        
        /// <summary>
        /// Returns int rather than short, unlike most wrappers here. what, direction and
        /// caseSensFlag pass through unchanged, and the int result is returned as is.
        /// </summary>
        public virtual int FindPhrase(string what, int direction, bool caseSensFlag)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindPhrase", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.FindPhrase(what, direction, caseSensFlag);
            return ret;
        }
        
        /// <summary>
        /// hPrnDC is a 32-bit int, so a device context handle kept as an IntPtr has to be narrowed
        /// before this call. The six page measurements come back through ref.
        /// </summary>
        public virtual short GetPageExtParam(int hPrnDC, ref int pagew, ref int pageh, ref int printw, ref int printh, ref int offx, ref int offy)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetPageExtParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetPageExtParam(hPrnDC, ref pagew, ref pageh, ref printw, ref printh, ref offx, ref offy);
            return ret;
        }
        
        /// <summary>
        /// startingTop is ref while every other layout value is passed by value, so the caller sees
        /// whatever value the control leaves in startingTop. parfrom, parto and title are forwarded
        /// unchanged.
        /// </summary>
        public virtual short PrintFullCycle(int hDC, ref int startingTop, int topMargin, int pageHeight, int leftMargin, int pageWidth, int parfrom, int parto, string title)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("PrintFullCycle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.PrintFullCycle(hDC, ref startingTop, topMargin, pageHeight, leftMargin, pageWidth, parfrom, parto, title);
            return ret;
        }
        
        /// <summary>
        /// Has the same ref startingTop and by-value layout values as PrintFullCycle, but no device
        /// context and no title parameter.
        /// </summary>
        public virtual short Print(ref int startingTop, int topIndent, int pageSize, int leftIndent, int docWidth, int par_from, int par_to)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Print", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.Print(ref startingTop, topIndent, pageSize, leftIndent, docWidth, par_from, par_to);
            return ret;
        }
        
        /// <summary>
        /// Returns nothing; colorIndex is not range-checked here, so an out-of-range index is left
        /// for the control to handle.
        /// </summary>
        public virtual void SetItemColorTable(short colorIndex, int color)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetItemColorTable", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetItemColorTable(colorIndex, color);
        }
        
        /// <summary>
        /// Reads back by the same short colorIndex that SetItemColorTable writes, and returns the
        /// colour as an int.
        /// </summary>
        public virtual int GetItemColorTable(short colorIndex)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetItemColorTable", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.GetItemColorTable(colorIndex);
            return ret;
        }
        
        /// <summary>
        /// Takes an int paragraph value and a short character value and returns a single int from
        /// the control; the wrapper computes nothing itself.
        /// </summary>
        public virtual int ParCharToOffset(int lpar, short ichar)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ParCharToOffset", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.ParCharToOffset(lpar, ichar);
            return ret;
        }
        
        /// <summary>
        /// The string is returned exactly as the control gives it. If ret is null, null is what the
        /// caller receives.
        /// </summary>
        public virtual string GetLoadedRTFFT()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetLoadedRTFFT", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string ret = this.ocx.GetLoadedRTFFT();
            return ret;
        }
        
        /// <summary>
        /// Returns nothing, so the caller gets no result from the control through this wrapper.
        /// </summary>
        public virtual void UnRegOle()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UnRegOle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.UnRegOle();
        }
        
        /// <summary>
        /// As with the other string getters, ret is returned without trimming or a null check.
        /// </summary>
        public virtual string GetCurrentLineText()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentLineText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string ret = this.ocx.GetCurrentLineText();
            return ret;
        }
        
        /// <summary>
        /// n goes across as a short and the control's string comes back unchanged, including null.
        /// </summary>
        public virtual string GetOleServ(short n)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetOleServ", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string ret = this.ocx.GetOleServ(n);
            return ret;
        }
        
        /// <summary>
        /// Takes no arguments and passes the control's string straight back.
        /// </summary>
        public virtual string GetHiddenText()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetHiddenText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string ret = this.ocx.GetHiddenText();
            return ret;
        }
        
        /// <summary>
        /// flag goes in as a short and the control's short result comes back; the wrapper keeps no
        /// flag of its own.
        /// </summary>
        public virtual short EnableDragDrop(short flag)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableDragDrop", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.EnableDragDrop(flag);
            return ret;
        }
        
        /// <summary>
        /// Combines a short n with a font name string and forwards both in that order.
        /// </summary>
        public virtual short GetSystemFontSize(short n, string fnt_name)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetSystemFontSize", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetSystemFontSize(n, fnt_name);
            return ret;
        }
        
        /// <summary>
        /// Returns nothing; lp1 and lp2 are 32-bit ints passed by value.
        /// </summary>
        public virtual void UserChange(int lp1, int lp2)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UserChange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.UserChange(lp1, lp2);
        }
        
        /// <summary>
        /// Returns nothing itself, so top and height, written through ref, are the only outputs.
        /// </summary>
        public virtual void GetLineTopHeight(int par, int line, ref int top, ref int height)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetLineTopHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetLineTopHeight(par, line, ref top, ref height);
        }
        
        /// <summary>
        /// Sends four shorts and returns one short. GetShadow takes a short named shadow and writes
        /// back four values of the same kinds; any pairing between the two lives in the control,
        /// since neither wrapper stores anything.
        /// </summary>
        public virtual short MakeShadow(short delt1, short delt2, short colorI1, short colorI2)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MakeShadow", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.MakeShadow(delt1, delt2, colorI1, colorI2);
            return ret;
        }
        
        /// <summary>
        /// Returns nothing. Initialise delt1, delt2, colorI1 and colorI2 before the call, because a
        /// null ocx throws before they are touched.
        /// </summary>
        public virtual void GetShadow(short shadow, ref short delt1, ref short delt2, ref short colorI1, ref short colorI2)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetShadow", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetShadow(shadow, ref delt1, ref delt2, ref colorI1, ref colorI2);
        }
        
        /// <summary>
        /// Sends three shorts and returns a short. GetUnderline writes back the same three fields,
        /// keyed by a short.
        /// </summary>
        public virtual short MakeUnderline(short shape, short dblflag, short ncolor)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MakeUnderline", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.MakeUnderline(shape, dblflag, ncolor);
            return ret;
        }
        
        /// <summary>
        /// Returns nothing. shape, dblflag and ncolor hold the control's values after a successful
        /// call and are left unchanged if the guard throws.
        /// </summary>
        public virtual void GetUnderline(short under, ref short shape, ref short dblflag, ref short ncolor)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetUnderline", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetUnderline(under, ref shape, ref dblflag, ref ncolor);
        }
        
        /// <summary>
        /// Takes a colour as an int and returns a short. The wrapper does no lookup of its own,
        /// such as in the item colour table; the control does the mapping.
        /// </summary>
        public virtual short ColorIndex(int color)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ColorIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.ColorIndex(color);
            return ret;
        }
        
        /// <summary>
        /// hTag and skipcount pass through untouched. This method and FindNTag and FindPTag differ
        /// only in which control method they call.
        /// </summary>
        public virtual int FindHTag(int hTag, int skipcount)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindHTag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.FindHTag(hTag, skipcount);
            return ret;
        }
        
        /// <summary>
        /// Same shape as FindHTag, with nTag as the first argument.
        /// </summary>
        public virtual int FindNTag(int nTag, int skipcount)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindNTag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.FindNTag(nTag, skipcount);
            return ret;
        }
        
        /// <summary>
        /// Same shape as FindHTag, and it also names its first parameter hTag.
        /// </summary>
        public virtual int FindPTag(int hTag, int skipcount)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindPTag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.FindPTag(hTag, skipcount);
            return ret;
        }
        
        /// <summary>
        /// The value comes back as a 32-bit int; the wrapper neither dereferences nor converts it.
        /// </summary>
        public virtual int GetExtObjPtr()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetExtObjPtr", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.GetExtObjPtr();
            return ret;
        }
        
        /// <summary>
        /// Forwards a short no_msg and the string mod_name, returning the control's short result.
        /// </summary>
        public virtual short RegNewExtern(short no_msg, string mod_name)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RegNewExtern", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.RegNewExtern(no_msg, mod_name);
            return ret;
        }
        
        /// <summary>
        /// Takes the short n as passed and returns the control's string, which may be null.
        /// </summary>
        public virtual string GetFontNameByIndex(short n)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetFontNameByIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string ret = this.ocx.GetFontNameByIndex(n);
            return ret;
        }
        
        /// <summary>
        /// All three arguments are ref, including the string. After the call, fntname, set and fam
        /// hold whatever the control left in them, which may differ from what the caller passed.
        /// </summary>
        public virtual void SetFont(ref string fntname, ref short set, ref short fam)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetFont", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetFont(ref fntname, ref set, ref fam);
        }
        
        /// <summary>
        /// amet goes in as a short and the control's short result comes back without
        /// interpretation.
        /// </summary>
        public virtual short SetFontAdjustMethod(short amet)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetFontAdjustMethod", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetFontAdjustMethod(amet);
            return ret;
        }
        
        /// <summary>
        /// Takes no arguments; the short result is whatever the control reports.
        /// </summary>
        public virtual short AtxOleIsLoaded()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AtxOleIsLoaded", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.AtxOleIsLoaded();
            return ret;
        }
        
        /// <summary>
        /// Returns nothing. top, height, firstLineIndent, lineSpace, spaceAfter and spaceBefore all
        /// come back through ref for the paragraph par.
        /// </summary>
        public virtual void GetParDet(int par, ref int top, ref int height, ref int firstLineIndent, ref int lineSpace, ref int spaceAfter, ref int spaceBefore)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetParDet", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetParDet(par, ref top, ref height, ref firstLineIndent, ref lineSpace, ref spaceAfter, ref spaceBefore);
        }
        
        /// <summary>
        /// CurToXY and XYToCur take the same kinds of values in opposite roles. Here curPar and
        /// curChar go in and x and y come back by ref.
        /// </summary>
        public virtual short CurToXY(int curPar, short curChar, ref int x, ref int y)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CurToXY", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.CurToXY(curPar, curChar, ref x, ref y);
            return ret;
        }
        
        /// <summary>
        /// The reverse of CurToXY: x and y go in by value, and curPar and curChar come back by ref.
        /// </summary>
        public virtual short XYToCur(int x, int y, ref int curPar, ref short curChar)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("XYToCur", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.XYToCur(x, y, ref curPar, ref curChar);
            return ret;
        }
        
        /// <summary>
        /// Sends eleven font fields after num, in a fixed order; FontTableGet returns the same
        /// eleven fields in the same order.
        /// </summary>
        public virtual short FontTablePut(short num, short fam, short charSet, string fntname, short aHeight, short width, short bold, short italic, short underline, short strikeOut, short shadow, short subSup)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FontTablePut", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.FontTablePut(num, fam, charSet, fntname, aHeight, width, bold, italic, underline, strikeOut, shadow, subSup);
            return ret;
        }
        
        /// <summary>
        /// Writes back through ref the same eleven fields FontTablePut sends, keyed by num. fntname
        /// is a ref string, so it must be assigned, even just to null, before the call.
        /// </summary>
        public virtual short FontTableGet(short num, ref short fam, ref short charSet, ref string fntname, ref short aHeight, ref short width, ref short bold, ref short italic, ref short underline, ref short strikeOut, ref short shadow, ref short subSup)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FontTableGet", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.FontTableGet(num, ref fam, ref charSet, ref fntname, ref aHeight, ref width, ref bold, ref italic, ref underline, ref strikeOut, ref shadow, ref subSup);
            return ret;
        }
        
        /// <summary>
        /// sColorControl goes in as a short and the control's short result comes back unchanged.
        /// </summary>
        public virtual short ColorControl(short sColorControl)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ColorControl", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.ColorControl(sColorControl);
            return ret;
        }
        
        /// <summary>
        /// Uses the same mod_name and parName pair as GetObjParam and GetObjParamType. value is
        /// sent as a string whatever type the parameter has.
        /// </summary>
        public virtual short SetObjParam(string mod_name, string parName, string value)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetObjParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetObjParam(mod_name, parName, value);
            return ret;
        }
        
        /// <summary>
        /// value comes back through ref string while the short result is returned separately.
        /// </summary>
        public virtual short GetObjParam(string mod_name, string parName, ref string value)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetObjParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetObjParam(mod_name, parName, ref value);
            return ret;
        }
        
        /// <summary>
        /// names is filled through ref; whatever format the control uses for several names is not
        /// parsed here.
        /// </summary>
        public virtual short GetObjNames(string mod_name, ref string names)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetObjNames", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetObjNames(mod_name, ref names);
            return ret;
        }
        
        /// <summary>
        /// parType comes back through ref as an int, alongside the short result.
        /// </summary>
        public virtual short GetObjParamType(string mod_name, string parName, ref int parType)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetObjParamType", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetObjParamType(mod_name, parName, ref parType);
            return ret;
        }
        
        /// <summary>
        /// parType is ref and l is by value; the wrapper returns nothing.
        /// </summary>
        public virtual void CopyParamType(ref int parType, int l)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CopyParamType", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CopyParamType(ref parType, l);
        }
        
        /// <summary>
        /// Mixes by-value and ref arguments. action, server, iparam and userStr only go in, while
        /// oleCtl, oleNumber, lparam and rezStr may be written back, so all four must be
        /// initialised before the call.
        /// </summary>
        public virtual int ExternOleAction(int action, string server, ref int oleCtl, ref int oleNumber, int iparam, ref int lparam, string userStr, ref string rezStr)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ExternOleAction", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.ExternOleAction(action, server, ref oleCtl, ref oleNumber, iparam, ref lparam, userStr, ref rezStr);
            return ret;
        }
        
        /// <summary>
        /// c is ref, so whatever the control writes into it is left in the caller's variable. The
        /// wrapper keeps no copy, so the caller must hold on to it.
        /// </summary>
        public virtual short SaveCursor(ref int c)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SaveCursor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SaveCursor(ref c);
            return ret;
        }
        
        /// <summary>
        /// Also takes c by ref; the caller supplies the variable itself, since nothing is
        /// remembered on this side between calls.
        /// </summary>
        public virtual short RestoreCursor(ref int c)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RestoreCursor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.RestoreCursor(ref c);
            return ret;
        }
        
        /// <summary>
        /// olePtr, par and chr are all ref, so any of them may both be read and rewritten by the
        /// control.
        /// </summary>
        public virtual short GetObjLocation(ref int olePtr, ref int par, ref int chr)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetObjLocation", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetObjLocation(ref olePtr, ref par, ref chr);
            return ret;
        }
        
        /// <summary>
        /// hWnd is a 32-bit int, so a window handle kept as an IntPtr has to be narrowed before
        /// calling.
        /// </summary>
        public virtual int GetHWNDControl(int hWnd)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetHWNDControl", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.GetHWNDControl(hWnd);
            return ret;
        }
        
        /// <summary>
        /// Passes fPStr unchanged and returns the control's int; the wrapper does not measure the
        /// string itself.
        /// </summary>
        public virtual int GetFPLenStr(string fPStr)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetFPLenStr", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int ret = this.ocx.GetFPLenStr(fPStr);
            return ret;
        }
        
        /// <summary>
        /// Takes no arguments and returns the control's short result as is.
        /// </summary>
        public virtual short HtmlGetChar()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("HtmlGetChar", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.HtmlGetChar();
            return ret;
        }
        
        /// <summary>
        /// text is ref, so the caller's string may be replaced by the control during the call.
        /// </summary>
        public virtual short HtmlParseM(ref string text)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("HtmlParseM", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.HtmlParseM(ref text);
            return ret;
        }
        
        /// <summary>
        /// GetHtmlFile takes a file name while GetHtmlStr takes the markup itself. Neither wrapper
        /// reads a file or checks the string.
        /// </summary>
        public virtual short GetHtmlFile(string f_name)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetHtmlFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetHtmlFile(f_name);
            return ret;
        }
        
        /// <summary>
        /// html_string is passed by value and is not inspected before forwarding.
        /// </summary>
        public virtual short GetHtmlStr(string html_string)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetHtmlStr", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetHtmlStr(html_string);
            return ret;
        }
        
        /// <summary>
        /// style is a short here and in GetStyleParag, but an int in SetStyleFnt and GetStyleFnt. A
        /// style number must therefore fit in a short to be used with the paragraph methods.
        /// </summary>
        public virtual short SetStylePar(short style, short fi, short li, short ri, short sb, short sa, short sl, short border, short align)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetStylePar", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetStylePar(style, fi, li, ri, sb, sa, sl, border, align);
            return ret;
        }
        
        /// <summary>
        /// Sends twelve font fields after style, including color as an int. GetStyleFnt returns the
        /// same fields in the same order.
        /// </summary>
        public virtual short SetStyleFnt(int style, string font_name, short family, short charSet, int color, short size, short width, short bold, short italic, short underlined, short strike, short shadow, short subSup)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetStyleFnt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.SetStyleFnt(style, font_name, family, charSet, color, size, width, bold, italic, underlined, strike, shadow, subSup);
            return ret;
        }
        
        /// <summary>
        /// Writes back through ref the eight paragraph values SetStylePar sends, in the same order.
        /// </summary>
        public virtual short GetStyleParag(short style, ref short fi, ref short li, ref short ri, ref short sb, ref short sa, ref short sl, ref short border, ref short align)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetStyleParag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetStyleParag(style, ref fi, ref li, ref ri, ref sb, ref sa, ref sl, ref border, ref align);
            return ret;
        }
        
        /// <summary>
        /// font is a ref string and must be assigned before the call; the other outputs follow
        /// SetStyleFnt's order.
        /// </summary>
        public virtual short GetStyleFnt(int style, ref string font, ref short family, ref short charSet, ref int color, ref short size, ref short width, ref short bold, ref short italic, ref short underlined, ref short strike, ref short shadow, ref short subSup)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetStyleFnt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetStyleFnt(style, ref font, ref family, ref charSet, ref color, ref size, ref width, ref bold, ref italic, ref underlined, ref strike, ref shadow, ref subSup);
            return ret;
        }
        
        /// <summary>
        /// styleName is ref, so the caller's string may be replaced with the control's value.
        /// </summary>
        public virtual short GetHtmlStyle(ref string styleName)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetHtmlStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetHtmlStyle(ref styleName);
            return ret;
        }
        
        /// <summary>
        /// styleBeg and styleEnd both come back through ref for the given short style.
        /// </summary>
        public virtual short GetHtmlStyleNameM(short style, ref string styleBeg, ref string styleEnd)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetHtmlStyleNameM", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetHtmlStyleNameM(style, ref styleBeg, ref styleEnd);
            return ret;
        }
        
        /// <summary>
        /// direction is forwarded as a short without validation.
        /// </summary>
        public virtual short MoveCursor(short direction)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MoveCursor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.MoveCursor(direction);
            return ret;
        }
        
        /// <summary>
        /// vbStr is ref and format is by value; the caller's string may be replaced by the
        /// control's output.
        /// </summary>
        public virtual short GetOutHtml(ref string vbStr, short format)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetOutHtml", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetOutHtml(ref vbStr, format);
            return ret;
        }
        
        /// <summary>
        /// style and flag go across as shorts, and the short result comes back unchanged.
        /// </summary>
        public virtual short MarkHtmlTag(short style, short flag)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MarkHtmlTag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.MarkHtmlTag(style, flag);
            return ret;
        }
        
        /// <summary>
        /// The control's short answer is returned as is, not turned into a bool.
        /// </summary>
        public virtual short HtmlStyleExist(short style)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("HtmlStyleExist", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.HtmlStyleExist(style);
            return ret;
        }
        
        /// <summary>
        /// list and nest come back through ref alongside the short result.
        /// </summary>
        public virtual short GetHtmlListInfo(ref short list, ref short nest)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetHtmlListInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetHtmlListInfo(ref list, ref nest);
            return ret;
        }
        
        /// <summary>
        /// Both arguments are ref: the string parameter and flag may each be rewritten by the
        /// control on every call.
        /// </summary>
        public virtual short GetNextHtmlPicture(ref string getNextHtmlPicture, ref short flag)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetNextHtmlPicture", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short ret = this.ocx.GetNextHtmlPicture(ref getNextHtmlPicture, ref flag);
            return ret;
        }
    }
}
