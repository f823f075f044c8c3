namespace ATX45Lib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The properties of the editor control, with the DispIds its wrapper forwards them by; the
    /// selection and tag properties the converter program sets (DispIds 47 to 55, the free range
    /// after the wrapper's properties: the files hold no DispIds for them); FooterFText, the
    /// indexed twin of HeaderFText on the free DispId before it.
    /// </summary>
    public partial interface _DATX45
    {
        [DispId(-501)]
        uint BackColor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(-501)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(-501)] set; }

        [DispId(11)]
        bool BackPictureRefresh { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] set; }

        [DispId(12)]
        int BackPictureX { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] set; }

        [DispId(13)]
        int BackPictureY { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] set; }

        [DispId(14)]
        ATX45Lib.enumBackStyle BackStyle { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] set; }

        [DispId(15)]
        int Border { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] set; }

        [DispId(16)]
        int BottomIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] set; }

        [DispId(17)]
        short CaretWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] set; }

        [DispId(18)]
        ATX45Lib.enumChangeEventMask ChangeEventMask { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(18)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(18)] set; }

        [DispId(19)]
        short CurChar { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(19)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(19)] set; }

        [DispId(20)]
        int CurPar { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] set; }

        [DispId(21)]
        int DPAdd { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(21)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(21)] set; }

        [DispId(22)]
        int DPBottomIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(22)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(22)] set; }

        [DispId(23)]
        short DPFirstLineIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(23)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(23)] set; }

        [DispId(24)]
        int DPLeftIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(24)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(24)] set; }

        [DispId(25)]
        short DPLineSpacing { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(25)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(25)] set; }

        [DispId(26)]
        int DPRightIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(26)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(26)] set; }

        [DispId(27)]
        int DPtoParF { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] set; }

        [DispId(28)]
        int DPtoParP { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] set; }

        [DispId(29)]
        ATX45Lib.enumDataType DataType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] set; }

        [DispId(30)]
        bool DirectScreenOut { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(30)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(30)] set; }

        [DispId(31)]
        int DocWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(31)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(31)] set; }

        [DispId(32)]
        short DropFileMode { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(32)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(32)] set; }

        [DispId(-514)]
        bool Enabled { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(-514)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(-514)] set; }

        [DispId(33)]
        short ExtDataType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(33)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(33)] set; }

        [DispId(34)]
        string ExtObjParam { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(34)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(34)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(35)]
        stdole.Picture ExtObjPicture { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(35)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(35)] set; }

        [DispId(36)]
        string ExtObjValue { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(36)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(36)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(37)]
        bool F2ON { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(37)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(37)] set; }

        [DispId(38)]
        string FText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(38)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(38)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(39)]
        short FileLoad { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(39)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(39)] set; }

        [DispId(40)]
        string FileName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(40)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(40)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(41)]
        short FileSave { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(41)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(41)] set; }

        [DispId(42)]
        short FirstLineIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(42)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(42)] set; }

        [DispId(43)]
        short FontBold { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(43)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(43)] set; }

        [DispId(44)]
        short FontCharSet { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(44)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(44)] set; }

        [DispId(45)]
        uint FontColor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(45)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(45)] set; }

        [DispId(46)]
        ATX45Lib.enumFontFamily FontFamily { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(46)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(46)] set; }

        [DispId(119)]
        short TableStatus { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(119)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(119)] set; }

        [DispId(120)]
        bool ExtendIt { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(120)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(120)] set; }

        [DispId(6)]
        short ShowPages { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] set; }

        [DispId(121)]
        uint FontBackColor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(121)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(121)] set; }

        [DispId(7)]
        int PageMarginLeft { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] set; }

        [DispId(8)]
        int PageMarginTop { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] set; }

        [DispId(9)]
        string DefFontName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(10)]
        short DefFontSize { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] set; }

        [DispId(122)]
        stdole.Picture UserCursor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(122)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(122)] set; }

        [DispId(123)]
        stdole.Picture UserHCursor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(123)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(123)] set; }

        [DispId(124)]
        bool DemoExpirationDate { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(124)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(124)] set; }

        [DispId(125)]
        bool LcPresent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(125)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(125)] set; }

        [DispId(126)]
        bool HTMLLicExist { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(126)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(126)] set; }

        [DispId(127)]
        bool FlagDesignTime { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(127)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(127)] set; }

        [DispId(128)]
        string HTMLCode { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(128)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(128)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(129)]
        string DataEntry { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(129)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(129)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(130)]
        bool DataBinding { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(130)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(130)] set; }

        [DispId(131)]
        short ShowGrid { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(131)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(131)] set; }

        [DispId(132)]
        int FormhWnd { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(132)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(132)] set; }

        [DispId(275)]
        short CharInLine { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(275)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(275)] set; }

        [DispId(278)]
        ATX45Lib.enumModifications Modifications { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(278)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(278)] set; }

        [DispId(284)]
        short SpaceWidthAdjustment { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(284)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(284)] set; }

        [DispId(285)]
        int PageMarginRight { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(285)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(285)] set; }

        [DispId(286)]
        int PageMarginBottom { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(286)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(286)] set; }

        [DispId(287)]
        int PaperWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(287)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(287)] set; }

        [DispId(288)]
        int PaperHeight { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(288)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(288)] set; }

        [DispId(289)]
        bool NotifyAllHTMLTags { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(289)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(289)] set; }

        [DispId(290)]
        bool DAISYCompatibleHTMLExport { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(290)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(290)] set; }

        [DispId(291)]
        short FontUserMark1 { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(291)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(291)] set; }

        [DispId(293)]
        bool KeepRTFBookmarks { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(293)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(293)] set; }

        [DispId(47)]
        short Select { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(47)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(47)] set; }

        [DispId(48)]
        int SelStart { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(48)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(48)] set; }

        [DispId(49)]
        int SelLength { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(49)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(49)] set; }

        [DispId(50)]
        string SelText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(50)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(50)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(51)]
        string SelFText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(51)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(51)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(52)]
        short SelFType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(52)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(52)] set; }

        [DispId(53)]
        short FontUnder { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(53)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(53)] set; }

        [DispId(54)]
        int HTag { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(54)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(54)] set; }

        [DispId(55)]
        int NTag { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(55)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(55)] set; }

        [DispId(268)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_FooterFText(short whatFooter);

        [DispId(268)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_FooterFText(short whatFooter, [MarshalAs(UnmanagedType.BStr)] string p1);
    }

    [ComImport, Guid("DA78A7E4-C60A-11D4-A094-00104B2A8CCD"), CoClass(typeof(ATX45Class))]
    public interface ATX45 : _DATX45, _DATX45Events_Event
    {
    }

    /// <summary>
    /// The licensed editor control; its events come through _DATX45Events.
    /// </summary>
    [ComImport, Guid("DA78A7E6-C60A-11D4-A094-00104B2A8CCD"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl), ComSourceInterfaces("ATX45Lib._DATX45Events\0\0")]
    public class ATX45Class : _DATX45, ATX45, _DATX45Events_Event
    {
        [DispId(133)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern string About();

        [DispId(134)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short ClearAll();

        [DispId(135)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int DocHeight();

        [DispId(269)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern string get_HeaderFText(short whatHeader);

        [DispId(269)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void set_HeaderFText(short whatHeader, [MarshalAs(UnmanagedType.BStr)] string p1);

        [DispId(136)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool IsHidden();

        [DispId(137)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int NewHTag();

        [DispId(138)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int NewNTag();

        [DispId(270)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short get_TabAlignment(short index);

        [DispId(270)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void set_TabAlignment(short index, short p1);

        [DispId(271)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int get_TabLocations(short index);

        [DispId(271)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void set_TabLocations(short index, int p1);

        [DispId(139)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int TextLength();

        [DispId(140)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void delPar(int parnum);

        [DispId(272)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short get_dpTabAlignment(short index);

        [DispId(272)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void set_dpTabAlignment(short index, short p1);

        [DispId(273)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int get_dpTabLocations(short index);

        [DispId(273)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void set_dpTabLocations(short index, int p1);

        [DispId(141)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int numParagraphs();

        [DispId(142)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int AtxStruct();

        [DispId(143)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void ToUpper();

        [DispId(144)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void ToLower();

        [DispId(145)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int FindPhraseEX([MarshalAs(UnmanagedType.BStr)] string What, int Dir, bool Case, [MarshalAs(UnmanagedType.BStr)] string Name, int Ht, int Wd, int Bl, int It, int Ul, int St, int Sh, int Su, int Color, int Hi, int Tag, ref int lBeg, ref int lFin);

        [DispId(146)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void GETBORDER(int bord, ref short side, ref short shape, ref short shadow);

        [DispId(147)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int MakeBorder(short side, short shape, short shadow);

        [DispId(148)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void PrintFinish();

        [DispId(149)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short PrintRegion(ref int TopIndent, int TextOnPage, int LeftIndent, int DocWidth, int par_from, int par_to);

        [DispId(150)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void PrintTitle([MarshalAs(UnmanagedType.BStr)] string lpsz);

        [DispId(151)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short PrintAText(int TopIndent, int BottomIndent, int LeftIndent, int DocWidth, short parfrom, short parto, short Flags);

        [DispId(152)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short PrintATextPages(int TopIndent, int BottomIndent, int LeftIndent, int DocWidth, [MarshalAs(UnmanagedType.BStr)] string Pages, short Flags);

        [DispId(153)]
        [return: ComAliasName("stdole.OLE_HANDLE")]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int PrintInit([ComAliasName("stdole.OLE_HANDLE")] int hDC);

        [DispId(154)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void PrintExit([ComAliasName("stdole.OLE_HANDLE")] int hDC);

        [DispId(155)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short PrintStart([ComAliasName("stdole.OLE_HANDLE")] int hDC);

        [DispId(156)]
        [return: ComAliasName("stdole.OLE_HANDLE")]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int PrintStartDoc([ComAliasName("stdole.OLE_HANDLE")] int hDC);

        [DispId(157)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void PrintEndDoc([ComAliasName("stdole.OLE_HANDLE")] int hDC);

        [DispId(158)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short TableParagraphs(ref short TableRow, ref short TableCol, ref short TableCellRow);

        [DispId(159)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short TableRows();

        [DispId(160)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short InsertTable(short Rows, short Cols);

        [DispId(161)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short ConvertToTable();

        [DispId(162)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short TableBorder(short Border);

        [DispId(163)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short DeleteTableRow();

        [DispId(164)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short DeleteTableCell();

        [DispId(165)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short DeleteTableCol(short RowsToDelete);

        [DispId(166)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short MergeTableCell(short RowsToMerge);

        [DispId(167)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SplitTableCell(short SplitN);

        [DispId(168)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short InsertTableRow();

        [DispId(169)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short ChangeTableBound(short BoundNom, short NumRows, int Delta);

        [DispId(170)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetSelCellsBounds(ref short Col1Nom, ref short Col2Nom, ref int LBoundPoz, ref int RBoundPoz);

        [DispId(171)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetCurCellInfo(ref short rnom, ref short cnom, ref int pnum, ref int cleft, ref int cwidth);

        [DispId(172)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetCurRowInfo(ref short rnom, ref short cnum, ref int rleft, ref int rwidth);

        [DispId(173)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetCurTableInfo(ref short tnom, ref short rnum, ref int tleft, ref int twidth);

        [DispId(174)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetCurTable(short tnom, short endFlag, short selectFlag);

        [DispId(175)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetCurTableRow(short rnom, short endFlag, short selectFlag);

        [DispId(176)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetCurTableRowCell(short cnom, short endFlag, short selectFlag);

        [DispId(177)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetCurRowh(short NumRows, int RH);

        [DispId(178)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetCurRowh(ref int RH);

        [DispId(179)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int FindPhrase([MarshalAs(UnmanagedType.BStr)] string What, int Direction, bool CaseSensFlag);

        [DispId(180)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetPageExtParam([ComAliasName("stdole.OLE_HANDLE")] int hPrnDC, ref int pagew, ref int pageh, ref int printw, ref int printh, ref int offx, ref int offy);

        [DispId(181)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short PrintFullCycle([ComAliasName("stdole.OLE_HANDLE")] int hDC, ref int StartingTop, int TopMargin, int PageHeight, int LeftMargin, int PageWidth, int parfrom, int parto, [MarshalAs(UnmanagedType.BStr)] string Title);

        [DispId(182)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short Print(ref int StartingTop, int TopIndent, int PageSize, int LeftIndent, int DocWidth, int par_from, int par_to);

        [DispId(183)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void SetItemColorTable(short ColorIndex, int Color);

        [DispId(184)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int GetItemColorTable(short ColorIndex);

        [DispId(185)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int ParCharToOffset(int lpar, short ichar);

        [DispId(186)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern string GetLoadedRTFFT();

        [DispId(187)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void UnRegOle();

        [DispId(188)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern string GetCurrentLineText();

        [DispId(189)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern string GetOleServ(short n);

        [DispId(190)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern string GetHiddenText();

        [DispId(191)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short EnableDragDrop(short flag);

        [DispId(192)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetSystemFontSize(short n, [MarshalAs(UnmanagedType.BStr)] string fnt_name);

        [DispId(193)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void UserChange(int lp1, int lp2);

        [DispId(194)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void GetLineTopHeight(int par, int line, ref int top, ref int height);

        [DispId(195)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short MakeShadow(short delt1, short delt2, short colorI1, short colorI2);

        [DispId(196)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void GetShadow(short shadow, ref short delt1, ref short delt2, ref short colorI1, ref short colorI2);

        [DispId(197)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short MakeUnderline(short shape, short dblflag, short ncolor);

        [DispId(198)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void GetUnderline(short under, ref short shape, ref short dblflag, ref short ncolor);

        [DispId(199)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short ColorIndex(int Color);

        [DispId(200)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int FindHTag(int HTag, int skipcount);

        [DispId(201)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int FindNTag(int NTag, int skipcount);

        [DispId(202)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int FindPTag(int HTag, int skipcount);

        [DispId(203)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int GetExtObjPtr();

        [DispId(204)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short RegNewExtern(short no_msg, [MarshalAs(UnmanagedType.BStr)] string mod_name);

        [DispId(205)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern string GetFontNameByIndex(short n);

        [DispId(206)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void SetFont([MarshalAs(UnmanagedType.BStr)] ref string fntname, ref short set, ref short fam);

        [DispId(207)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetFontAdjustMethod(short amet);

        [DispId(208)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short AtxOleIsLoaded();

        [DispId(209)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void GetParDet(int par, ref int top, ref int height, ref int FirstLineIndent, ref int LineSpace, ref int SpaceAfter, ref int SpaceBefore);

        [DispId(210)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short CurToXY(int CurPar, short CurChar, ref int x, ref int y);

        [DispId(211)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short XYToCur(int x, int y, ref int CurPar, ref short CurChar);

        [DispId(212)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short FontTablePut(short Num, short fam, short CharSet, [MarshalAs(UnmanagedType.BStr)] string fntname, short aHeight, short Width, short Bold, short Italic, short Underline, short StrikeOut, short shadow, short SubSup);

        [DispId(213)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short FontTableGet(short Num, ref short fam, ref short CharSet, [MarshalAs(UnmanagedType.BStr)] ref string fntname, ref short aHeight, ref short Width, ref short Bold, ref short Italic, ref short Underline, ref short StrikeOut, ref short shadow, ref short SubSup);

        [DispId(214)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short ColorControl(short sColorControl);

        [DispId(215)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetObjParam([MarshalAs(UnmanagedType.BStr)] string mod_name, [MarshalAs(UnmanagedType.BStr)] string parName, [MarshalAs(UnmanagedType.BStr)] string value);

        [DispId(216)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetObjParam([MarshalAs(UnmanagedType.BStr)] string mod_name, [MarshalAs(UnmanagedType.BStr)] string parName, [MarshalAs(UnmanagedType.BStr)] ref string value);

        [DispId(217)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetObjNames([MarshalAs(UnmanagedType.BStr)] string mod_name, [MarshalAs(UnmanagedType.BStr)] ref string names);

        [DispId(218)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetObjParamType([MarshalAs(UnmanagedType.BStr)] string mod_name, [MarshalAs(UnmanagedType.BStr)] string parName, ref int parType);

        [DispId(219)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void CopyParamType(ref int parType, int l);

        // Explicit: the class name ExternOleAction belongs to the event of the same name.
        [DispId(220)]
        [MethodImpl(MethodImplOptions.InternalCall)] extern int _DATX45.ExternOleAction(int Action, [MarshalAs(UnmanagedType.BStr)] string Server, ref int OleCtl, ref int OleNumber, int iparam, ref int lparam, [MarshalAs(UnmanagedType.BStr)] string UserStr, [MarshalAs(UnmanagedType.BStr)] ref string RezStr);

        [DispId(221)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SaveCursor(ref int c);

        [DispId(222)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short RestoreCursor(ref int c);

        [DispId(223)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetObjLocation(ref int OlePtr, ref int par, ref int chr);

        [DispId(224)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int GetHWNDControl([ComAliasName("stdole.OLE_HANDLE")] int hWnd);

        [DispId(225)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int GetFPLenStr([MarshalAs(UnmanagedType.BStr)] string FPStr);

        [DispId(226)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short HtmlGetChar();

        [DispId(227)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short HtmlParseM([MarshalAs(UnmanagedType.BStr)] ref string Text);

        [DispId(228)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlFile([MarshalAs(UnmanagedType.BStr)] string f_name);

        [DispId(229)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlStr([MarshalAs(UnmanagedType.BStr)] string html_string);

        [DispId(230)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetStylePar(short style, short fi, short li, short ri, short sb, short sa, short sl, short Border, short align);

        [DispId(231)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetStyleFnt(int style, [MarshalAs(UnmanagedType.BStr)] string font_name, short family, short CharSet, int Color, short size, short Width, short Bold, short Italic, short underlined, short strike, short shadow, short SubSup);

        [DispId(232)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetStyleParag(short style, ref short fi, ref short li, ref short ri, ref short sb, ref short sa, ref short sl, ref short Border, ref short align);

        [DispId(233)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetStyleFnt(int style, [MarshalAs(UnmanagedType.BStr)] ref string font, ref short family, ref short CharSet, ref int Color, ref short size, ref short Width, ref short Bold, ref short Italic, ref short underlined, ref short strike, ref short shadow, ref short SubSup);

        [DispId(234)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlStyle([MarshalAs(UnmanagedType.BStr)] ref string styleName);

        [DispId(235)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlStyleNameM(short style, [MarshalAs(UnmanagedType.BStr)] ref string styleBeg, [MarshalAs(UnmanagedType.BStr)] ref string styleEnd);

        [DispId(236)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short MoveCursor(short Direction);

        [DispId(237)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetOutHtml([MarshalAs(UnmanagedType.BStr)] ref string vbStr, short format);

        [DispId(238)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short MarkHtmlTag(short style, short flag);

        [DispId(239)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short HtmlStyleExist(short style);

        [DispId(240)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlListInfo(ref short list, ref short nest);

        [DispId(241)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetNextHtmlPicture([MarshalAs(UnmanagedType.BStr)] ref string GetNextHtmlPicture, ref short flag);

        [DispId(242)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short ParseHtmlTagM([MarshalAs(UnmanagedType.BStr)] string Tag, [MarshalAs(UnmanagedType.BStr)] ref string Name, [MarshalAs(UnmanagedType.BStr)] ref string value, short n);

        [DispId(243)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetBodyAttribute([MarshalAs(UnmanagedType.BStr)] ref string bgImage, ref int bgColor, ref int Text, ref int link, ref int alink, ref int vlink);

        [DispId(244)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetBodyAttribute([MarshalAs(UnmanagedType.BStr)] string bgImage, int bgColor, int Text, int link, int alink, int vlink);

        [DispId(245)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetBodyTag([MarshalAs(UnmanagedType.BStr)] ref string vbBody);

        [DispId(246)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetAnchorByHTag(int HTag, [MarshalAs(UnmanagedType.BStr)] ref string anchor);

        [DispId(247)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlTitle([MarshalAs(UnmanagedType.BStr)] ref string Title);

        [DispId(248)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetHtmlTitle([MarshalAs(UnmanagedType.BStr)] string Title);

        [DispId(249)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlFontSizeIndex(short size, short fontType);

        [DispId(250)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlFontSize(short sizeIndex, short fontType);

        [DispId(251)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short AssignHtmlStyle(short style, short flag);

        [DispId(252)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short InsertHtmlTag([MarshalAs(UnmanagedType.BStr)] string html_string);

        [DispId(253)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetHtmlLeftIndent(short indent, short flag);

        [DispId(254)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlHead([MarshalAs(UnmanagedType.BStr)] ref string headTag, short tagNum);

        [DispId(255)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetHtmlHead([MarshalAs(UnmanagedType.BStr)] string headStr);

        [DispId(256)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetHtmlFileName([MarshalAs(UnmanagedType.BStr)] string fName);

        [DispId(257)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetDefaultProgramM([MarshalAs(UnmanagedType.BStr)] ref string file_name, [MarshalAs(UnmanagedType.BStr)] ref string program_name);

        [DispId(258)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetFixWidthFont([MarshalAs(UnmanagedType.BStr)] string FontName, short family, short CharSet, short size);

        [DispId(259)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetVarWidthFont([MarshalAs(UnmanagedType.BStr)] string FontName, short family, short CharSet, short size);

        [DispId(260)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short Rtf2Html(int flag);

        [DispId(261)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern int MakeRtf2HtmlFlagM(short StyleForBold, short StyleForItalic, short StyleForUnder, short StyleForTT);

        [DispId(262)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetAnchorParam([MarshalAs(UnmanagedType.BStr)] string AttrName, [MarshalAs(UnmanagedType.BStr)] string AttrValue, short cmd);

        [DispId(263)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetAnchorParam([MarshalAs(UnmanagedType.BStr)] ref string AttrName, [MarshalAs(UnmanagedType.BStr)] ref string AttrValue, int paramNum);

        [DispId(264)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetHtmlTableParam(short style, [MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.BStr)] string value, short flag);

        [DispId(265)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short GetHtmlTableParam(short style, [MarshalAs(UnmanagedType.BStr)] ref string Name, [MarshalAs(UnmanagedType.BStr)] ref string value, short paramNum);

        [DispId(266)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short InsertHtmlTableCell(short nCol, short row, short col, short lastRow);

        [DispId(267)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short FindNextOleObject(ref int par, ref short chr);

        [DispId(274)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short PositionInfo(int par, short Char, ref int Info);

        [DispId(276)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short InsertFrame([MarshalAs(UnmanagedType.BStr)] string FileName, short WrapType, short AlignmentType);

        [DispId(277)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short DeleteFrame(int IndexFrame);

        [DispId(279)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short Cur2ScanRect(int CurPar, short CurChar, ref short top, ref short bottom, ref short left, ref short right);

        [DispId(280)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short Par2ScanRect(int CurPar, ref short top, ref short bottom, ref short left, ref short right);

        [DispId(281)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short ScanRect2Block(short top, short bottom, short left, short right, ref int strPar, ref short strChar, ref int endPar, ref short endChar);

        [DispId(282)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short DeleteScanRects();

        [DispId(283)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short DragDrop(short effect);

        [DispId(292)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern short SetScanRect(int CurPar, short CurChar, short top, short bottom, short left, short right);

        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void AboutBox();
    

        [DispId(-501)]
        public virtual extern uint BackColor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(-501)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(-501)] set; }

        [DispId(11)]
        public virtual extern bool BackPictureRefresh { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] set; }

        [DispId(12)]
        public virtual extern int BackPictureX { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] set; }

        [DispId(13)]
        public virtual extern int BackPictureY { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] set; }

        [DispId(14)]
        public virtual extern ATX45Lib.enumBackStyle BackStyle { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] set; }

        [DispId(15)]
        public virtual extern int Border { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] set; }

        [DispId(16)]
        public virtual extern int BottomIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] set; }

        [DispId(17)]
        public virtual extern short CaretWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] set; }

        [DispId(18)]
        public virtual extern ATX45Lib.enumChangeEventMask ChangeEventMask { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(18)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(18)] set; }

        [DispId(19)]
        public virtual extern short CurChar { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(19)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(19)] set; }

        [DispId(20)]
        public virtual extern int CurPar { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] set; }

        [DispId(21)]
        public virtual extern int DPAdd { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(21)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(21)] set; }

        [DispId(22)]
        public virtual extern int DPBottomIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(22)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(22)] set; }

        [DispId(23)]
        public virtual extern short DPFirstLineIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(23)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(23)] set; }

        [DispId(24)]
        public virtual extern int DPLeftIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(24)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(24)] set; }

        [DispId(25)]
        public virtual extern short DPLineSpacing { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(25)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(25)] set; }

        [DispId(26)]
        public virtual extern int DPRightIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(26)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(26)] set; }

        [DispId(27)]
        public virtual extern int DPtoParF { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] set; }

        [DispId(28)]
        public virtual extern int DPtoParP { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] set; }

        [DispId(29)]
        public virtual extern ATX45Lib.enumDataType DataType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] set; }

        [DispId(30)]
        public virtual extern bool DirectScreenOut { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(30)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(30)] set; }

        [DispId(31)]
        public virtual extern int DocWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(31)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(31)] set; }

        [DispId(32)]
        public virtual extern short DropFileMode { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(32)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(32)] set; }

        [DispId(-514)]
        public virtual extern bool Enabled { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(-514)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(-514)] set; }

        [DispId(33)]
        public virtual extern short ExtDataType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(33)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(33)] set; }

        [DispId(34)]
        public virtual extern string ExtObjParam { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(34)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(34)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(35)]
        public virtual extern stdole.Picture ExtObjPicture { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(35)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(35)] set; }

        [DispId(36)]
        public virtual extern string ExtObjValue { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(36)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(36)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(37)]
        public virtual extern bool F2ON { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(37)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(37)] set; }

        [DispId(38)]
        public virtual extern string FText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(38)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(38)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(39)]
        public virtual extern short FileLoad { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(39)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(39)] set; }

        [DispId(40)]
        public virtual extern string FileName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(40)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(40)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(41)]
        public virtual extern short FileSave { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(41)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(41)] set; }

        [DispId(42)]
        public virtual extern short FirstLineIndent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(42)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(42)] set; }

        [DispId(43)]
        public virtual extern short FontBold { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(43)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(43)] set; }

        [DispId(44)]
        public virtual extern short FontCharSet { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(44)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(44)] set; }

        [DispId(45)]
        public virtual extern uint FontColor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(45)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(45)] set; }

        [DispId(46)]
        public virtual extern ATX45Lib.enumFontFamily FontFamily { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(46)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(46)] set; }

        [DispId(119)]
        public virtual extern short TableStatus { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(119)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(119)] set; }

        [DispId(120)]
        public virtual extern bool ExtendIt { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(120)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(120)] set; }

        [DispId(6)]
        public virtual extern short ShowPages { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] set; }

        [DispId(121)]
        public virtual extern uint FontBackColor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(121)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(121)] set; }

        [DispId(7)]
        public virtual extern int PageMarginLeft { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] set; }

        [DispId(8)]
        public virtual extern int PageMarginTop { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] set; }

        [DispId(9)]
        public virtual extern string DefFontName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(10)]
        public virtual extern short DefFontSize { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] set; }

        [DispId(122)]
        public virtual extern stdole.Picture UserCursor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(122)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(122)] set; }

        [DispId(123)]
        public virtual extern stdole.Picture UserHCursor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(123)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(123)] set; }

        [DispId(124)]
        public virtual extern bool DemoExpirationDate { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(124)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(124)] set; }

        [DispId(125)]
        public virtual extern bool LcPresent { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(125)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(125)] set; }

        [DispId(126)]
        public virtual extern bool HTMLLicExist { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(126)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(126)] set; }

        [DispId(127)]
        public virtual extern bool FlagDesignTime { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(127)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(127)] set; }

        [DispId(128)]
        public virtual extern string HTMLCode { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(128)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(128)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(129)]
        public virtual extern string DataEntry { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(129)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(129)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(130)]
        public virtual extern bool DataBinding { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(130)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(130)] set; }

        [DispId(131)]
        public virtual extern short ShowGrid { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(131)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(131)] set; }

        [DispId(132)]
        public virtual extern int FormhWnd { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(132)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(132)] set; }

        [DispId(275)]
        public virtual extern short CharInLine { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(275)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(275)] set; }

        [DispId(278)]
        public virtual extern ATX45Lib.enumModifications Modifications { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(278)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(278)] set; }

        [DispId(284)]
        public virtual extern short SpaceWidthAdjustment { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(284)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(284)] set; }

        [DispId(285)]
        public virtual extern int PageMarginRight { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(285)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(285)] set; }

        [DispId(286)]
        public virtual extern int PageMarginBottom { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(286)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(286)] set; }

        [DispId(287)]
        public virtual extern int PaperWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(287)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(287)] set; }

        [DispId(288)]
        public virtual extern int PaperHeight { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(288)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(288)] set; }

        [DispId(289)]
        public virtual extern bool NotifyAllHTMLTags { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(289)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(289)] set; }

        [DispId(290)]
        public virtual extern bool DAISYCompatibleHTMLExport { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(290)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(290)] set; }

        [DispId(291)]
        public virtual extern short FontUserMark1 { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(291)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(291)] set; }

        [DispId(293)]
        public virtual extern bool KeepRTFBookmarks { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(293)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(293)] set; }

        [DispId(47)]
        public virtual extern short Select { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(47)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(47)] set; }

        [DispId(48)]
        public virtual extern int SelStart { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(48)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(48)] set; }

        [DispId(49)]
        public virtual extern int SelLength { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(49)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(49)] set; }

        [DispId(50)]
        public virtual extern string SelText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(50)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(50)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(51)]
        public virtual extern string SelFText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(51)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(51)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(52)]
        public virtual extern short SelFType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(52)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(52)] set; }

        [DispId(53)]
        public virtual extern short FontUnder { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(53)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(53)] set; }

        [DispId(54)]
        public virtual extern int HTag { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(54)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(54)] set; }

        [DispId(55)]
        public virtual extern int NTag { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(55)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(55)] set; }

        [DispId(268)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_FooterFText(short whatFooter);

        [DispId(268)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_FooterFText(short whatFooter, [MarshalAs(UnmanagedType.BStr)] string p1);

        public virtual extern event _DATX45Events_ATXChangeEventHandler ATXChange;
        public virtual extern event _DATX45Events_ATXErrorEventHandler ATXError;
        public virtual extern event _DATX45Events_ATXGetEventHandler ATXGet;
        public virtual extern event _DATX45Events_ATXPutEventHandler ATXPut;
        public virtual extern event _DATX45Events_ATXVScrollClickEventHandler ATXVScrollClick;
        public virtual extern event _DATX45Events_ClickEventHandler Click;
        public virtual extern event _DATX45Events_DblClickEventHandler DblClick;
        public virtual extern event _DATX45Events_DropFileEventHandler DropFile;
        public virtual extern event _DATX45Events_DropFileStartEventHandler DropFileStart;
        public virtual extern event _DATX45Events_ExternOleActionEventHandler ExternOleAction;
        public virtual extern event _DATX45Events_KeyDownEventHandler KeyDown;
        public virtual extern event _DATX45Events_KeyPressEventHandler KeyPress;
        public virtual extern event _DATX45Events_KeyUpEventHandler KeyUp;
        public virtual extern event _DATX45Events_MouseDownEventHandler MouseDown;
        public virtual extern event _DATX45Events_MouseMoveEventHandler MouseMove;
        public virtual extern event _DATX45Events_MouseUpEventHandler MouseUp;
        public virtual extern event _DATX45Events_PrintEndPageEventHandler PrintEndPage;
        public virtual extern event _DATX45Events_PrintStartPageEventHandler PrintStartPage;
        public virtual extern event _DATX45Events_PrintThisPageEventHandler PrintThisPage;
        public virtual extern event _DATX45Events_ATXHScrollClickEventHandler ATXHScrollClick;
        public virtual extern event _DATX45Events_TagProtectionFaultEventHandler TagProtectionFault;
        public virtual extern event _DATX45Events_ATXHtmlEndParsingEventHandler ATXHtmlEndParsing;
        public virtual extern event _DATX45Events_ATXHtmlTagEventHandler ATXHtmlTag;
        public virtual extern event _DATX45Events_ATXRtfTagEventHandler ATXRtfTag;
        public virtual extern event _DATX45Events_ATXHtmlDeleteUnknownTagEventHandler ATXHtmlDeleteUnknownTag;
        public virtual extern event _DATX45Events_HtmlTagFoundEventHandler HtmlTagFound;
    }

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXChangeEventHandler(ref int ChangedMask, ref int Param1, ref int Param2);

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXErrorEventHandler(ref short ATXErrorCode, [MarshalAs(UnmanagedType.BStr)] ref string ATXErrorMessage);

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXGetEventHandler(ref short flag, [MarshalAs(UnmanagedType.BStr)] ref string UserStr);

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXPutEventHandler(ref short flag, [MarshalAs(UnmanagedType.BStr)] ref string UserStr);

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXVScrollClickEventHandler(ref int ScrollVert);

    [ComVisible(false)]
    public delegate void _DATX45Events_ClickEventHandler();

    [ComVisible(false)]
    public delegate void _DATX45Events_DblClickEventHandler();

    [ComVisible(false)]
    public delegate void _DATX45Events_DropFileEventHandler(ref int x, ref int y, [MarshalAs(UnmanagedType.BStr)] ref string fName, ref short FIndex);

    [ComVisible(false)]
    public delegate void _DATX45Events_DropFileStartEventHandler(ref int x, ref int y, ref short FNumber);

    [ComVisible(false)]
    public delegate void _DATX45Events_ExternOleActionEventHandler(ref short OleAction, [MarshalAs(UnmanagedType.BStr)] ref string OleServer, ref int OleCtl, ref int OleNumber, ref short IntParam, ref int LongParam, [MarshalAs(UnmanagedType.BStr)] ref string StrParam);

    [ComVisible(false)]
    public delegate void _DATX45Events_KeyDownEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void _DATX45Events_KeyPressEventHandler(ref short KeyAscii);

    [ComVisible(false)]
    public delegate void _DATX45Events_KeyUpEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void _DATX45Events_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void _DATX45Events_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void _DATX45Events_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void _DATX45Events_PrintEndPageEventHandler(ref short PageNumber, ref short SkipEndPageFlag);

    [ComVisible(false)]
    public delegate void _DATX45Events_PrintStartPageEventHandler(ref short PageNumber, ref int TopIndent, ref int LeftIndent);

    [ComVisible(false)]
    public delegate void _DATX45Events_PrintThisPageEventHandler(ref short PageNumber, [MarshalAs(UnmanagedType.BStr)] ref string DialogString, ref short SkipPageFlag);

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXHScrollClickEventHandler(ref int ScrollHorz);

    [ComVisible(false)]
    public delegate void _DATX45Events_TagProtectionFaultEventHandler(short Operation, int HTag, int NTag, ref bool Allow);

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXHtmlEndParsingEventHandler();

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXHtmlTagEventHandler(ref int iPrg, ref short iChr, [MarshalAs(UnmanagedType.BStr)] ref string HtmlTag);

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXRtfTagEventHandler(ref int iPrg, ref short iChr, [MarshalAs(UnmanagedType.BStr)] ref string RtfTag);

    [ComVisible(false)]
    public delegate void _DATX45Events_ATXHtmlDeleteUnknownTagEventHandler(ref bool Allow, [MarshalAs(UnmanagedType.BStr)] string TagName, int par, short Pos);

    [ComVisible(false)]
    public delegate void _DATX45Events_HtmlTagFoundEventHandler(int iPrg, short iChr, [MarshalAs(UnmanagedType.BStr)] string HtmlTag);

    [ComEventInterface(typeof(_DATX45Events), typeof(_DATX45Events_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DATX45Events_Event
    {
        event _DATX45Events_ATXChangeEventHandler ATXChange;
        event _DATX45Events_ATXErrorEventHandler ATXError;
        event _DATX45Events_ATXGetEventHandler ATXGet;
        event _DATX45Events_ATXPutEventHandler ATXPut;
        event _DATX45Events_ATXVScrollClickEventHandler ATXVScrollClick;
        event _DATX45Events_ClickEventHandler Click;
        event _DATX45Events_DblClickEventHandler DblClick;
        event _DATX45Events_DropFileEventHandler DropFile;
        event _DATX45Events_DropFileStartEventHandler DropFileStart;
        event _DATX45Events_ExternOleActionEventHandler ExternOleAction;
        event _DATX45Events_KeyDownEventHandler KeyDown;
        event _DATX45Events_KeyPressEventHandler KeyPress;
        event _DATX45Events_KeyUpEventHandler KeyUp;
        event _DATX45Events_MouseDownEventHandler MouseDown;
        event _DATX45Events_MouseMoveEventHandler MouseMove;
        event _DATX45Events_MouseUpEventHandler MouseUp;
        event _DATX45Events_PrintEndPageEventHandler PrintEndPage;
        event _DATX45Events_PrintStartPageEventHandler PrintStartPage;
        event _DATX45Events_PrintThisPageEventHandler PrintThisPage;
        event _DATX45Events_ATXHScrollClickEventHandler ATXHScrollClick;
        event _DATX45Events_TagProtectionFaultEventHandler TagProtectionFault;
        event _DATX45Events_ATXHtmlEndParsingEventHandler ATXHtmlEndParsing;
        event _DATX45Events_ATXHtmlTagEventHandler ATXHtmlTag;
        event _DATX45Events_ATXRtfTagEventHandler ATXRtfTag;
        event _DATX45Events_ATXHtmlDeleteUnknownTagEventHandler ATXHtmlDeleteUnknownTag;
        event _DATX45Events_HtmlTagFoundEventHandler HtmlTagFound;
    }

    public sealed partial class _DATX45Events_SinkHelper
    {
        public _DATX45Events_ATXChangeEventHandler m_ATXChangeDelegate;
        public _DATX45Events_ATXErrorEventHandler m_ATXErrorDelegate;
        public _DATX45Events_ATXGetEventHandler m_ATXGetDelegate;
        public _DATX45Events_ATXPutEventHandler m_ATXPutDelegate;
        public _DATX45Events_ATXVScrollClickEventHandler m_ATXVScrollClickDelegate;
        public _DATX45Events_ClickEventHandler m_ClickDelegate;
        public _DATX45Events_DblClickEventHandler m_DblClickDelegate;
        public _DATX45Events_DropFileEventHandler m_DropFileDelegate;
        public _DATX45Events_DropFileStartEventHandler m_DropFileStartDelegate;
        public _DATX45Events_ExternOleActionEventHandler m_ExternOleActionDelegate;
        public _DATX45Events_KeyDownEventHandler m_KeyDownDelegate;
        public _DATX45Events_KeyPressEventHandler m_KeyPressDelegate;
        public _DATX45Events_KeyUpEventHandler m_KeyUpDelegate;
        public _DATX45Events_MouseDownEventHandler m_MouseDownDelegate;
        public _DATX45Events_MouseMoveEventHandler m_MouseMoveDelegate;
        public _DATX45Events_MouseUpEventHandler m_MouseUpDelegate;
        public _DATX45Events_PrintEndPageEventHandler m_PrintEndPageDelegate;
        public _DATX45Events_PrintStartPageEventHandler m_PrintStartPageDelegate;
        public _DATX45Events_PrintThisPageEventHandler m_PrintThisPageDelegate;
        public _DATX45Events_ATXHScrollClickEventHandler m_ATXHScrollClickDelegate;
        public _DATX45Events_TagProtectionFaultEventHandler m_TagProtectionFaultDelegate;
        public _DATX45Events_ATXHtmlEndParsingEventHandler m_ATXHtmlEndParsingDelegate;
        public _DATX45Events_ATXHtmlTagEventHandler m_ATXHtmlTagDelegate;
        public _DATX45Events_ATXRtfTagEventHandler m_ATXRtfTagDelegate;
        public _DATX45Events_ATXHtmlDeleteUnknownTagEventHandler m_ATXHtmlDeleteUnknownTagDelegate;
        public _DATX45Events_HtmlTagFoundEventHandler m_HtmlTagFoundDelegate;
        public int m_dwCookie;
    }

    /// <summary>
    /// The provider's connection state, and its add_/remove_ pairs as the accessors of the event
    /// interface.
    /// </summary>
    internal sealed partial class _DATX45Events_EventProvider : _DATX45Events_Event
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        event _DATX45Events_ATXChangeEventHandler _DATX45Events_Event.ATXChange { add { add_ATXChange(value); } remove { remove_ATXChange(value); } }
        event _DATX45Events_ATXErrorEventHandler _DATX45Events_Event.ATXError { add { add_ATXError(value); } remove { remove_ATXError(value); } }
        event _DATX45Events_ATXGetEventHandler _DATX45Events_Event.ATXGet { add { add_ATXGet(value); } remove { remove_ATXGet(value); } }
        event _DATX45Events_ATXPutEventHandler _DATX45Events_Event.ATXPut { add { add_ATXPut(value); } remove { remove_ATXPut(value); } }
        event _DATX45Events_ATXVScrollClickEventHandler _DATX45Events_Event.ATXVScrollClick { add { add_ATXVScrollClick(value); } remove { remove_ATXVScrollClick(value); } }
        event _DATX45Events_ClickEventHandler _DATX45Events_Event.Click { add { add_Click(value); } remove { remove_Click(value); } }
        event _DATX45Events_DblClickEventHandler _DATX45Events_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
        event _DATX45Events_DropFileEventHandler _DATX45Events_Event.DropFile { add { add_DropFile(value); } remove { remove_DropFile(value); } }
        event _DATX45Events_DropFileStartEventHandler _DATX45Events_Event.DropFileStart { add { add_DropFileStart(value); } remove { remove_DropFileStart(value); } }
        event _DATX45Events_ExternOleActionEventHandler _DATX45Events_Event.ExternOleAction { add { add_ExternOleAction(value); } remove { remove_ExternOleAction(value); } }
        event _DATX45Events_KeyDownEventHandler _DATX45Events_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
        event _DATX45Events_KeyPressEventHandler _DATX45Events_Event.KeyPress { add { add_KeyPress(value); } remove { remove_KeyPress(value); } }
        event _DATX45Events_KeyUpEventHandler _DATX45Events_Event.KeyUp { add { add_KeyUp(value); } remove { remove_KeyUp(value); } }
        event _DATX45Events_MouseDownEventHandler _DATX45Events_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event _DATX45Events_MouseMoveEventHandler _DATX45Events_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
        event _DATX45Events_MouseUpEventHandler _DATX45Events_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }
        event _DATX45Events_PrintEndPageEventHandler _DATX45Events_Event.PrintEndPage { add { add_PrintEndPage(value); } remove { remove_PrintEndPage(value); } }
        event _DATX45Events_PrintStartPageEventHandler _DATX45Events_Event.PrintStartPage { add { add_PrintStartPage(value); } remove { remove_PrintStartPage(value); } }
        event _DATX45Events_PrintThisPageEventHandler _DATX45Events_Event.PrintThisPage { add { add_PrintThisPage(value); } remove { remove_PrintThisPage(value); } }
        event _DATX45Events_ATXHScrollClickEventHandler _DATX45Events_Event.ATXHScrollClick { add { add_ATXHScrollClick(value); } remove { remove_ATXHScrollClick(value); } }
        event _DATX45Events_TagProtectionFaultEventHandler _DATX45Events_Event.TagProtectionFault { add { add_TagProtectionFault(value); } remove { remove_TagProtectionFault(value); } }
        event _DATX45Events_ATXHtmlEndParsingEventHandler _DATX45Events_Event.ATXHtmlEndParsing { add { add_ATXHtmlEndParsing(value); } remove { remove_ATXHtmlEndParsing(value); } }
        event _DATX45Events_ATXHtmlTagEventHandler _DATX45Events_Event.ATXHtmlTag { add { add_ATXHtmlTag(value); } remove { remove_ATXHtmlTag(value); } }
        event _DATX45Events_ATXRtfTagEventHandler _DATX45Events_Event.ATXRtfTag { add { add_ATXRtfTag(value); } remove { remove_ATXRtfTag(value); } }
        event _DATX45Events_ATXHtmlDeleteUnknownTagEventHandler _DATX45Events_Event.ATXHtmlDeleteUnknownTag { add { add_ATXHtmlDeleteUnknownTag(value); } remove { remove_ATXHtmlDeleteUnknownTag(value); } }
        event _DATX45Events_HtmlTagFoundEventHandler _DATX45Events_Event.HtmlTagFound { add { add_HtmlTagFound(value); } remove { remove_HtmlTagFound(value); } }
    }

    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DATX45Events_EventProvider
    {
        ~_DATX45Events_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DATX45Events_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
