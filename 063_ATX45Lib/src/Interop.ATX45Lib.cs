/*
 * Declares the .NET view of a COM control's dispatch interface, so managed code can drive the
 * control through a runtime-callable wrapper that the runtime creates for the interface's GUID.
 * The interface is marked IDispatch-only, so each call goes through IDispatch::Invoke using the
 * number in its DispId, not its position in this list. Getter and setter pairs such as
 * get_TabAlignment and set_TabAlignment share one DispId and take the index first. Parameters
 * marked ref carry values back from the control into the caller's variables. Strings cross as
 * BSTRs, and device-context handles cross as 32-bit ints.
 */
namespace ATX45Lib {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("DA78A7E4-C60A-11D4-A094-00104B2A8CCD")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public partial interface _DATX45 {
        
        /// <summary>
        /// Members can be reordered or renamed here with no effect on the control. Editing a DispId
        /// number, however, sends the call to a different member of the control or makes it fail at
        /// run time.
        /// </summary>
        [DispId(133)]
        string About();
        
        [DispId(134)]
        short ClearAll();
        
        [DispId(135)]
        int DocHeight();
        
        /// <summary>
        /// HeaderFText is an indexed property. This getter and the setter below carry the same
        /// DispId 269, so both numbers must change together, and whatHeader is the index in each.
        /// </summary>
        [DispId(269)]
        string get_HeaderFText(short whatHeader);
        
        /// <summary>
        /// p1, the value being stored, comes after the index, the same order the other four setters
        /// in this interface use.
        /// </summary>
        [DispId(269)]
        void set_HeaderFText(short whatHeader, [MarshalAs(UnmanagedType.BStr)] string p1);
        
        [DispId(136)]
        bool IsHidden();
        
        [DispId(137)]
        int NewHTag();
        
        [DispId(138)]
        int NewNTag();
        
        /// <summary>
        /// Tab alignments are shorts and tab locations are ints, each addressed by a short index.
        /// The dp-prefixed pair further down has the identical shape under its own DispIds 272 and
        /// 273, so the two sets are separate properties of the control.
        /// </summary>
        [DispId(270)]
        short get_TabAlignment(short index);
        
        [DispId(270)]
        void set_TabAlignment(short index, short p1);
        
        [DispId(271)]
        int get_TabLocations(short index);
        
        [DispId(271)]
        void set_TabLocations(short index, int p1);
        
        [DispId(139)]
        int TextLength();
        
        [DispId(140)]
        void delPar(int parnum);
        
        [DispId(272)]
        short get_dpTabAlignment(short index);
        
        [DispId(272)]
        void set_dpTabAlignment(short index, short p1);
        
        [DispId(273)]
        int get_dpTabLocations(short index);
        
        [DispId(273)]
        void set_dpTabLocations(short index, int p1);
        
        [DispId(141)]
        int numParagraphs();
        
        [DispId(142)]
        int AtxStruct();
        
        [DispId(143)]
        void ToUpper();
        
        [DispId(144)]
        void ToLower();
        
        /// <summary>
        /// lBeg and lFin are ref, so the caller must pass assignable int variables and read
        /// whatever the control wrote to them after the call; the int return value is a separate
        /// result. What, Name, Case and the eleven int filters from Ht to Tag are passed by value
        /// and leave the caller's variables unchanged.
        /// </summary>
        [DispId(145)]
        int FindPhraseEX([MarshalAs(UnmanagedType.BStr)] string What, int Dir, bool Case, [MarshalAs(UnmanagedType.BStr)] string Name, int Ht, int Wd, int Bl, int It, int Ul, int St, int Sh, int Su, int Color, int Hi, int Tag, ref int lBeg, ref int lFin);
        
        /// <summary>
        /// bord is an int, matching the int that MakeBorder returns, and the three ref shorts have
        /// the same names and types as MakeBorder's inputs. MakeBorder's result can therefore be
        /// passed here without a cast, and these outputs can be fed back to MakeBorder unchanged.
        /// </summary>
        [DispId(146)]
        void GETBORDER(int bord, ref short side, ref short shape, ref short shadow);
        
        [DispId(147)]
        int MakeBorder(short side, short shape, short shadow);
        
        [DispId(148)]
        void PrintFinish();
        
        /// <summary>
        /// TopIndent is the only ref parameter, so any value the control writes to it lands in the
        /// caller's variable after the call.
        /// </summary>
        [DispId(149)]
        short PrintRegion(ref int TopIndent, int TextOnPage, int LeftIndent, int DocWidth, int par_from, int par_to);
        
        [DispId(150)]
        void PrintTitle([MarshalAs(UnmanagedType.BStr)] string lpsz);
        
        /// <summary>
        /// Unlike PrintRegion and Print, this takes the paragraph range as shorts, so paragraph
        /// numbers above 32767 cannot be expressed. A checked cast from int throws
        /// OverflowException, and an unchecked one wraps to a negative number.
        /// </summary>
        [DispId(151)]
        short PrintAText(int TopIndent, int BottomIndent, int LeftIndent, int DocWidth, short parfrom, short parto, short Flags);
        
        /// <summary>
        /// The paragraph pair is replaced by a Pages string marshaled as a BSTR, after the same
        /// four int layout arguments.
        /// </summary>
        [DispId(152)]
        short PrintATextPages(int TopIndent, int BottomIndent, int LeftIndent, int DocWidth, [MarshalAs(UnmanagedType.BStr)] string Pages, short Flags);
        
        /// <summary>
        /// The OLE_HANDLE alias marks this int as a handle, so callers holding an IntPtr must
        /// narrow it to int; IntPtr.ToInt32 throws OverflowException when a 64-bit value does not
        /// fit. The returned handle uses the same 32-bit form.
        /// </summary>
        [DispId(153)]
        [return: ComAliasName("stdole.OLE_HANDLE")]
        int PrintInit([ComAliasName("stdole.OLE_HANDLE")] int hDC);
        
        [DispId(154)]
        void PrintExit([ComAliasName("stdole.OLE_HANDLE")] int hDC);
        
        [DispId(155)]
        short PrintStart([ComAliasName("stdole.OLE_HANDLE")] int hDC);
        
        [DispId(156)]
        [return: ComAliasName("stdole.OLE_HANDLE")]
        int PrintStartDoc([ComAliasName("stdole.OLE_HANDLE")] int hDC);
        
        [DispId(157)]
        void PrintEndDoc([ComAliasName("stdole.OLE_HANDLE")] int hDC);
        
        /// <summary>
        /// All three arguments are ref shorts, so the control writes into the caller's variables;
        /// the short return is separate from them.
        /// </summary>
        [DispId(158)]
        short TableParagraphs(ref short TableRow, ref short TableCol, ref short TableCellRow);
        
        [DispId(159)]
        short TableRows();
        
        [DispId(160)]
        short InsertTable(short Rows, short Cols);
        
        [DispId(161)]
        short ConvertToTable();
        
        [DispId(162)]
        short TableBorder(short Border);
        
        [DispId(163)]
        short DeleteTableRow();
        
        [DispId(164)]
        short DeleteTableCell();
        
        [DispId(165)]
        short DeleteTableCol(short RowsToDelete);
        
        [DispId(166)]
        short MergeTableCell(short RowsToMerge);
        
        [DispId(167)]
        short SplitTableCell(short SplitN);
        
        [DispId(168)]
        short InsertTableRow();
        
        /// <summary>
        /// Across the table methods, row, column and table numbers are shorts, while positions,
        /// widths, row heights and Delta are ints, so a wider count must be narrowed before it is
        /// passed.
        /// </summary>
        [DispId(169)]
        short ChangeTableBound(short BoundNom, short NumRows, int Delta);
        
        [DispId(170)]
        short GetSelCellsBounds(ref short Col1Nom, ref short Col2Nom, ref int LBoundPoz, ref int RBoundPoz);
        
        /// <summary>
        /// This method, GetCurRowInfo and GetCurTableInfo return every argument through ref.
        /// Because these are ref rather than out, C# requires each variable to be definitely
        /// assigned before the call.
        /// </summary>
        [DispId(171)]
        short GetCurCellInfo(ref short rnom, ref short cnom, ref int pnum, ref int cleft, ref int cwidth);
        
        [DispId(172)]
        short GetCurRowInfo(ref short rnom, ref short cnum, ref int rleft, ref int rwidth);
        
        [DispId(173)]
        short GetCurTableInfo(ref short tnom, ref short rnum, ref int tleft, ref int twidth);
        
        [DispId(174)]
        short SetCurTable(short tnom, short endFlag, short selectFlag);
        
        [DispId(175)]
        short SetCurTableRow(short rnom, short endFlag, short selectFlag);
        
        [DispId(176)]
        short SetCurTableRowCell(short cnom, short endFlag, short selectFlag);
        
        [DispId(177)]
        short SetCurRowh(short NumRows, int RH);
        
        [DispId(178)]
        short GetCurRowh(ref int RH);
        
        /// <summary>
        /// This overload takes only the text, a direction and a case flag and has no ref outputs,
        /// so its int return is its only result. FindPhraseEX is the form that writes lBeg and
        /// lFin.
        /// </summary>
        [DispId(179)]
        int FindPhrase([MarshalAs(UnmanagedType.BStr)] string What, int Direction, bool CaseSensFlag);
        
        [DispId(180)]
        short GetPageExtParam([ComAliasName("stdole.OLE_HANDLE")] int hPrnDC, ref int pagew, ref int pageh, ref int printw, ref int printh, ref int offx, ref int offy);
        
        /// <summary>
        /// StartingTop is ref here and in Print below, so each call can change the caller's
        /// variable. The other layout values and the paragraph range are ints passed by value.
        /// </summary>
        [DispId(181)]
        short PrintFullCycle([ComAliasName("stdole.OLE_HANDLE")] int hDC, ref int StartingTop, int TopMargin, int PageHeight, int LeftMargin, int PageWidth, int parfrom, int parto, [MarshalAs(UnmanagedType.BStr)] string Title);
        
        [DispId(182)]
        short Print(ref int StartingTop, int TopIndent, int PageSize, int LeftIndent, int DocWidth, int par_from, int par_to);
        
        [DispId(183)]
        void SetItemColorTable(short ColorIndex, int Color);
        
        [DispId(184)]
        int GetItemColorTable(short ColorIndex);
        
        /// <summary>
        /// The paragraph index is an int and the character index a short, the same split used by
        /// CurToXY, XYToCur, PositionInfo, FindNextOleObject and the scan-rectangle methods. A
        /// character offset above 32767 within one paragraph cannot be passed to them.
        /// </summary>
        [DispId(185)]
        int ParCharToOffset(int lpar, short ichar);
        
        [DispId(186)]
        string GetLoadedRTFFT();
        
        [DispId(187)]
        void UnRegOle();
        
        [DispId(188)]
        string GetCurrentLineText();
        
        [DispId(189)]
        string GetOleServ(short n);
        
        [DispId(190)]
        string GetHiddenText();
        
        [DispId(191)]
        short EnableDragDrop(short flag);
        
        [DispId(192)]
        short GetSystemFontSize(short n, [MarshalAs(UnmanagedType.BStr)] string fnt_name);
        
        [DispId(193)]
        void UserChange(int lp1, int lp2);
        
        [DispId(194)]
        void GetLineTopHeight(int par, int line, ref int top, ref int height);
        
        /// <summary>
        /// MakeShadow returns a short, and GetShadow takes that short back with four ref outputs
        /// matching MakeShadow's inputs. MakeUnderline and GetUnderline follow the same short-based
        /// pairing, whereas the border pair uses an int.
        /// </summary>
        [DispId(195)]
        short MakeShadow(short delt1, short delt2, short colorI1, short colorI2);
        
        [DispId(196)]
        void GetShadow(short shadow, ref short delt1, ref short delt2, ref short colorI1, ref short colorI2);
        
        [DispId(197)]
        short MakeUnderline(short shape, short dblflag, short ncolor);
        
        [DispId(198)]
        void GetUnderline(short under, ref short shape, ref short dblflag, ref short ncolor);
        
        [DispId(199)]
        short ColorIndex(int Color);
        
        [DispId(200)]
        int FindHTag(int HTag, int skipcount);
        
        [DispId(201)]
        int FindNTag(int NTag, int skipcount);
        
        [DispId(202)]
        int FindPTag(int HTag, int skipcount);
        
        [DispId(203)]
        int GetExtObjPtr();
        
        [DispId(204)]
        short RegNewExtern(short no_msg, [MarshalAs(UnmanagedType.BStr)] string mod_name);
        
        [DispId(205)]
        string GetFontNameByIndex(short n);
        
        /// <summary>
        /// Every parameter is ref, including the BSTR font name, so after the call the caller's
        /// fntname, set and fam variables hold whatever the control left in them. For the same
        /// reason, a string literal cannot be passed directly.
        /// </summary>
        [DispId(206)]
        void SetFont([MarshalAs(UnmanagedType.BStr)] ref string fntname, ref short set, ref short fam);
        
        [DispId(207)]
        short SetFontAdjustMethod(short amet);
        
        [DispId(208)]
        short AtxOleIsLoaded();
        
        [DispId(209)]
        void GetParDet(int par, ref int top, ref int height, ref int FirstLineIndent, ref int LineSpace, ref int SpaceAfter, ref int SpaceBefore);
        
        [DispId(210)]
        short CurToXY(int CurPar, short CurChar, ref int x, ref int y);
        
        [DispId(211)]
        short XYToCur(int x, int y, ref int CurPar, ref short CurChar);
        
        /// <summary>
        /// FontTablePut passes all twelve values in. FontTableGet takes the same slots as ref
        /// outputs for entry Num, with fntname marshaled as a BSTR in both directions.
        /// </summary>
        [DispId(212)]
        short FontTablePut(short Num, short fam, short CharSet, [MarshalAs(UnmanagedType.BStr)] string fntname, short aHeight, short Width, short Bold, short Italic, short Underline, short StrikeOut, short shadow, short SubSup);
        
        [DispId(213)]
        short FontTableGet(short Num, ref short fam, ref short CharSet, [MarshalAs(UnmanagedType.BStr)] ref string fntname, ref short aHeight, ref short Width, ref short Bold, ref short Italic, ref short Underline, ref short StrikeOut, ref short shadow, ref short SubSup);
        
        [DispId(214)]
        short ColorControl(short sColorControl);
        
        [DispId(215)]
        short SetObjParam([MarshalAs(UnmanagedType.BStr)] string mod_name, [MarshalAs(UnmanagedType.BStr)] string parName, [MarshalAs(UnmanagedType.BStr)] string value);
        
        [DispId(216)]
        short GetObjParam([MarshalAs(UnmanagedType.BStr)] string mod_name, [MarshalAs(UnmanagedType.BStr)] string parName, [MarshalAs(UnmanagedType.BStr)] ref string value);
        
        [DispId(217)]
        short GetObjNames([MarshalAs(UnmanagedType.BStr)] string mod_name, [MarshalAs(UnmanagedType.BStr)] ref string names);
        
        [DispId(218)]
        short GetObjParamType([MarshalAs(UnmanagedType.BStr)] string mod_name, [MarshalAs(UnmanagedType.BStr)] string parName, ref int parType);
        
        [DispId(219)]
        void CopyParamType(ref int parType, int l);
        
        /// <summary>
        /// Directions are mixed here. Action, Server, iparam and UserStr go in by value, while
        /// OleCtl, OleNumber, lparam and RezStr are ref and may come back changed.
        /// </summary>
        [DispId(220)]
        int ExternOleAction(int Action, [MarshalAs(UnmanagedType.BStr)] string Server, ref int OleCtl, ref int OleNumber, int iparam, ref int lparam, [MarshalAs(UnmanagedType.BStr)] string UserStr, [MarshalAs(UnmanagedType.BStr)] ref string RezStr);
        
        /// <summary>
        /// This method and RestoreCursor both take c as a ref int, so either call can read and
        /// write the caller's variable.
        /// </summary>
        [DispId(221)]
        short SaveCursor(ref int c);
        
        [DispId(222)]
        short RestoreCursor(ref int c);
        
        [DispId(223)]
        short GetObjLocation(ref int OlePtr, ref int par, ref int chr);
        
        [DispId(224)]
        int GetHWNDControl([ComAliasName("stdole.OLE_HANDLE")] int hWnd);
        
        [DispId(225)]
        int GetFPLenStr([MarshalAs(UnmanagedType.BStr)] string FPStr);
        
        [DispId(226)]
        short HtmlGetChar();
        
        [DispId(227)]
        short HtmlParseM([MarshalAs(UnmanagedType.BStr)] ref string Text);
        
        [DispId(228)]
        short GetHtmlFile([MarshalAs(UnmanagedType.BStr)] string f_name);
        
        [DispId(229)]
        short GetHtmlStr([MarshalAs(UnmanagedType.BStr)] string html_string);
        
        /// <summary>
        /// style is a short here and in GetStyleParag, but an int in SetStyleFnt and GetStyleFnt,
        /// so a style number must be narrowed before it is passed to the paragraph pair.
        /// </summary>
        [DispId(230)]
        short SetStylePar(short style, short fi, short li, short ri, short sb, short sa, short sl, short Border, short align);
        
        [DispId(231)]
        short SetStyleFnt(int style, [MarshalAs(UnmanagedType.BStr)] string font_name, short family, short CharSet, int Color, short size, short Width, short Bold, short Italic, short underlined, short strike, short shadow, short SubSup);
        
        [DispId(232)]
        short GetStyleParag(short style, ref short fi, ref short li, ref short ri, ref short sb, ref short sa, ref short sl, ref short Border, ref short align);
        
        [DispId(233)]
        short GetStyleFnt(int style, [MarshalAs(UnmanagedType.BStr)] ref string font, ref short family, ref short CharSet, ref int Color, ref short size, ref short Width, ref short Bold, ref short Italic, ref short underlined, ref short strike, ref short shadow, ref short SubSup);
        
        [DispId(234)]
        short GetHtmlStyle([MarshalAs(UnmanagedType.BStr)] ref string styleName);
        
        [DispId(235)]
        short GetHtmlStyleNameM(short style, [MarshalAs(UnmanagedType.BStr)] ref string styleBeg, [MarshalAs(UnmanagedType.BStr)] ref string styleEnd);
        
        [DispId(236)]
        short MoveCursor(short Direction);
        
        [DispId(237)]
        short GetOutHtml([MarshalAs(UnmanagedType.BStr)] ref string vbStr, short format);
        
        [DispId(238)]
        short MarkHtmlTag(short style, short flag);
        
        [DispId(239)]
        short HtmlStyleExist(short style);
        
        [DispId(240)]
        short GetHtmlListInfo(ref short list, ref short nest);
        
        [DispId(241)]
        short GetNextHtmlPicture([MarshalAs(UnmanagedType.BStr)] ref string GetNextHtmlPicture, ref short flag);
        
        /// <summary>
        /// Tag is passed by value, while Name and value are ref BSTRs whose new contents are copied
        /// back into the caller's strings after the call.
        /// </summary>
        [DispId(242)]
        short ParseHtmlTagM([MarshalAs(UnmanagedType.BStr)] string Tag, [MarshalAs(UnmanagedType.BStr)] ref string Name, [MarshalAs(UnmanagedType.BStr)] ref string value, short n);
        
        [DispId(243)]
        short GetBodyAttribute([MarshalAs(UnmanagedType.BStr)] ref string bgImage, ref int bgColor, ref int Text, ref int link, ref int alink, ref int vlink);
        
        [DispId(244)]
        short SetBodyAttribute([MarshalAs(UnmanagedType.BStr)] string bgImage, int bgColor, int Text, int link, int alink, int vlink);
        
        [DispId(245)]
        short GetBodyTag([MarshalAs(UnmanagedType.BStr)] ref string vbBody);
        
        [DispId(246)]
        short GetAnchorByHTag(int HTag, [MarshalAs(UnmanagedType.BStr)] ref string anchor);
        
        [DispId(247)]
        short GetHtmlTitle([MarshalAs(UnmanagedType.BStr)] ref string Title);
        
        [DispId(248)]
        short SetHtmlTitle([MarshalAs(UnmanagedType.BStr)] string Title);
        
        [DispId(249)]
        short GetHtmlFontSizeIndex(short size, short fontType);
        
        [DispId(250)]
        short GetHtmlFontSize(short sizeIndex, short fontType);
        
        [DispId(251)]
        short AssignHtmlStyle(short style, short flag);
        
        [DispId(252)]
        short InsertHtmlTag([MarshalAs(UnmanagedType.BStr)] string html_string);
        
        [DispId(253)]
        short SetHtmlLeftIndent(short indent, short flag);
        
        [DispId(254)]
        short GetHtmlHead([MarshalAs(UnmanagedType.BStr)] ref string headTag, short tagNum);
        
        [DispId(255)]
        short SetHtmlHead([MarshalAs(UnmanagedType.BStr)] string headStr);
        
        [DispId(256)]
        short SetHtmlFileName([MarshalAs(UnmanagedType.BStr)] string fName);
        
        [DispId(257)]
        short GetDefaultProgramM([MarshalAs(UnmanagedType.BStr)] ref string file_name, [MarshalAs(UnmanagedType.BStr)] ref string program_name);
        
        [DispId(258)]
        short SetFixWidthFont([MarshalAs(UnmanagedType.BStr)] string FontName, short family, short CharSet, short size);
        
        [DispId(259)]
        short SetVarWidthFont([MarshalAs(UnmanagedType.BStr)] string FontName, short family, short CharSet, short size);
        
        [DispId(260)]
        short Rtf2Html(int flag);
        
        [DispId(261)]
        int MakeRtf2HtmlFlagM(short StyleForBold, short StyleForItalic, short StyleForUnder, short StyleForTT);
        
        [DispId(262)]
        short SetAnchorParam([MarshalAs(UnmanagedType.BStr)] string AttrName, [MarshalAs(UnmanagedType.BStr)] string AttrValue, short cmd);
        
        /// <summary>
        /// paramNum is an int here but a short in GetHtmlTableParam; both methods return the name
        /// and value through ref strings.
        /// </summary>
        [DispId(263)]
        short GetAnchorParam([MarshalAs(UnmanagedType.BStr)] ref string AttrName, [MarshalAs(UnmanagedType.BStr)] ref string AttrValue, int paramNum);
        
        [DispId(264)]
        short SetHtmlTableParam(short style, [MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.BStr)] string value, short flag);
        
        [DispId(265)]
        short GetHtmlTableParam(short style, [MarshalAs(UnmanagedType.BStr)] ref string Name, [MarshalAs(UnmanagedType.BStr)] ref string value, short paramNum);
        
        [DispId(266)]
        short InsertHtmlTableCell(short nCol, short row, short col, short lastRow);
        
        [DispId(267)]
        short FindNextOleObject(ref int par, ref short chr);
        
        [DispId(274)]
        short PositionInfo(int par, short Char, ref int Info);
        
        [DispId(276)]
        short InsertFrame([MarshalAs(UnmanagedType.BStr)] string FileName, short WrapType, short AlignmentType);
        
        [DispId(277)]
        short DeleteFrame(int IndexFrame);
        
        /// <summary>
        /// Scan-rectangle coordinates are shorts throughout this group. ScanRect2Block returns a
        /// start and an end position through four ref arguments, each an int paragraph and short
        /// character pair.
        /// </summary>
        [DispId(279)]
        short Cur2ScanRect(int CurPar, short CurChar, ref short top, ref short bottom, ref short left, ref short right);
        
        [DispId(280)]
        short Par2ScanRect(int CurPar, ref short top, ref short bottom, ref short left, ref short right);
        
        [DispId(281)]
        short ScanRect2Block(short top, short bottom, short left, short right, ref int strPar, ref short strChar, ref int endPar, ref short endChar);
        
        [DispId(282)]
        short DeleteScanRects();
        
        [DispId(283)]
        short DragDrop(short effect);
        
        [DispId(292)]
        short SetScanRect(int CurPar, short CurChar, short top, short bottom, short left, short right);
        
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX, which containers invoke for a control's
        /// About command; it is the only negative DispId in the interface.
        /// </summary>
        [DispId(-552)]
        void AboutBox();
    }
}
