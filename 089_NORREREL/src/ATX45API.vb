' Binds the program to the native text-editor library in kesitxt.ocx and the OLE helper library
' atx45ole.dll, and gathers the numeric codes those entry points take and return. Most Declares
' take the AxATX45 control by reference as their first argument, followed by values chosen from
' the constant groups here, and answer with a Short status code. Some groups are bit flags meant
' to be combined with Or. Others are plain enumerations whose values overlap between groups, so
' the parameter a value is passed to decides its meaning. A few Visual Basic wrappers at the end
' fix default arguments or reach the control's properties directly, and the structures give the
' layouts passed by reference to the cursor and object-parameter calls; Option Strict Off lets
' implicit narrowing conversions, such as Integer into Short, compile without casts.
Option Strict Off
Option Explicit On
Module ATX45API
    'HTML tag translation to ATX style 
    'These symbols identifies set of HTML tag translation procedure
    Public Const STYLE_TABLE As Short = 52
    Public Const STYLE_TD As Short = 53
    Public Const STYLE_TH As Short = 54
    Public Const STYLE_TR As Short = 55
    Public Const STYLE_CAPTION As Short = 56

    'ATX_TableBorder parameters
    Public Const SET_ATTRIBUTE As Short = (-1)
    Public Const CLEAR_ATTRIBUTE As Short = 0
    Public Const REMOVE_CAPTION As Short = 4

    'AssignHtmlStyle result
    Public Const USE_DEFAULT As Short = 0

    'Flag combination bits for AssignHtmlStyle call
    Public Const DONTUSE_BOLD As Short = &H1FS
    Public Const DONTUSE_ITALIC As Short = &H3E0S
    Public Const DONTUSE_UNDER As Short = &H7C00S
    ''' <summary>
    ''' DONTUSE_TT and every mask after it exceed the Short range of -32768 to 32767 (&amp;HF8000 is
    ''' 1015808), which is why they are declared Integer.
    ''' </summary>
    Public Const DONTUSE_TT As Integer = &HF8000
    ''' <summary>
    ''' From here each flag is a single bit, from bit 20 (&amp;H100000) up to bit 29
    ''' (&amp;H20000000). All of them sit above the four 5-bit fields, so they combine with those
    ''' fields by Or without overlap.
    ''' </summary>
    Public Const DONTUSE_FONTSIZE As Integer = &H100000
    Public Const USE_BIG_SMALL_FOR_FONTSIZE As Integer = &H200000
    Public Const DONTUSE_FONTCOLOR As Integer = &H400000
    Public Const DONTUSE_FONTFACE As Integer = &H800000
    Public Const DONTUSE_ADDRESS As Integer = &H1000000
    Public Const DONTUSE_HEADER As Integer = &H2000000
    Public Const DONTUSE_PRE As Integer = &H4000000
    Public Const DONTUSE_ULIST As Integer = &H8000000
    Public Const DONTUSE_OLIST As Integer = &H10000000
    Public Const DONTUSE_INDENT As Integer = &H20000000

    ''' <summary>
    ''' USE_ULIST_FOR_INDENT is not a bit of its own but DONTUSE_OLIST Or DONTUSE_INDENT,
    ''' &amp;H10000000 Or &amp;H20000000 = &amp;H30000000, so a test for it must find both bits set,
    ''' not just one.
    ''' </summary>
    Public Const USE_ULIST_FOR_INDENT As Integer = (DONTUSE_OLIST Or DONTUSE_INDENT)
    ''' <summary>
    ''' USE_OLIST_FOR_INDENT takes bit 30, the highest positive bit of an Integer, and shares no bit
    ''' with USE_ULIST_FOR_INDENT.
    ''' </summary>
    Public Const USE_OLIST_FOR_INDENT As Integer = &H40000000

    ''' <summary>
    ''' The two negative codes lie outside the 0-56 range of tag styles, so they can never be
    ''' mistaken for a tag style.
    ''' </summary>
    Public Const STYLE_REFRESH As Short = (-2)
    Public Const STYLE_CLEARCHARTAG As Short = (-1)
    Public Const STYLE_DEFAULT As Short = 0
    ''' <summary>
    ''' Character-level styles begin here at 1 and the codes run without gaps to 51, while
    ''' STYLE_DEFAULT (0) marks plain text.
    ''' </summary>
    Public Const STYLE_EM As Short = 1
    Public Const STYLE_STRONG As Short = 2
    Public Const STYLE_CODE As Short = 3
    Public Const STYLE_SAMP As Short = 4
    Public Const STYLE_KBD As Short = 5
    Public Const STYLE_VAR As Short = 6
    Public Const STYLE_DFN As Short = 7
    Public Const STYLE_CITE As Short = 8
    Public Const STYLE_ANCHOR As Short = 9
    Public Const STYLE_HREF As Short = 10
    Public Const STYLE_TT As Short = 11
    Public Const STYLE_BIG As Short = 12
    Public Const STYLE_SMALL As Short = 13
    Public Const STYLE_SUB As Short = 14
    Public Const STYLE_SUP As Short = 15
    Public Const STYLE_IMAGE As Short = 16
    Public Const STYLE_FONTSIZE As Short = 17
    Public Const STYLE_FONTCOLOR As Short = 18
    Public Const STYLE_FONTFACE As Short = 19
    Public Const STYLE_BOLD As Short = 20
    Public Const STYLE_ITALIC As Short = 21
    Public Const STYLE_UNDERLINE As Short = 22
    Public Const STYLE_PARAGRAPH As Short = 23
    Public Const STYLE_PRE As Short = 24
    Public Const STYLE_LISTING As Short = 25
    Public Const STYLE_XMP As Short = 26
    Public Const STYLE_PLAINTEXT As Short = 27
    ''' <summary>
    ''' The six header levels are consecutive, so level n maps to STYLE_HEADER1 + n - 1; for example
    ''' a third-level header is 28 + 3 - 1 = 30, which is STYLE_HEADER3.
    ''' </summary>
    Public Const STYLE_HEADER1 As Short = 28
    Public Const STYLE_HEADER2 As Short = 29
    Public Const STYLE_HEADER3 As Short = 30
    Public Const STYLE_HEADER4 As Short = 31
    Public Const STYLE_HEADER5 As Short = 32
    Public Const STYLE_HEADER6 As Short = 33
    Public Const STYLE_ADDRESS As Short = 34
    Public Const STYLE_DL As Short = 35
    Public Const STYLE_ITEM As Short = 36
    Public Const STYLE_HR As Short = 37
    Public Const STYLE_BR As Short = 38
    Public Const STYLE_CENTER As Short = 39
    Public Const STYLE_DIV As Short = 40
    Public Const STYLE_FORM As Short = 41
    Public Const STYLE_INPUT As Short = 42
    Public Const STYLE_SELECT As Short = 43
    Public Const STYLE_TEXTAREA As Short = 44
    Public Const STYLE_BLOCKQUOTE As Short = 45
    Public Const STYLE_OLIST As Short = 46
    Public Const STYLE_ULIST As Short = 47
    Public Const STYLE_MENU As Short = 48
    Public Const STYLE_DIR As Short = 49
    Public Const STYLE_DTERM As Short = 50
    Public Const STYLE_DDEF As Short = 51

    'HTML_FORM_BIT flag adds to AnchorParam so form anchors returned by 
    'AssignHtmlStyle can be differentiated
    Public Const HTML_FORM_BIT As Integer = &H2000000
    'Symbols identifies special font name and properties to be used for parsing
    'Hypertext Markup Language (HTML) extracted from document and for further
    'processing of the parsed data
    'font properties don't care
    Public Const HTML_PROP_DONTCARE As Short = (-30000)
    'font name don't care
    Public Const HTML_FONT_DONTCARE As String = "HTML_FNT_DONTCARE"


    'Parse state definition to determine the section of extracted text
    Public Const STATE_TEXT As Short = 0
    Public Const STATE_TAG As Short = 1
    Public Const STATE_ENTITY As Short = 2
    Public Const STATE_COMMENT As Short = 4
    Public Const STATE_TITLE As Short = 5
    Public Const STATE_END As Short = 6

    'Anchors for hypertext
    Public Const HTML_ANCHOR_MIN As Short = 1
    ''' <summary>
    ''' HTML_ANCHOR_MAX and the larger bounds exceed the Short range, so they are Integer;
    ''' HTML_REF_GLOBAL_MAX still fits, since an Integer tops out at 2147483647.
    ''' </summary>
    Public Const HTML_ANCHOR_MAX As Integer = 999999
    Public Const HTML_REF_LOCAL_BASE As Integer = 1000000
    ''' <summary>
    ''' Local references start one above their base, while for global references the base and the
    ''' minimum are the same value.
    ''' </summary>
    Public Const HTML_REF_LOCAL_MIN As Integer = 1000001
    Public Const HTML_REF_LOCAL_MAX As Integer = 1999999
    Public Const HTML_REF_GLOBAL_BASE As Integer = 2000000
    Public Const HTML_REF_GLOBAL_MIN As Integer = 2000000
    Public Const HTML_REF_GLOBAL_MAX As Integer = 1000000000

    'parse errors
    Public Const ERR_NOERRORS As Short = 1
    Public Const ERR_ALLOC As Short = (-1)
    Public Const ERR_NOINPUT As Short = (-2)
    Public Const ERR_FILEOPEN As Short = (-3)
    Public Const ERR_INVALIDSTYLE As Short = (-4)

    'PrevNextHtmlTag symbolic definitions:
    Public Const HTML_CURSOR_SET As Short = 0
    Public Const HTML_CURSOR_RIGHT As Short = 1
    Public Const HTML_CURSOR_LEFT As Short = 2
    Public Const HTML_FORMAT_NONE As Short = 0
    Public Const HTML_FORMAT_CR As Short = 1
    Public Const HTML_FORMAT_BODY As Short = 2
    Public Const HTML_FORMAT_HEAD As Short = 4
    Public Const HTML_FORMAT_HTML As Short = 8
    Public Const HTML_FORMAT_NOBLOCKTAG As Short = 16

    'MarkHtmlTag flags:
    Public Const HTML_MARK_INSERT As Short = 0
    Public Const HTML_MARK_OVERWRITE As Short = 1024
    Public Const HTML_MARK_ENCOMPASS As Short = 512
    Public Const HTML_MARK_CLEAR As Short = (-1)

    'Symbolic definitions for ATX_TableBorder and ATX_RowBorder procedures:
    Public Const ATX_TABLEBORDER_NONE As Short = 0
    Public Const ATX_TABLEBORDER_TABLE As Short = 1
    Public Const ATX_TABLEBORDER_CELL As Short = 2

    'ATX_PRINT error definitions:
    Public Const ATX_PRINT_OK As Short = 0
    Public Const ATX_PRINT_ERR_NODEFPRINTER As Short = 101
    Public Const ATX_PRINT_ERR_NOSUPPORTPRINTER As Short = 102
    Public Const ATX_PRINT_ERR_INVALIDARGS As Short = 103
    Public Const ATX_PRINT_ERR_NOROOM As Short = 104
    Public Const ATX_PRINT_ERR_PRINTERROR As Short = 105
    Public Const ATX_PRINT_ERR_NOPRINTSTART As Short = 106
    Public Const ATX_PRINT_ERR_INVALIDSCALE As Short = 107
    Public Const ATX_PRINT_ERR_INVALPARAGRAPHRANGE As Short = 108
    Public Const ATX_PRINT_ERR_REGIONTOOSMALL As Short = 109
    Public Const ATX_PRINT_ERR_CANCEL As Short = 110
    Public Const ATX_PRINT_ERR_FATAL As Short = 113
    ''' <summary>
    ''' ATX_PRINT_BACKPICTURE (1) and ATX_PRINTOLD_NODIALOG (2) are distinct bits, so both can be
    ''' carried in one Short flags value by Or.
    ''' </summary>
    Public Const ATX_PRINT_BACKPICTURE As Short = 1
    Public Const ATX_PRINTOLD_NODIALOG As Short = 2

    'Extended object parameters
    Public Const ATXOBJ_PARAMTYPE_STRING As Short = 1
    Public Const ATXOBJ_PARAMTYPE_LONG As Short = 2
    Public Const ATXOBJ_PARAMTYPE_DOUBLE As Short = 3
    Public Const ATXOBJ_PARAMTYPE_BOOL As Short = 4
    Public Const ATXOBJ_PARAMTYPE_ENUM As Short = 5
    Public Const ATXOBJ_PARAMTYPE_COLOR As Short = 6
    Public Const ATXOBJ_PARAMTYPE_DISK As Short = 7
    Public Const ATXOBJ_PARAMTYPE_DIRECTORY As Short = 8
    Public Const ATXOBJ_PARAMTYPE_FILE As Short = 9
    Public Const ATXOBJ_PARAMTYPE_FIELD As Short = 10
    Public Const ATXOBJ_PARAMTYPE_FONT As Short = 11
    Public Const ATXOBJ_PARAMTYPE_LIST As Short = 12
    Public Const ATXOBJ_PARAMTYPE_PICTURE As Short = 13

    ''' <summary>
    ''' Receives the description of one extended-object parameter. ATX_GETOBJ_PARAMTYPE fills it by
    ''' reference, and COPY_ATX_PARAMTYPE also takes it by reference. The field named type is an
    ''' Integer, wide enough for any of the Short ATXOBJ_PARAMTYPE_ codes above.
    ''' </summary>
    Structure ATXOBJ_PARAMTYPE
        Dim type As Integer
        Dim ndx As Integer
        Dim param_option As String
    End Structure

    'ChangeType(=argumment for ATX_UserChange call)identifiers
    Public Const ATXTAG_CHANGED As Short = 1
    Public Const ATXMOUSE_CHANGED As Short = 2
    Public Const ATXFONT_CHANGED As Short = 3
    Public Const ATXCOLOR_CHANGED As Short = 4
    Public Const ATXCURSORLOCATION_CHANGED As Short = 5
    Public Const ATXSELECTION_CHANGED As Short = 6
    Public Const ATXLOCATIONX_CHANGED As Short = 7
    Public Const ATXLOCATIONY_CHANGED As Short = 8
    Public Const ATXSELPARAGS_CHANGED As Short = 9
    Public Const ATXPARALIGNMENT_CHANGED As Short = 10
    Public Const ATXMARGINX_CHANGED As Short = 11
    Public Const ATXSCROLLH_CHANGED As Short = 12
    Public Const ATXSCROLLV_CHANGED As Short = 13
    Public Const ATXPAGE_CHANGED As Short = 14
    Public Const ATXPAGELINE_CHANGED As Short = 15
    Public Const ATXLINE_CHANGED As Short = 16
    Public Const ATXFORMATED_CHANGED As Short = 17
    Public Const ATXCHANGED_CHANGED As Short = 18
    Public Const ATXDROP_CHANGED As Short = 19
    Public Const ATXDRAGDELETE_CHANGED As Short = 20
    Public Const ATXCHANGED_USER As Integer = &H80000000

    'Masks for ChangeType identifiers
    Public Const ATXTAG_CHANGED_MASK As Integer = &H1
    Public Const ATXMOUSE_CHANGED_MASK As Integer = &H2
    Public Const ATXFONT_CHANGED_MASK As Integer = &H4
    Public Const ATXCOLOR_CHANGED_MASK As Integer = &H8
    Public Const ATXCURSORLOCATION_CHANGED_MASK As Integer = &H10
    Public Const ATXSELECTION_CHANGED_MASK As Integer = &H20
    Public Const ATXLOCATIONX_CHANGED_MASK As Integer = &H40
    Public Const ATXLOCATIONY_CHANGED_MASK As Integer = &H80
    Public Const ATXSELPARAGS_CHANGED_MASK As Integer = &H100
    Public Const ATXPARALIGNMENT_CHANGED_MASK As Integer = &H200
    Public Const ATXMARGINX_CHANGED_MASK As Integer = &H400
    Public Const ATXSCROLLH_CHANGED_MASK As Integer = &H800
    Public Const ATXSCROLLV_CHANGED_MASK As Integer = &H1000
    Public Const ATXPAGE_CHANGED_MASK As Integer = &H2000
    Public Const ATXPAGELINE_CHANGED_MASK As Integer = &H4000
    Public Const ATXLINE_CHANGED_MASK As Integer = &H8000
    Public Const ATXFORMATED_CHANGED_MASK As Integer = &H10000
    Public Const ATXCHANGED_CHANGED_MASK As Integer = &H20000
    ''' <summary>
    ''' The user mask equals ATXCHANGED_USER itself, the sign bit, so And-ing a value with it gives
    ''' -2147483648 when the bit is set; test the result for being nonzero, not for being positive.
    ''' </summary>
    Public Const ATXCHANGED_USER_MASK As Integer = &H80000000

    'Shift for masks
    Public Const ATXLEFTSHIFT As Short = 3

    'Undo procedure reset (or step) flag
    Public Const ATX_UNDO_RESET As Short = 0
    Public Const ATX_UNDO_STEP As Short = 1

    '* Header code
    Public Const ATX_HEADER_SIMPLE As Short = 0
    Public Const ATX_HEADER_LEFT As Short = 1
    Public Const ATX_HEADER_RIGHT As Short = 2
    Public Const ATX_HEADER_FIRST As Short = 3

    '* Footer code
    Public Const ATX_FOOTER_SIMPLE As Short = 0
    Public Const ATX_FOOTER_LEFT As Short = 1
    Public Const ATX_FOOTER_RIGHT As Short = 2
    Public Const ATX_FOOTER_FIRST As Short = 3 '  RevNo=2 20/03/97

    'NewHtag - maximum ATX HTag value for new HTag (for added or changed paragraphs) 
    Public Const ATX_MAXNEWHTAG As Integer = 64000

    Public Const ATX_MAXMOUSEHPOINTER As Short = 14 '14 pattern of pointers

    ''' <summary>
    ''' The undefined tag is declared Double, but its value is exactly the smallest Integer,
    ''' -2147483648, so an Integer tag field such as AtxPosInfo.htag can hold it without loss.
    ''' </summary>
    Public Const ATX_TAG_UNDEFINED As Double = -2147483648.0 ' tag = undefined

    'verb value
    Public Const ATX_VERB_UNDEFINED As Short = (-32000)

    ' Maximum number of paragraphs in the kernel.
    Public Const ATX_MAXPARAG As Integer = 1000000 '1000 000

    ' Maximum number of characters in the paragraph.
    Public Const ATX_MAXCHARS As Short = 30000 '30 000

    ' Minimum text exchange area width 
    Public Const ATX_MINTEXTWIDTH As Short = 40 '40 pixel

    ' Maximum Text Width 
    Public Const ATX_MAXTEXTWIDTH As Short = 32000 ' 32000 pixel

    ' Maximum Text Height 
    Public Const ATX_MAXTEXTHEIGTH As Integer = 2000000000 '2000000000 pixel

    ' Minimum tab set interval in logical units - 64 twips = 4 pixel
    Public Const ATX_MINTABSET As Short = 16 ' 16 18/07/96

    ' Maximum tab set interval in logical units - 10000 twips = 1360 pixel
    Public Const ATX_MAXTABSET As Short = 10000 ' 10000 24/10/96

    ' Maximum fontsize in logical units - 32000 twips = 2222 pixel
    Public Const ATX_MAXFONTSIZE As Short = 32000 ' 32000 2/08/97

    ' Maximum spacing in logical units - 32000 twips = 2222 pixel
    Public Const ATX_MAXSPACING As Short = 32000 ' 32000 2/08/97

    ' Error codes:
    Public Const ATX_NOMEM As Short = 15001
    Public Const ATX_NOGDIMEM As Short = 15002
    Public Const ATX_BADGDIHANDLE As Short = 15003
    Public Const ATX_TOOMANY_PARS As Short = 15101
    Public Const ATX_TOOMANY_CHARS As Short = 15102
    Public Const ATX_TOOMANY_LINES As Short = 15103
    Public Const ATX_TOOMANY_WORDS As Short = 15104
    Public Const ATX_TOOMANY_FONTS As Short = 15105

    ' Undefined property values:
    Public Const ATX_UNDEFINED As Short = (-4096)
    Public Const ATX_DOTNETCLR_UNDEFINED As Integer = &HFFF000
    Public Const ATX_PAR_UNDEFINED As Short = (-32000)
    Public Const ATX_DEFAULT As Short = 0

    'Change status 
    Public Const ATX_PROTECT_NONE As Short = 0 '// 15/04/97
    Public Const ATX_PROTECT_CHANGES As Short = (-1)
    Public Const ATX_PROTECT_KEYBOARD As Short = 1
    Public Const ATX_PROTECT_SCREEN As Short = 2

    ' Basic font families:
    Public Const ATX_DONTCARE As Short = 0
    Public Const ATX_ROMAN As Short = 1
    Public Const ATX_SWISS As Short = 2
    Public Const ATX_MODERN As Short = 3
    Public Const ATX_SCRIPT As Short = 4
    Public Const ATX_DECORATIVE As Short = 5

    ' Available charsets 
    Public Const ATX_ANSI_CHARSET As Short = 0
    Public Const ATX_DEFAULT_CHARSET As Short = 1
    Public Const ATX_SYMBOL_CHARSET As Short = 2
    Public Const ATX_SHIFTJIS_CHARSET As Short = 128
    Public Const ATX_HANGEUL_CHARSET As Short = 129
    Public Const ATX_CHINESEBIG5_CHARSET As Short = 136
    Public Const ATX_OEM_CHARSET As Short = 255

    ' Alignments:
    Public Const ATX_LEFT As Short = 0
    Public Const ATX_RIGHT As Short = 1
    Public Const ATX_CENTERED As Short = 2
    Public Const ATX_JUSTIFIED As Short = 3

    ' Predefined colors:
    Public Const ATX_Black As Short = 0
    Public Const ATX_Blue As Short = 1
    Public Const ATX_Green As Short = 2
    Public Const ATX_Cyan As Short = 3
    Public Const ATX_Red As Short = 4
    Public Const ATX_Magenta As Short = 5
    Public Const ATX_Yellow As Short = 6
    Public Const ATX_White As Short = 7
    Public Const ATX_Gray As Short = 8
    Public Const ATX_LT_Blue As Short = 9
    Public Const ATX_LT_Green As Short = 10
    Public Const ATX_LT_Cyan As Short = 11
    Public Const ATX_LT_Red As Short = 12
    Public Const ATX_LT_Magenta As Short = 13
    Public Const ATX_LT_Yellow As Short = 14
    Public Const ATX_LT_White As Short = 15
    Public Const ATX_Color_Undefined As Short = 16

    ' Border:
    Public Const ATX_NONE As Short = 0
    Public Const ATX_SOLID As Short = 1
    Public Const ATX_DASH As Short = 2
    Public Const ATX_DOT As Short = 3
    Public Const ATX_DASHDOT As Short = 4
    Public Const ATX_DASHDOTDOT As Short = 5
    Public Const ATX_DOUBLE As Short = 1
    Public Const ATX_SINGLE As Short = 0

    Public Const ATX_Transparent As Short = 0
    Public Const ATX_Opaque As Short = 1

    'Formats recognized by ATX_INSERTFILE
    Public Const ATX_FORMAT_TEXT As Short = 0
    Public Const ATX_FORMAT_S As Short = 1
    Public Const ATX_FORMAT_F As Short = 2
    Public Const ATX_FORMAT_RTF As Short = 3
    Public Const ATX_FORMAT_FLX As Short = 4
    Public Const ATX_FORMAT_USER As Short = 4
    Public Const ATX_FORMAT_HTML As Short = 5
    Public Const ATX_FORMAT_DOC As Short = 100 '(for Microsoft (tm) Word doc Format (no supported now) 

    '20/12/96
    Public Const ATX_IO_COMPLETED As Short = 0
    Public Const ATX_IO_FAST As Short = 1
    Public Const ATX_IO_STANDARD As Short = 2
    Public Const ATX_IO_LOWLEVEL As Short = 3


    '17/06/97 begin
    'RTF control masks
    Public Const ATX_FNTTBL_MASK As Short = &H1S
    Public Const ATX_CLRTBL_MASK As Short = &H2S
    Public Const ATX_PRGSET_MASK As Short = &H4S
    Public Const ATX_OLEOBJ_MASK As Short = &H8S
    Public Const ATX_RTFSTD_MASK As Short = &H10S
    Public Const ATX_HDRFTR_MASK As Short = &H20S
    Public Const ATX_NOCR_MASK As Short = &H40S
    Public Const DALNELIO_ATX_FORCE_MASK As Short = &H80S
    Public Const ATXS_MASK As Short = &H4S
    Public Const ATXF_MASK As Boolean = True

    ' Full RTF codes mask
    Public Const FULLRTF_MASK As Short = (ATX_FNTTBL_MASK Or _
        ATX_CLRTBL_MASK Or ATX_PRGSET_MASK Or _
        ATX_OLEOBJ_MASK Or ATX_RTFSTD_MASK Or ATX_HDRFTR_MASK)

    '17/06/97 end
    ' Undefined property values: - tab stop undefined
    Public Const ATX_TAB_UNDEFINED As Short = (-32000)

    ' Tab types in pixels : 
    Public Const ATX_TAB_MIN_PIX As Short = 16 ' 16 pixels

    ''' <summary>
    ''' ATX_TAB_CENTERED and ATX_TAB_CENTRED are two spellings for the same value, 1.
    ''' </summary>
    Public Const ATX_TAB_LEFT As Short = 0 ' usual tab
    Public Const ATX_TAB_CENTERED As Short = 1 '//usual tab
    Public Const ATX_TAB_CENTRED As Short = 1 '//usual tab
    Public Const ATX_TAB_RIGHT As Short = 2 ' usual tab

    ' Border sides: (may be combined with OR) - 2/08/97
    Public Const ATX_BORDER_NONE As Short = 0
    Public Const ATX_BORDER_LEFT As Short = 1
    Public Const ATX_BORDER_RIGHT As Short = 2
    Public Const ATX_BORDER_TOP As Short = 4
    Public Const ATX_BORDER_BOTTOM As Short = 8
    Public Const ATX_BORDER_BOX As Short = &HFS

    ' Border shapes and shadow - 2/08/97
    Public Const ATX_BORDER_LINE_STANDARD As Short = 0
    Public Const ATX_BORDER_LINE_THICK As Short = 1
    Public Const ATX_BORDER_LINE_DOUBLE As Short = 2
    Public Const ATX_BORDER_NOTSHADOWED As Short = 0
    Public Const ATX_BORDER_SHADOWED As Short = 1

    '12 Dec 1997 clip code begin
    Public Const ATX_CUT As Short = 1
    Public Const ATX_COPY As Short = 2
    Public Const ATX_PASTE As Short = 3

    ' FRAME
    Public Const ATX_FRAME_CENTER As Short = &H0S
    Public Const ATX_FRAME_RIGHT As Short = &H1S
    Public Const ATX_FRAME_LEFT As Short = &H2S

    ''' <summary>
    ''' These Declares carry no Ansi, Unicode or Auto modifier, so Visual Basic marshals their
    ''' String arguments as ANSI. Here iPar and iChr are both ByRef, so the library can write a new
    ''' position back into the caller's variables; iPar is Integer to reach ATX_MAXPARAG and iChr is
    ''' Short, enough for ATX_MAXCHARS.
    ''' </summary>
    Public Declare Function FindNextOleObject Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByRef iPar As Integer, ByRef iChr As Short) As Short

    Public Declare Function GetHtmlStyle Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef styleName As String) As Short

    ''' <summary>
    ''' The style code goes in by value, and the opening and closing texts come back through the two
    ''' ByRef strings.
    ''' </summary>
    Public Declare Function GetHtmlStyleName Lib "kesitxt.ocx" (ByVal style As Short, ByRef styleBeg As String, ByRef styleEnd As String) As Short

    Public Declare Function MoveCursor Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal where As Short) As Short

    Public Declare Function GetOutHtml Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef outStr As String, ByVal flag As Short) As Short

    ''' <summary>
    ''' The Short flag carries the HTML_MARK_ values, and 512 and 1024 fit within its range.
    ''' </summary>
    Public Declare Function MarkHtmlTag Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal style As Short, ByVal flag As Short) As Short

    Public Declare Function HtmlStyleExist Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal style As Short) As Short

    ''' <summary>
    ''' Both list and nest are ByRef outputs that the library can fill.
    ''' </summary>
    Public Declare Function GetHtmlListInfo Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef list As Short, ByRef nest As Short) As Short

    ''' <summary>
    ''' First is ByRef, so the library can change it between calls; the picture name comes back in
    ''' PicName.
    ''' </summary>
    Public Declare Function GetNextHtmlPicture Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef PicName As String, ByRef First As Short) As Short

    ''' <summary>
    ''' The tag text is passed by value, and the attribute name and value come back through the two
    ''' ByRef strings.
    ''' </summary>
    Public Declare Function ParseHtmlTag Lib "kesitxt.ocx" (ByVal tag As String, ByRef AttrName As String, ByRef AttrValue As String, ByVal n As Short) As Short

    ''' <summary>
    ''' SetBodyAttribute and GetBodyAttribute take the same arguments in the same order, by value
    ''' for writing and by reference for reading, with colors as 32-bit Integers.
    ''' </summary>
    Public Declare Function SetBodyAttribute Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal bgImage As String, ByVal bgColor As Integer, ByVal text As Integer, ByVal link As Integer, ByVal alink As Integer, ByVal vlink As Integer) As Short
    Public Declare Function GetBodyAttribute Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef bgImage As String, ByRef bgColor As Integer, ByRef text As Integer, ByRef link As Integer, ByRef alink As Integer, ByRef vlink As Integer) As Short

    Public Declare Function GetBodyTag Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef BODY As String) As Short

    Public Declare Function GetAnchorByHTag Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal htag As Integer, ByRef anchor As String) As Short

    ''' <summary>
    ''' The title pair follows the same pattern: ByRef to read, ByVal to write.
    ''' </summary>
    Public Declare Function GetHtmlTitle Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef title As String) As Short
    Public Declare Function SetHtmlTitle Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal title As String) As Short

    Public Declare Function AssignHtmlStyle Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal style As Short, ByVal flag As Short) As Short

    Public Declare Function InsertHtmlTag Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal htmlTag As String) As Short

    Public Declare Function SetHtmlLeftIndent Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByVal indent As Short, ByVal isShift As Short) As Short

    ''' <summary>
    ''' GetHtmlHead returns one entry, selected by tagNum, through headTag, while SetHtmlHead takes
    ''' a single string by value.
    ''' </summary>
    Public Declare Function GetHtmlHead Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef headTag As String, ByVal tagNum As Short) As Short
    Public Declare Function SetHtmlHead Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal headStr As String) As Short

    Public Declare Function SetHtmlFileName Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal fname As String) As Short

    Public Declare Function GetDefaultProgram Lib "kesitxt.ocx" (ByRef fname As String, ByRef progName As String) As Short

    ''' <summary>
    ''' The fixed-width and variable-width font setters share one signature; family and charset are
    ''' Short, the same type as the ATX_ font family and charset codes above.
    ''' </summary>
    Public Declare Function SetFixWidthFont Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal fontName As String, ByVal family As Short, ByVal charset As Short, ByVal size As Short) As Short
    Public Declare Function SetVarWidthFont Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal fontName As String, ByVal family As Short, ByVal charset As Short, ByVal size As Short) As Short

    ''' <summary>
    ''' The two font-size calls run in opposite directions: one takes a size and returns an index,
    ''' the other takes an index and returns a size, both for a given fontType.
    ''' </summary>
    Public Declare Function GetHtmlFontSizeIndex Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByVal size As Short, ByVal fontType As Short) As Short
    Public Declare Function GetHtmlFontSize Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByVal sizeIndex As Short, ByVal fontType As Short) As Short

    ''' <summary>
    ''' GetHtmlFile takes a file name and GetHtmlStr a string of HTML, both by value.
    ''' </summary>
    Public Declare Function GetHtmlFile Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal file_name As String) As Short
    Public Declare Function GetHtmlStr Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal html_str As String) As Short
    Public Declare Function HtmlGetChar Lib "kesitxt.ocx" () As Short
    Public Declare Function HtmlParse Lib "kesitxt.ocx" (ByRef text As String) As Short
    ''' <summary>
    ''' SetStylePar and GetStylePar list the same paragraph values in the same order, by value to
    ''' set and by reference to read.
    ''' </summary>
    Public Declare Function SetStylePar Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal style As Short, ByVal fi As Short, ByVal li As Short, ByVal ri As Short, ByVal sb As Short, ByVal sa As Short, ByVal sl As Short, ByVal border As Short, ByVal align As Short) As Short
    ''' <summary>
    ''' SetStyleFnt takes the color as a 32-bit Integer, while GetStyleFnt returns a Short through a
    ''' parameter named COLOR_INDEX, so a value read back is not in the form that was set;
    ''' GET_FontColor takes such a Short index and returns an Integer.
    ''' </summary>
    Public Declare Function SetStyleFnt Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal style As Short, ByVal font_name As String, ByVal font_family As Short, ByVal font_charset As Short, ByVal Color As Integer, ByVal size As Short, ByVal wid As Short, ByVal Bold As Short, ByVal Italic As Short, ByVal underlined As Short, ByVal strike As Short, ByVal shadow As Short, ByVal SubSup As Short) As Short
    Public Declare Function GetStylePar Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal style As Short, ByRef fi As Short, ByRef li As Short, ByRef ri As Short, ByRef sb As Short, ByRef sa As Short, ByRef sl As Short, ByRef border As Short, ByRef align As Short) As Short
    Public Declare Function GetStyleFnt Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal style As Short, ByRef font_name As String, ByRef font_family As Short, ByRef font_charset As Short, ByRef COLOR_INDEX As Short, ByRef size As Short, ByRef wid As Short, ByRef Bold As Short, ByRef Italic As Short, ByRef underlined As Short, ByRef strike As Short, ByRef shadow As Short, ByRef SubSup As Short) As Short

    Public Declare Function Rtf2Html Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal flag As Integer) As Short
    ''' <summary>
    ''' MakeRtf2HtmlFlag takes four styles whose names follow, in order, the four 5-bit DONTUSE_
    ''' fields (bold, italic, underline, TT), and it returns an Integer, the type Rtf2Html expects
    ''' for its flag.
    ''' </summary>
    Public Declare Function MakeRtf2HtmlFlag Lib "kesitxt.ocx" (ByVal StyleForBold As Short, ByVal StyleForItalic As Short, ByVal StyleForUnder As Short, ByVal StyleForTT As Short) As Integer

    ''' <summary>
    ''' Anchor parameters are written with a name, a value and a cmd code, and read back one at a
    ''' time by paramNum through ByRef name and value strings.
    ''' </summary>
    Public Declare Function SetAnchorParam Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByVal AttrName As String, ByVal AttrValue As String, ByVal cmd As Short) As Short
    Public Declare Function GetAnchorParam Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByRef AttrName As String, ByRef AttrValue As String, ByVal paramNum As Short) As Short

    ''' <summary>
    ''' The table parameter calls follow the same pattern, with a Short style that fits the
    ''' STYLE_TABLE to STYLE_CAPTION codes.
    ''' </summary>
    Public Declare Function SetHtmlTableParam Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByVal style As Short, ByVal AttrName As String, ByVal AttrValue As String, ByVal cmd As Short) As Short
    Public Declare Function GetHtmlTableParam Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByVal style As Short, ByRef AttrName As String, ByRef AttrValue As String, ByVal paramNum As Short) As Short

    Public Declare Function InsertHtmlTableCell Lib "kesitxt.ocx" (ByRef ATX As AxATX45Lib.AxATX45, ByVal nCol As Short, ByVal row As Short, ByVal col As Short, ByVal lastRow As Short) As Short

    Public Declare Function ATX_TABLESTATUS Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal newstatus As Short) As Short

    ''' <summary>
    ''' All three table position outputs are ByRef Shorts, so the table row and column numbers
    ''' reported stay within the Short range.
    ''' </summary>
    Public Declare Function ATX_TABLEPARAGRAPHS Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef TableRow As Short, ByRef TableCol As Short, ByRef TableCellRow As Short) As Short

    Public Declare Function ATX_INSERTTABLE Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal Rows As Short, ByVal Columns As Short) As Short

    Public Declare Function ATX_CONVERTTOTABLE Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45) As Short

    Public Declare Function ATX_TABLEBORDER Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal border As Short) As Short

    Public Declare Function ATX_DELETETABLEROW Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45) As Short

    Public Declare Function ATX_DELETETABLECELL Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45) As Short

    Public Declare Function ATX_DELETETABLECOL Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal RowsToDelete As Short) As Short

    Public Declare Function ATX_TABLEROWS Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45) As Short

    Public Declare Function ATX_MERGETABLECELL Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal RowsToMerge As Short) As Short

    Public Declare Function ATX_SPLITTABLECELL Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal n As Short) As Short

    Public Declare Function ATX_INSERTTABLEROW Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45) As Short

    ''' <summary>
    ''' BoundNom and NumRows are Short, while Delta is an Integer and so can carry a negative
    ''' change.
    ''' </summary>
    Public Declare Function ATX_CHANGETABLEBOUND Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal BoundNom As Short, ByVal NumRows As Short, ByVal Delta As Integer) As Short

    ''' <summary>
    ''' The selected cells' bounds come back as column numbers in Shorts and positions in Integers.
    ''' </summary>
    Public Declare Function ATX_GETSELCELLSBOUNDS Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef Col1Nom As Short, ByRef Col2Nom As Short, ByRef LBoundPoz As Integer, ByRef RBoundPoz As Integer) As Short
    Public Declare Function ATX_GETCURCELLINFO Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef rnom As Short, ByRef cnom As Short, ByRef pnum As Integer, ByRef cleft As Integer, ByRef cwidth As Integer) As Short

    ''' <summary>
    ''' The row and table info calls share the cell info pattern: a Short number and count, then
    ''' Integer left and width, all written through ByRef.
    ''' </summary>
    Public Declare Function ATX_GETCURROWINFO Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef rnom As Short, ByRef cnum As Short, ByRef rleft As Integer, ByRef rwidth As Integer) As Short
    Public Declare Function ATX_GETCURTABLEINFO Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef tnom As Short, ByRef rnum As Short, ByRef tleft As Integer, ByRef twidth As Integer) As Short

    'WARNING: Touch cursor functions change the state of selected paragraphs!!! 
    Public Declare Function ATX_SETCURTABLE Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal tnom As Short, ByVal endFlag As Short, ByVal selectFlag As Short) As Short

    Public Declare Function ATX_SETCURTABLEROW Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal rnom As Short, ByVal endFlag As Short, ByVal selectFlag As Short) As Short

    Public Declare Function ATX_SETCURTABLEROWCELL Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal cnom As Short, ByVal endFlag As Short, ByVal selectFlag As Short) As Short

    ''' <summary>
    ''' ATX_SETCURROWH and ATX_GETCURROWH exchange the row height as an Integer, set by value for
    ''' NumRows rows and read into RH by reference.
    ''' </summary>
    Public Declare Function ATX_SETCURROWH Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal NumRows As Short, ByVal RH As Integer) As Short
    Public Declare Function ATX_GETCURROWH Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByRef RH As Integer) As Short

    'Obtain line text at a given point '2/08/97
    Public Declare Function ATX_GetCurrentLineText Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45) As String

    'Forces hidden text display
    Public Declare Function ATX_GetHiddenText Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45) As String

    'Enable drag and drop
    Public Declare Function ENABLEDRAGDROP Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal dragflag As Short) As Short

    ''' <summary>
    ''' Takes a paragraph number and a character index within it and returns one Integer; the
    ''' paragraph is Integer and the index Short, matching ATX_MAXPARAG and ATX_MAXCHARS.
    ''' </summary>
    Public Declare Function ParCharToOffset Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal lparag As Integer, ByVal ichar As Short) As Integer

    'Color control functions '4/01/01
    Public Declare Function ATX_COLOR_CONTROL Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal flag As Short) As Short
    Public Declare Function ATX_GETLoadedRTFFT Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45) As String

    Public Declare Function ATX_SETFontAdjustMethod Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal am As Short) As Short

    ''' <summary>
    ''' SET_FontColor and GET_FontColor take the same Short index, one storing and one returning an
    ''' Integer color.
    ''' </summary>
    Public Declare Sub SET_FontColor Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal ColorIndex As Short, ByVal Color As Integer)
    Public Declare Function GET_FontColor Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal ColorIndex As Short) As Integer

    Public Declare Function ATX_SETWRITEPROTECT Lib "kesitxt.ocx" (ByRef hctl As AxATX45Lib.AxATX45, ByVal wp As Short) As Short

    'OLE server and file association functions
    Public Declare Function IS_FILELOADABLE Lib "atx45ole.dll" (ByVal FileName As String) As Short
    Public Declare Function GET_EXTASS Lib "atx45ole.dll" (ByVal Extension As String) As String
    Public Declare Function GET_ASSEXTENSIONS Lib "atx45ole.dll" (ByVal nom As Short, ByRef Extensions As String) As String
    Public Declare Function GET_KEYFIRSTLEVELVALUE Lib "atx45ole.dll" (ByVal regKey As String) As String
    Public Declare Function GET_LASTFIRSTLEVELVALUE Lib "atx45ole.dll" () As String
    Public Declare Function IS_OLESERVER Lib "atx45ole.dll" (ByVal ServName As String, ByRef servFile As String) As Short
    Public Declare Function GET_OLESERVERNAME Lib "atx45ole.dll" (ByVal ServNom As Short, ByRef ServName As String) As String
    Public Declare Function GET_REGISTRYRECORD Lib "atx45ole.dll" (ByVal RegRecNom As Integer, ByRef RegRecValue As String) As String
    Public Declare Sub SET_OBJECTHOSTNAME Lib "atx45ole.dll" (ByVal NewName As String)

    ''' <summary>
    ''' ATX_USERCHANGE takes two Integer parameters, wide enough for ATXCHANGED_USER and the change
    ''' masks.
    ''' </summary>
    Public Declare Sub ATX_USERCHANGE Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal Param1 As Integer, ByVal Param2 As Integer)
    Public Declare Function ATX_ATXOLELOADED Lib "kesitxt.ocx" () As Short
    Public Declare Function GET_FONTSIZE Lib "kesitxt.ocx" (ByVal fontNom As Short, ByVal fntname As String) As Short
    Public Declare Function GET_FONTNAME Lib "kesitxt.ocx" (ByVal fontNom As Short) As String
    Public Declare Sub ATX_TOUPPER Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45)
    Public Declare Sub ATX_TOLOWER Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45)

    'Printing functions
    Public Declare Function ATX_GETPAGE_EXTPARAM Lib "kesitxt.ocx" (ByVal hdc As Integer, ByRef pagew As Integer, ByRef pageh As Integer, ByRef printw As Integer, ByRef printh As Integer, ByRef offx As Integer, ByRef offy As Integer) As Short
    ''' <summary>
    ''' ATX_PRINT_START is reached through ATX_PRINT_START1 below with fixed output numbers.
    ''' ATX_PRINT_FINISH takes no arguments, so any print run it closes is state held inside the
    ''' library.
    ''' </summary>
    Public Declare Function ATX_PRINT_START Lib "kesitxt.ocx" (ByVal FormWnd As Integer, ByVal hdc As Integer, ByVal log_n As Short, ByVal rel_n As Short) As Short
    Public Declare Sub ATX_PRINT_FINISH Lib "kesitxt.ocx" ()
    Public Declare Sub ATX_PRINT_TITLE Lib "kesitxt.ocx" (ByVal TitleString As String)
    ''' <summary>
    ''' StartTop is ByRef in ATX_PRINT and ATX_PRINT_REGION, so the library can update the caller's
    ''' variable; paragraph ranges are Integer here, while PRINT_ATEXT takes them as Short.
    ''' </summary>
    Public Declare Function ATX_PRINT Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByRef StartTop As Integer, ByVal Top_Indent As Integer, ByVal TextOnPageY As Integer, ByVal LeftIndent As Integer, ByVal DocWidth As Integer, ByVal ParFrom As Integer, ByVal ParTo As Integer, ByVal Flags As Short) As Short
    Public Declare Function ATX_PRINT_REGION Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByRef StartTop As Integer, ByVal TextOnPageY As Integer, ByVal LeftIndent As Integer, ByVal DocWidth As Integer, ByVal ParFrom As Integer, ByVal ParTo As Integer, ByVal Flags As Short) As Short
    ''' <summary>
    ''' PRINT_ATEXTPAGES selects pages with a string rather than a paragraph range.
    ''' </summary>
    Public Declare Function PRINT_ATEXTPAGES Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal ptop As Integer, ByVal pbottom As Integer, ByVal pleft As Integer, ByVal pwidth As Integer, ByVal pages As String, ByVal Flags As Short) As Short
    Public Declare Function PRINT_ATEXT Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal ptop As Integer, ByVal pbottom As Integer, ByVal pleft As Integer, ByVal pwidth As Integer, ByVal start_par As Short, ByVal end_par As Short, ByVal Flags As Short) As Short

    'Extended object functions
    Public Declare Function ATX_REGNEWEXTERN Lib "kesitxt.ocx" (ByVal noMsg As Short, ByVal lpstrModule As String) As Short
    Public Declare Function ATX_GETEXTOBJPTR Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45) As Integer
    Public Declare Function ATX_GETOBJ_NAMES Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal strModule As String, ByRef names As String) As Short
    Public Declare Function ATX_GETOBJ_PARAMTYPE Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal strModule As String, ByVal parName As String, ByRef paramtype As ATXOBJ_PARAMTYPE) As Short
    Public Declare Sub COPY_ATX_PARAMTYPE Lib "kesitxt.ocx" (ByRef aopt As ATXOBJ_PARAMTYPE, ByVal l As Integer)

    'Cursor save and restore
    Public Declare Function ATX_SAVECURSOR Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByRef SaveBuf As SaveCursorBuf) As Short
    Public Declare Function ATX_RESTORECURSOR Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByRef SaveBuf As SaveCursorBuf) As Short

    'RTF string exchange
    Public Declare Function ATX_GETRTFLSTR Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal PropFlag As Short, ByVal RtfFlag As Short, ByRef hls As Integer) As Short
    Public Declare Function ATX_SETRTFLSTR Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal PropFlag As Short, ByVal RtfFlag As Short, ByVal hls As Integer) As Short
    Public Declare Function ATX_GETOLERTFLSTR Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByRef OleServer As String, ByRef hls As Integer) As Short

    'Tag search
    Public Declare Function FIND_HTAG Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal htag As Integer, ByVal skipcount As Integer) As Integer
    Public Declare Function FIND_NTAG Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal ntag As Integer, ByVal skipcount As Integer) As Integer
    Public Declare Function FIND_PTAG Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal ptag As Integer, ByVal skipcount As Integer) As Integer

    Public Declare Function GET_OLESERV Lib "kesitxt.ocx" (ByVal ne As Short) As String

    'Cursor and coordinate conversion
    Public Declare Function ATX_CURTOXY Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal p As Integer, ByVal c As Short, ByRef x1 As Integer, ByRef y1 As Integer) As Short
    Public Declare Function ATX_XYTOCUR Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal X As Integer, ByVal Y As Integer, ByRef p As Integer, ByRef c As Short) As Short

    'Font table
    Public Declare Function FontTablePut Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal num As Short, ByVal fam As Short, ByVal charset As Short, ByVal fntname As String, ByVal h As Short, ByVal FntWidth As Short, ByVal Bold As Short, ByVal Italic As Short, ByVal Underline As Short, ByVal StrikeOut As Short, ByVal shadow As Short, ByVal SubSup As Short) As Short
    Public Declare Function FontTableGet Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal num As Short, ByRef fam As Short, ByRef charset As Short, ByRef fntname As String, ByRef h As Short, ByRef FntWidth As Short, ByRef Bold As Short, ByRef Italic As Short, ByRef Underline As Short, ByRef StrikeOut As Short, ByRef shadow As Short, ByRef SubSup As Short) As Short

    'Shadow, color, underline and border coding
    Public Declare Function MAKE_SHADOW Lib "kesitxt.ocx" (ByVal delt1 As Short, ByVal delt2 As Short, ByVal color1 As Short, ByVal color2 As Short) As Short
    Public Declare Sub GET_SHADOW Lib "kesitxt.ocx" (ByVal shadow As Short, ByRef delt1 As Short, ByRef delt2 As Short, ByRef color1 As Short, ByRef color2 As Short)
    Public Declare Function COLOR_INDEX Lib "kesitxt.ocx" (ByVal rgb_color As Integer) As Short
    Public Declare Function MAKE_UNDERLINE Lib "kesitxt.ocx" (ByVal shape As Short, ByVal dblflag As Short, ByVal ncolor As Short) As Short
    Public Declare Sub GET_UNDERLINE Lib "kesitxt.ocx" (ByVal underval As Short, ByRef shape As Short, ByRef dblflag As Short, ByRef ncolor As Short)
    ''' <summary>
    ''' The side, shape and shadow arguments line up by name with the ATX_BORDER_ side bits, line
    ''' shapes and shadow flags above.
    ''' </summary>
    Public Declare Function MAKE_BORDER Lib "kesitxt.ocx" (ByVal side As Short, ByVal shape As Short, ByVal shadow As Short) As Integer
    Public Declare Sub GET_BORDER Lib "kesitxt.ocx" (ByVal border As Integer, ByRef side As Short, ByRef shape As Short, ByRef shadow As Short)

    'Paragraph and line geometry
    Public Declare Sub GET_PARDET Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal paragraph As Integer, ByRef top As Integer, ByRef height As Integer, ByRef FirstLineIndent As Integer, ByRef LineSpace As Integer, ByRef SpaceAfter As Integer, ByRef SpaceBefore As Integer)
    Public Declare Sub GET_LINETOPHEIGHT Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal paragraph As Integer, ByVal linenum As Integer, ByRef top As Integer, ByRef height As Integer)

    'Text search
    Public Declare Function find_phrase Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal What As String, ByVal Direction As Integer, ByVal CaseSensitive As Integer) As Integer
    Public Declare Function find_phraseEX Lib "kesitxt.ocx" (ByRef Alltext As AxATX45Lib.AxATX45, ByVal What As String, ByVal Direction As Integer, ByVal CaseSensitive As Integer, ByVal SearchFontName As String, ByVal SearchFontHt As Integer, ByVal SearchFontWd As Integer, ByVal SearchFontBl As Integer, ByVal SearchFontIt As Integer, ByVal SearchFontUl As Integer, ByVal SearchFontSt As Integer, ByVal SearchFontSh As Integer, ByVal SearchFontSu As Integer, ByVal SearchFontCol As Integer, ByVal SearchFontHi As Integer, ByVal SearchFontTag As Integer, ByRef FoundPos As Integer, ByRef FoundLen As Integer) As Integer

    ''' <summary>
    ''' The Visual Basic name set_font is bound to the export SET_FONT through Alias; every
    ''' argument, the font name included, is ByRef.
    ''' </summary>
    Public Declare Sub set_font Lib "kesitxt.ocx" Alias "SET_FONT" (ByRef Alltext As AxATX45Lib.AxATX45, ByRef fontName As String, ByRef FontSharSet As Short, ByRef FontFamily As Short)

    ''' <summary>
    ''' Starts printing with ATX_IO_FAST as the logical output number and 1 as the relative output
    ''' number, so callers supply only the window and device context handles.
    ''' </summary>
    Public Function ATX_PRINT_START1(ByVal i_hWnd As Integer, ByVal i_hDC As Integer) As Short
        'for files or users (not MDI children)
        Dim logical_output_n As Short
        Dim relative_output_n As Short

        logical_output_n = ATX_IO_FAST
        relative_output_n = 1
        ' The status from ATX_PRINT_START is returned unchanged.
        ATX_PRINT_START1 = ATX_PRINT_START(i_hWnd, i_hDC, logical_output_n, relative_output_n)
    End Function

    'Functions for processing extended object parameters
    'as simple set of strings.
    Function atx_getobj_param(ByRef hctl As AxATX45Lib.AxATX45, ByRef modName As String, ByRef parName As String, ByRef parval As String) As Short

        ' The control's parameter key is the module name and parameter name joined by a colon, so
        ' module Mod and parameter Size give Mod:Size. The key is written before ExtObjValue is
        ' read; in the other order the read would happen before this key is in place.
        hctl.ExtObjParam = modName + ":" + parName
        parval = hctl.ExtObjValue
        ' The function returns 0 on every path, so the result carries no status; the value itself
        ' arrives only through parval.
        atx_getobj_param = 0

    End Function

    ''' <summary>
    ''' Writes one extended-object parameter using the same colon-joined key as atx_getobj_param,
    ''' assigning ExtObjParam before ExtObjValue so the value goes in after the key is in place.
    ''' </summary>
    Function atx_setobj_param(ByRef hctl As AxATX45Lib.AxATX45, ByRef modName As String, ByRef parName As String, ByRef parval As String) As Short

        hctl.ExtObjParam = modName + ":" + parName
        hctl.ExtObjValue = parval
        ' Like the getter, this returns 0 whatever the control does with the value.
        atx_setobj_param = 0

    End Function

    'Global information about a position in the paragraphs kernel
    Public Structure AtxPosInfo
        ''' <summary>
        ''' Par and Chr are Integer, which covers paragraph numbers up to ATX_MAXPARAG.
        ''' </summary>
        Dim Par As Integer ' Global paragraph number.
        Dim Chr As Integer ' Global char number.

        ''' <summary>
        ''' Color and BackColor hold full Integers rather than the 0-15 color indexes declared
        ''' above.
        ''' </summary>
        Dim FontIndex As Integer
        Dim Color As Integer ' integer value ( rgb )

        Dim BackColor As Integer ' integer value ( rgb )
        ''' <summary>
        ''' The three tag fields hold the same Integer tag kinds that FIND_HTAG, FIND_NTAG and
        ''' FIND_PTAG search for.
        ''' </summary>
        Dim htag As Integer
        Dim ntag As Integer
        Dim ptag As Integer

        Dim Page As Integer ' 1 - based
        Dim PageLine As Integer ' 1 - based
        Dim Line As Integer ' 1 - based
        Dim CharCod As Integer
        Dim CharInLine As Integer ' 1 - based
        Dim Reserve1 As Integer
        Dim Reserve2 As Integer
        Dim Reserve3 As Integer
        Dim Reserve4 As Integer
        Dim Reserve5 As Integer
        Dim Reserve6 As Integer
        Dim Reserve7 As Integer

    End Structure 'AtxPosInfo

    ''' <summary>
    ''' Here iPrg and iChr are both Integer, even though FindNextOleObject passes a character index
    ''' as a Short.
    ''' </summary>
    Public Structure AtxTextCursor
        Dim iPrg As Integer
        Dim iChr As Integer
        Dim wordptr As Integer
    End Structure

    ''' <summary>
    ''' Holds four AtxTextCursor values, BlkBegin, BlkEnd, BlkFix and BlkCursor, kept together so
    ''' ATX_SAVECURSOR and ATX_RESTORECURSOR can exchange them by reference as one buffer.
    ''' </summary>
    Public Structure SaveCursorBuf
        Dim BlkBegin As AtxTextCursor
        Dim BlkEnd As AtxTextCursor
        Dim BlkFix As AtxTextCursor
        Dim BlkCursor As AtxTextCursor
    End Structure
End Module
