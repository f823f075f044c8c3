' Converts a NIMAS package into one or more TELSAVIA files through a Windows form. The OK handler
' checks the inputs and has RTFPageSplitter cut the book's XML into numbered RTF page files. It
' then writes the whole range to one file, or walks level1 chapter bounds and writes one file per
' chapter, and deletes the RTF pages at the end. For each page, WriteTELSAVIAFile loads the RTF
' into atxBox, tags the anchor characters with NTags that index arrStrMarks, trims the page to its
' range, then finds the tags again to fix each mark's position before saving the RTF. The fields
' lngStartID, lngNextID, intLoadedPage and arrStrMarks carry state between these calls, so the
' per-page steps must run in the order WriteTELSAVIAFile uses.
Imports FILESYSTEMLib
Imports RTFPAGESPLITTERLib
Imports System.Xml
Imports System.IO

''' <summary>
''' Main form. It splits the NIMAS book into RTF pages, then rebuilds them page by page in a TELSAVIA
''' file. Headings, links, images and chosen note tags become marks anchored to tagged characters.
''' </summary>
Friend Class frmNORREREL
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Path of the book's XML document. Only NIMASPackageIsValid sets it, and only when the package
	''' names exactly one spine document; cmdOK_Click refuses to run while it is empty.
	''' </summary>
	Private strXMLFileName As String
	
	''' <summary>
	''' The output file being written. CreateTELSAVIAFile opens it, and WriteTELSAVIAFile closes and
	''' releases it after the last page of each output file.
	''' </summary>
	Private objFile As KESIFILE

	''' <summary>
	''' One-based list of RTF page file paths from PaginateHTMLFile. The pageNumber values in
	''' IDPositions, LinkSources and LinkTargets index into it, and every file in it is deleted
	''' after conversion.
	''' </summary>
	Private objRTFNames As STRINGCOLLECTION
	
	'For skipping previously-done chapters and blank pages at the start of the next chapter:
	Private lngStartID As Integer 'index into RTFPageSplitter.IDPositions
	''' <summary>
	''' AddBMtoATX sets this to the first IDPositions entry past the page it scanned.
	''' WriteTELSAVIAFile then copies it into lngStartID, so the next page's scans skip entries
	''' already handled.
	''' </summary>
	Private lngNextID As Integer 'index into rtfpagesplitter.IDPositions
	''' <summary>
	''' A value of -1 forces the next LoadPageIntoAtx to reload from disk. That reload is needed
	''' once a page in atxBox has been tagged and trimmed.
	''' </summary>
	Private intLoadedPage As Short 'for cutting down on reload requests into ATX in LoadPageIntoATX
	Private intLoadedPage2 As Short 'for cutting down on reload requests into ATX in LoadPageIntoATX2
	
	Private boolGeneralHelpDone As Boolean 'Set to true after general help shows (so it doesn't repeat twice)
	
	Private arrStrMarks() As String
	''' <summary>
	''' These counters give each bookmark and each note a distinct HTag within one output file, and
	''' both restart at 0 in WriteTELSAVIAFile. Bookmarks count down from -1 in ConvertBM2K3, and
	''' notes count up from 1 in AddNote.
	''' </summary>
	Private intLastK3BM As Short
	Private intLastK3Note As Short
	''' <summary>
	''' These flags are combined with the counters above to build HTag values, so bookmark tags and
	''' note tags fall in separate ranges.
	''' </summary>
	Private Const gBookmarkHypertextFlag As Integer = &H40000000
	Private Const gFootNoteHypertextFlag As Integer = &H20000000
    ''' <summary>
    ''' NTags at or below this value are never read, reused or cleared here. Entry n of arrStrMarks
    ''' uses NTag n + 100.
    ''' </summary>
    Private Const MIN_NTAG As Short = 100 ' first ntag to use
	
	''' <summary>
	''' Every input change puts the button caption back from "D&amp;one" to "&amp;OK", so the next
	''' click converts again instead of closing the form. The other change handlers below do the
	''' same.
	''' </summary>
	Private Sub chkCaptions_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCaptions.CheckStateChanged
		cmdOK.Text = "&OK"
	End Sub
	
	Private Sub chkDescriptions_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDescriptions.CheckStateChanged
		cmdOK.Text = "&OK"
	End Sub
	
	Private Sub chkSeparate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSeparate.CheckStateChanged
		cmdOK.Text = "&OK"
	End Sub
	
	Private Sub chkSideBars_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSideBars.CheckStateChanged
		cmdOK.Text = "&OK"
	End Sub
	
	Private Sub chkImages_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkImages.CheckStateChanged
		cmdOK.Text = "&OK"
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdFrontBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFrontBrowse.Click
		
		cmnDlgOpen.Filter = "TELSAVIA Files (*.telsavia)|*.telsavia"
		cmnDlgOpen.FilterIndex = 1
		cmnDlgOpen.CheckFileExists = True
		cmnDlgOpen.CheckPathExists = True
		cmnDlgOpen.FileName = txtFrontMatter.Text
		' Any error while the dialog shows jumps to errhand and is ignored, leaving the box as it
		' was.
		On Error GoTo errhand
		If cmnDlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
			txtFrontMatter.Text = cmnDlgOpen.FileName
			cmdOK.Text = "&OK"
		End If
		On Error GoTo 0
        Exit Sub
errhand: 
        On Error GoTo 0
    
End Sub
	
	Private Sub cmdInBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInBrowse.Click
        
		 cmnDlgOpen.Filter = "NIMAS Files (*.opf)|*.opf"
		 cmnDlgOpen.FilterIndex = 1
		 cmnDlgOpen.CheckFileExists = True
		 cmnDlgOpen.CheckPathExists = True
		' Only a path already in the box gives the dialog a starting folder; the file name is
		' copied either way.
		If txtIncoming.Text.Length Then
			cmnDlgOpen.InitialDirectory = Path.GetDirectoryName(txtIncoming.Text)
			cmnDlgOpen.FileName = txtIncoming.Text
		End If
		cmnDlgOpen.FileName = txtIncoming.Text
		
		'NOTE: You can set cmnDlgOpen.FileName to set the default filename before
		'     showing

		
		On Error GoTo errhand
		If cmnDlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
			txtIncoming.Text = cmnDlgOpen.FileName
			'Verify that it's a NIMAS file?
			If NIMASPackageIsValid = False Then
				MsgBox("The specified document does not appear to conform to the NIMAS format.")
			Else
				cmdOK.Text = "&OK"
			End If
			
		End If
		On Error GoTo 0
		Exit Sub
errhand: 
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim strOutFileName As String
		Dim i, idxEndChapter As Short
		Dim idxStartChapter As Short
		Dim posStartChapter, posEndChapter As Integer
		Dim strChapterName As String
		Dim strRTFFileName As String
		
		strChapterName = ""
		' After a finished conversion the same button closes the form. Any input change resets it
		' to "&OK".
		If cmdOK.Text = "D&one" Then
			Me.Close()
			Exit Sub
		End If
		
		' A path typed into the box counts only after the box is left, because txtIncoming_Leave
		' runs the validation that fills strXMLFileName.
		If Len(strXMLFileName) = 0 Then
			MsgBox("You must first specify the NIMAS file you wish to convert.")
			txtIncoming.Focus()
			Exit Sub
		End If
		
		If Len(txtOutgoing.Text) = 0 Then
			MsgBox("You must specify the name of the file or files that you are creating.")
			txtOutgoing.Focus()
			Exit Sub
		End If
		
		If Len(txtFrontMatter.Text) Then
			If Not FileExists(txtFrontMatter.Text) Then
				MsgBox("The specified Front Matter file could not be found.")
				txtFrontMatter.Focus()
				Exit Sub
			End If
		End If
		
		' overWriteOK shows its own message, so a refusal just returns here.
		If overWriteOK = False Then
			Exit Sub
		End If
		
        Me.Cursor = Cursors.AppStarting
		PostStatus("Loading the NIMAS file - please wait - (this can take quite a while).")
		' This flag is set before PaginateHTMLFile. All later steps read
		' RTFPageSplitter.IDPositions, LinkSources and LinkTargets, and they rely on the page
		' numbers and positions those lists hold.
		RTFPageSplitter.MaintainNIMASData = True
		objRTFNames = RTFPageSplitter.PaginateHTMLFile(strXMLFileName, True, False, True)
		
		If objRTFNames.Count = 0 Then
			MsgBox("Sorry, we were unable to parse " & strXMLFileName & ".")
            Me.Cursor = Cursors.Default
			Exit Sub
		End If
		
		'Make sure ATX isn't still holding a file open on this file:
		objFile = Nothing
		' Each run starts at the first IDPositions entry with no page cached in atxBox.
		' GetNextChapterBounds and the Add* scans all begin at lngStartID.
		lngStartID = 1
		intLoadedPage = -1
		
		If chkSeparate.CheckState = CheckState.Checked Then
			'Loop through the chapters
			i = 1
            idxEndChapter = 0
			' Example: level1 tags at page 1 offset 0, page 5 offset 120 and page 9 offset 30 give
			' three files. Pass 1 covers 1:0 to 5:120, pass 2 covers 5:120 to 9:30, and pass 3
			' starts at 9:30 and finds no later level1, so its end becomes the book's end and the
			' loop exits.
			Do 
				' idxEndChapter holds the chapter's end page, and each chapter starts where the previous one
				' ended. With no level1 at all, the first pass writes the whole book to one file.
				GetNextChapterBounds(idxStartChapter, idxEndChapter, posStartChapter, posEndChapter, strChapterName)
				' A start of -1 means no level1 remains. On the first pass the whole book becomes
				' one numbered file; on later passes every chapter has been written.
				If idxStartChapter = -1 Then
					If i = 1 Then
						idxStartChapter = 1
						posStartChapter = 0
						idxEndChapter = objRTFNames.Count
						posEndChapter = -1
					Else
						Exit Do
					End If
				End If
				' The last chapter runs from its level1 to the end of the last page, where -1
				' means no trimming.
				If idxEndChapter = -1 Then
					idxEndChapter = objRTFNames.Count
					posEndChapter = -1
				End If
				
				
				strOutFileName = GetNextOutFileName(i, strChapterName)
				CreateTELSAVIAFile(strOutFileName)
				
				WriteTELSAVIAFile(idxStartChapter, posStartChapter, idxEndChapter, posEndChapter)
				' The loop stops once a chapter reaches the last page with no end offset.
				' Otherwise the next chapter starts exactly where this one ended.
				If idxEndChapter = objRTFNames.Count And posEndChapter = -1 Then Exit Do
				i = i + 1
				idxStartChapter = idxEndChapter
				posStartChapter = posEndChapter
			Loop 
			PostStatus("All Chapters have written.")
		Else
			' Without chapter mode, NormalizeOutputFile adds no placeholder, so its pattern is the
			' final file name. Every page is written whole, from offset 0 of page 1 to the end of
			' the last page.
			CreateTELSAVIAFile((NormalizeOutputFile))
			WriteTELSAVIAFile(1, 0, objRTFNames.Count, - 1)
		End If
		
		' Both modes end here, so the temporary RTF pages are removed in either case.
		For i = 1 To objRTFNames.Count
			strRTFFileName = objRTFNames.Item(i)
			SafeKill(strRTFFileName)
		Next 
		
		SaveSettings()
		cmdOK.Text = "D&one"
		Me.Cursor = Cursors.Default
	End Sub
	
	Private Sub cmdOutBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOutBrowse.Click
		Dim strPath, strBase, strOrigFileBase As String
		
		strPath = ""
		strBase = ""
		strOrigFileBase = ""
		
		cmnDlgSave.Filter = "TELSAVIA Files (*.telsavia)|*.telsavia"
		cmnDlgSave.FilterIndex = 1
		cmnDlgSave.DefaultExt = "telsavia"
		cmnDlgSave.CheckPathExists = True
		
		'NOTE: You can set cmnDlgOpen.FileName to set the default filename before
		'     showing
		If txtOutgoing.Text.Length Then
			strBase = Path.GetDirectoryName(txtOutgoing.Text)
			cmnDlgSave.InitialDirectory = strBase
            If txtIncoming.Text.Length Then
                cmnDlgSave.FileName = Path.Combine(strBase, Path.GetFileNameWithoutExtension(txtIncoming.Text)) & ".telsavia"
            End If
		Else
			'Make default name for new file based on the other two:
            If txtIncoming.Text.Length Then
                cmnDlgSave.InitialDirectory = Path.GetDirectoryName(txtIncoming.Text)
                strOrigFileBase = txtIncoming.Text
                ' The first out-parameter of SplitName receives the path without its extension, as
                ' NormalizeOutputFile also relies on.
                SplitName(strOrigFileBase, strPath, strBase)
                cmnDlgSave.FileName = strPath & ".telsavia"
            End If
		End If
		
		On Error GoTo errhand
		If cmnDlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
			txtOutgoing.Text = cmnDlgSave.FileName
			cmdOK.Text = "&OK"
		End If
		On Error GoTo 0
        Exit Sub
errhand: 
        On Error GoTo 0
	End Sub
	
	Private Sub frmNORRERELT_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' KeyData carries the modifier keys at &H10000 and above, so any of Shift, Ctrl or Alt
		' makes this value nonzero.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim KeyCode As Short = eventArgs.KeyCode
		If KeyCode = Keys.F1 Then 'F1
			' And binds tighter than Or here. General help shows on the first plain F1 and on any
			' modified F1 after that. A plain F1 later, or a modified F1 before general help has
			' shown, gives the focused control's page.
			If Shift = 0 And Not boolGeneralHelpDone Or Shift <> 0 And boolGeneralHelpDone Then
				'Show general help:
				HandleHelp("General")
				boolGeneralHelpDone = True
			Else
				'Find control with current focus and get its help page:
				If Me.ActiveControl Is txtIncoming Then
					HandleHelp("TxtIncoming")
				ElseIf Me.ActiveControl Is cmdInBrowse Then 
					HandleHelp("CmdInBrowse")
				ElseIf Me.ActiveControl Is txtOutgoing Then 
					HandleHelp("TxtOutgoing")
				ElseIf Me.ActiveControl Is cmdOutBrowse Then 
					HandleHelp("CmdOutBrowse")
				ElseIf Me.ActiveControl Is txtFrontMatter Then 
					HandleHelp("TxtFrontMatter")
				ElseIf Me.ActiveControl Is cmdFrontBrowse Then 
					HandleHelp("CmdFrontBrowse")
				ElseIf Me.ActiveControl Is chkSeparate Then 
					HandleHelp("ChkSeparate")
				ElseIf Me.ActiveControl Is chkCaptions Then 
					HandleHelp("ChkCaptions")
				ElseIf Me.ActiveControl Is chkDescriptions Then 
					HandleHelp("ChkDescriptions")
				ElseIf Me.ActiveControl Is chkSideBars Then 
					HandleHelp("ChkSideBars")
                ElseIf Me.ActiveControl Is chkImages Then
                    HandleHelp("ChkImages")
				ElseIf Me.ActiveControl Is optK1 Or Me.ActiveControl Is OptK3 Then 
					HandleHelp("OptProduct")
				ElseIf Me.ActiveControl Is cmdOK Then 
					HandleHelp("CmdOK")
				ElseIf Me.ActiveControl Is cmdCancel Then 
					HandleHelp("CmdCancel")
				ElseIf Me.ActiveControl Is txtStatus Then 
					HandleHelp("TxtStatus")
				End If
			End If
			' The flag is set on both paths, so control help also counts as the first help shown.
			boolGeneralHelpDone = True
		End If
	End Sub
	
	Private Sub frmNORRERELT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		strXMLFileName = ""
		LoadSettings()
		PostStatus("If you need assistance, press F1.")
        ' The first command-line argument only fills the box. Nothing is validated until the box
        ' is left or the OK button is used.
        If My.Application.CommandLineArgs.Count > 0 Then
            txtIncoming.Text = My.Application.CommandLineArgs(0)
        End If
	End Sub
	
	Private Sub txtFrontMatter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrontMatter.TextChanged
		cmdOK.Text = "&OK"
	End Sub
	
	Private Sub txtIncoming_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIncoming.TextChanged
		cmdOK.Text = "&OK"
	End Sub
	
	Private Sub txtIncoming_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIncoming.Leave
		' An empty box is left silently. A valid package sets strXMLFileName as a side effect of
		' the check.
		If Len(txtIncoming.Text) = 0 Then Exit Sub
		If Not FileExists(txtIncoming.Text) Then
			MsgBox("The specified NIMAS document could not be found.")
		Else
			If NIMASPackageIsValid = False Then
				MsgBox("The specified document does not appear to conform to the NIMAS format.")
			Else
				'Don't do anything till they push the OK button.
			End If
		End If
	End Sub
	
	''' <summary>
	''' Reads the OPF named in txtIncoming and pairs each spine itemref with the manifest item of
	''' the same id. It collects that item's href, resolved against the OPF's folder. The package is
	''' valid only when exactly one document is found, which becomes strXMLFileName. Any exception,
	''' such as an unreadable file or a package with no spine, ends the scan, and the result then
	''' rests on what was collected before it.
	''' </summary>
	Private Function NIMASPackageIsValid() As Boolean
		Dim NIMASXMLFiles() As String
		'View NIMAS OMP
		Dim itemRefIDRef As String
		Try
			Dim objStreamReader As New StreamReader(txtIncoming.Text)
			Dim objXmlTR As New System.Xml.XmlTextReader(objStreamReader)
			' With no resolver, external DTDs or entities named by the package are not fetched
			' while it loads.
			objXmlTR.XmlResolver = Nothing
			Dim objXmlDoc As New System.Xml.XmlDocument
			objXmlDoc.Load(objXmlTR)
			
			Dim objPackage As System.Xml.XmlNode = objXmlDoc.DocumentElement
			Dim objSpine As System.Xml.XmlNode = Nothing
			Dim objManifest As System.Xml.XmlNode = Nothing
			
			For Each objChildren As System.Xml.XmlNode In objPackage
				If objChildren.Name = "manifest" Then
					objManifest = objChildren
				ElseIf objChildren.Name = "spine" Then 
					objSpine = objChildren
				End If
			Next 
			
			For Each objItem As System.Xml.XmlNode In objSpine
				If objItem.Name = "itemref" Then
					Dim attrIDRef As System.Xml.XmlAttribute = objItem.Attributes("idref")
					If Not attrIDRef Is Nothing Then
						itemRefIDRef = attrIDRef.Value
						' For each spine idref, the manifest is searched from the top and only the
						' first matching item with an href is taken.
						For Each objManifItems As System.Xml.XmlNode In objManifest
							If objManifItems.Name = "item" Then
								Dim attrIDRef2 As System.Xml.XmlAttribute = objManifItems.Attributes("id")
								If Not attrIDRef2 Is Nothing Then
									If attrIDRef2.Value = itemRefIDRef Then
										attrIDRef2 = objManifItems.Attributes("href")
										If Not attrIDRef2 Is Nothing Then
											If NIMASXMLFiles Is Nothing Then
												ReDim NIMASXMLFiles(0)
											Else
												ReDim Preserve NIMASXMLFiles(UBound(NIMASXMLFiles) + 1)
											End If
											Dim fileX As String = attrIDRef2.Value
											If Not IO.Path.IsPathRooted(fileX) Then fileX = IO.Path.Combine(Path.GetDirectoryName(txtIncoming.Text), fileX)
											NIMASXMLFiles(UBound(NIMASXMLFiles)) = fileX
											'I assume that we should just dig up the first HREF item:
											Exit For
										End If
									End If
								End If
							End If
						Next 
					End If
				End If
			Next 
		Catch ex As System.Exception
			'Whatever.
		End Try
		'Return value:
		If Not NIMASXMLFiles Is Nothing Then
			' A UBound of 0 means exactly one document was collected.
			If UBound(NIMASXMLFiles) = 0 Then
				strXMLFileName = NIMASXMLFiles(0)
				NIMASPackageIsValid = True
			Else
				'Multiple XML files is not currently implemented
				NIMASPackageIsValid = False
			End If
		Else
			'No XML files is invalid.
			NIMASPackageIsValid = False
		End If
	End Function
	
	''' <summary>
	''' Returns False to stop the run in two cases. The first is a name with ^H or ^S placeholders
	''' while chapter mode is off. The second is existing files that match the output pattern when
	''' the user does not answer Yes.
	''' </summary>
	Private Function overWriteOK() As Boolean
		Dim strBase, strNovo As String
		Dim strPath, strChapName As String
		
		strBase = ""
		strPath = ""
		strNovo = ""
		strChapName = ""
		
		overWriteOK = True
		
		strNovo = NormalizeOutputFile
		' Each placeholder becomes a wildcard, so C:\out\book-^S.telsavia is checked as
		' C:\out\book-*.telsavia and matches every earlier chapter file. A name with no
		' placeholder matches only itself.
		strBase = Replace(strNovo, "^H", "*", 1, -1, CompareMethod.Text) 'wildcard chapter name
		strBase = Replace(strBase, "^S", "*", 1, -1, CompareMethod.Text) 'wildcard seq num
		If chkSeparate.CheckState <> CheckState.Checked Then
			If strBase <> strNovo Then
				'Pattern designating chapter or #seq was not checked
				MsgBox("Your TELSAVIA file name suggests that you plan to create multiple files, but you have not checked the box that would separate documents into chapters. You should remove the patterns from the TELSAVIA file name, or check the appropriate setting.")
				overWriteOK = False
				Exit Function
			End If
		End If
		
		Dim strFallIn() As String
		Dim intAnswer As Short
		
		strFallIn = System.IO.Directory.GetFiles(Path.GetDirectoryName(strBase), Path.GetFileName(strBase))
		
		If UBound(strFallIn) > -1 Then
			intAnswer = MsgBox("One or more existing TELSAVIA files may be overwritten. Do you want to proceed?", MsgBoxStyle.YesNo)
			If intAnswer <> MsgBoxResult.Yes Then overWriteOK = False
		End If
		
	End Function
	
	''' <summary>
	''' Builds the output pattern. It uses the incoming file's folder when the output has none and
	''' forces the extension to .telsavia. When splitting without a placeholder it appends "-^S", so
	''' "book" gives "book-^S.telsavia".
	''' </summary>
	Private Function NormalizeOutputFile() As String
		Dim strBase, strDirectives, strNuName, strName, strExt, strLoc As String
		
		strBase = ""
		strDirectives = ""
		strNuName = ""
		strName = ""
		strExt = ""
		strLoc = ""
		
		strBase = txtOutgoing.Text
		SplitPath(strBase, strLoc, strNuName)
		' When the output box has no folder, only the folder comes from the incoming path. The
		' name still comes from the output box.
		If Len(strLoc) = 0 Then
			strBase = txtIncoming.Text
			SplitPath(strBase, strLoc, strDirectives)
		End If
		SplitName(strNuName, strName, strExt)
		If StrComp(strExt, ".telsavia", CompareMethod.Text) <> 0 Then strExt = ".telsavia"
		If chkSeparate.CheckState = CheckState.Checked Then
			' The placeholder search ignores case, so "^s" or "^h" already present prevents the
			' "-^S" suffix.
			If InStr(1, strName, "^S", CompareMethod.Text) = 0 And InStr(1, strName, "^H", CompareMethod.Text) = 0 Then strName = strName & "-^S"
		End If
		
		NormalizeOutputFile = strLoc & strName & strExt
		
	End Function
	
	''' <summary>
	''' Finds the chapter that follows the position held in intChapterStart and lngPosStart, which
	''' hold 0 and 0 on the first call. The chapter starts at a level1 tag and ends at the next
	''' level1, or at -1 when none follows; the name comes from the first h1 after the start.
	''' intChapterStart comes back -1 when no level1 remains. lngStartID also moves forward, so
	''' later scans begin at this chapter.
	''' </summary>
	Private Sub GetNextChapterBounds(ByRef intChapterStart As Short, ByRef intChapterEnd As Short, ByRef lngPosStart As Integer, ByRef lngPosEnd As Integer, ByRef strName As String)
		'intChapterStart is the logical page containing two consecutive H1 or Level1 tags
		'lngPosStart is the character position into the page of the second one.
		
		Dim i, M As Integer
		Dim objIDPos As IDPosition
		Dim boolBeginsWithEmptyPage As Boolean
		
		intChapterEnd = -1
		strName = ""
		
		M = RTFPageSplitter.IDPositions.Count
		' This skips entries before the previous chapter's end. If every entry lies before it, i
		' ends at M + 1 and the search below runs zero times.
		For i = lngStartID To M
			objIDPos = RTFPageSplitter.IDPositions(i)
			If objIDPos.pageNumber > intChapterStart Then Exit For
			If objIDPos.pageNumber = intChapterStart Then
				If objIDPos.Position >= lngPosStart Then Exit For
			End If
		Next i
		
		' This is true only on the first call, when no chapter has been written yet.
		boolBeginsWithEmptyPage = (intChapterStart = 0 And lngPosStart = 0)
		intChapterStart = -1
		lngStartID = i
		
		For i = lngStartID To M
			objIDPos = RTFPageSplitter.IDPositions(i)
			If StrComp(objIDPos.Tag, "level1", CompareMethod.Text) = 0 Then
				If intChapterStart = -1 Then
					' On the first call, a level1 anywhere other than the very start of page 1
					' turns the text before it into its own chapter. For example, a first level1
					' at page 3 offset 40 gives a chapter from 1:0 to 3:40.
					If Not boolBeginsWithEmptyPage Or (objIDPos.pageNumber = 1 And objIDPos.Position < 2) Then
						intChapterStart = objIDPos.pageNumber
						lngPosStart = objIDPos.Position
					Else
						'Chapter starts with a pageful of stuff autogenerated by the OPF.
						intChapterStart = 1
						lngPosStart = 0
						intChapterEnd = objIDPos.pageNumber
						lngPosEnd = objIDPos.Position
						Exit For
					End If
				Else
					intChapterEnd = objIDPos.pageNumber
					lngPosEnd = objIDPos.Position
					Exit For
				End If
			ElseIf StrComp(objIDPos.Tag, "h1", CompareMethod.Text) = 0 Then 
				' Only an h1 met after the start can name the chapter, and the first one wins.
				If intChapterStart <> -1 And Len(strName) = 0 Then
					strName = GetTextFromTag(objIDPos)
				End If
			End If
		Next i
		
		' A start with only whitespace left on its page moves to the next page.
		If intChapterStart <> -1 Then SkipStartingBlankPage(intChapterStart, lngPosStart)
		
		' Only a chapter with a known end gets the word-based fallback name. A final chapter
		' without an h1 keeps an empty name, so ^H is replaced by nothing.
		If intChapterEnd <> -1 And Len(strName) = 0 Then
			'If H1 wasn't found, we make one up here:
			strName = GetPhraseFromPosition(intChapterStart, lngPosStart, False)
		End If
		
	End Sub
	
	''' <summary>
	''' Checks whether everything from nPosStart to the end of the page is whitespace. If so, the
	''' chapter start moves to offset 0 of the next page; for example, a level1 in trailing blank
	''' lines of page 7 makes the chapter start at 8:0.
	''' </summary>
	Private Sub SkipStartingBlankPage(ByRef nChapterStart As Short, ByRef nPosStart As Long)
		
		Dim s As String
		
		LoadPageIntoAtx((nChapterStart))
		
		atxBox.CtlSelect = 0
		atxBox.SelStart = nPosStart
		atxBox.SelLength = atxBox.TextLength
		s = MyTrim(atxBox.SelText)
		If s.Length = 0 Then
			nChapterStart = nChapterStart + 1
			nPosStart = 0
		End If
		
		
	End Sub
	
	''' <summary>
	''' EnclosedText is trimmed of space, tab, LF, VT and CR only. GetTextFromTag2 does the same,
	''' for the next-page heading check.
	''' </summary>
	Private Function GetTextFromTag(ByVal objIDPos As IDPosition) As String
		GetTextFromTag = MyTrim(objIDPos.EnclosedText)
	End Function
	
	Private Function GetTextFromTag2(ByVal objIDPos As IDPosition) As String
		GetTextFromTag2 = MyTrim(objIDPos.EnclosedText)
	End Function
	
	''' <summary>
	''' useAltATX reads through atxBox2. LoadPageIntoAtx clears atxBox, so reading the next page
	''' there would throw away the tags already placed on the page being built.
	''' </summary>
	Private Function GetPhraseFromPosition(ByVal intPage As Short, ByVal lngPos As Integer, ByVal useAltATX As Boolean) As String
		'Returns three or four words from an input position.
		Dim strNextChar As String
		Dim strPhrase As String
		Dim numWordsFound As Short
		Dim s As String
		Dim lenS As Integer
		Dim i As Integer
		Dim wordStarted As Boolean
		
		Dim objATXBox As AxATX45Lib.AxATX45
		If useAltATX Then
			LoadPageIntoAtx2((intPage))
			objATXBox = atxBox2
		Else
			LoadPageIntoAtx((intPage))
			objATXBox = atxBox
		End If
		
		strPhrase = ""
		
		objATXBox.CtlSelect = 0
		objATXBox.SelStart = lngPos
		objATXBox.SelLength = objATXBox.TextLength
		s = objATXBox.SelText()
		objATXBox.CtlSelect = 0
		
		lenS = Len(s)
		numWordsFound = 0
		' Each word is appended character by character and runs of whitespace collapse to one
		' space. The loop stops at the whitespace after the fifth word, so "a b c d e f" yields "a
		' b c d e"; text that ends mid-word keeps that last word.
		For i = 1 To lenS
			strNextChar = Mid(s, i, 1)
			If IsWhiteSpace(strNextChar) Then
				If wordStarted Then
					wordStarted = False
					numWordsFound = numWordsFound + 1
					If numWordsFound = 5 Then Exit For 'We only want 4 words.
					strPhrase = strPhrase & " "
				End If
			Else
				strPhrase = strPhrase & strNextChar
				wordStarted = True
			End If
		Next i
		objATXBox = Nothing
		
		GetPhraseFromPosition = MyTrim(strPhrase)
	End Function
	
	''' <summary>
	''' Saves an empty file, closes it and reopens it by name. WriteTELSAVIAFile reads TempFileName back
	''' for the status message.
	''' </summary>
	Private Sub CreateTELSAVIAFile(ByVal strFileName As String)
		
		' A new file is saved under its final name and then reopened by that name.
		' FinalReleaseComObj drops the runtime wrapper and clears objFile between the two steps.
		objFile = pageMan.CreateNewFile
		objFile.fileName = strFileName
		objFile.SaveFile()
		objFile.Close()
        FinalReleaseComObj(objFile)
		
		objFile = pageMan.OpenFile(strFileName, False, "")
		objFile.TempFileName = strFileName
		
	End Sub
	
	''' <summary>
	''' FinalReleaseComObject drops every runtime reference held through this wrapper. The ByRef
	''' argument also clears the caller's variable, so it can't be used afterward.
	''' </summary>
	Private Sub FinalReleaseComObj(ByRef comObj As Object)
		If Not comObj Is Nothing Then
			System.Runtime.InteropServices.Marshal.FinalReleaseComObject(comObj)
			comObj = Nothing
		End If
	End Sub
	
	''' <summary>
	''' ReleaseComObject drops a single reference. The caller's variable is cleared through ByRef.
	''' </summary>
	Private Sub ReleaseComObj(ByRef comObj As Object)
		If Not comObj Is Nothing Then
			System.Runtime.InteropServices.Marshal.ReleaseComObject(comObj)
			comObj = Nothing
		End If
	End Sub
	
	Private Sub LoadPageIntoAtx(ByVal intPage As Short)
		'Loads a page from objRTFNames into the ATX box.
		'NOTE: This will truncate and change the work presented in objRTFNames.
		If intLoadedPage <> intPage Then
			atxBox.ClearAll()
			atxBox.FileName = objRTFNames.Item(intPage)
			atxBox.DataType = ATX45Lib.enumDataType.eFormatRichText
            atxBox.FileLoad = 1
			intLoadedPage = intPage
		End If
		
	End Sub
	
	Private Sub LoadPageIntoAtx2(ByVal intPage As Short)
		'Loads a page from objRTFNames into the ATX box.
		'NOTE: This will truncate and change the work presented in objRTFNames.
		If intLoadedPage2 <> intPage Then
			atxBox2.ClearAll()
			atxBox2.FileName = objRTFNames.Item(intPage)
			atxBox2.DataType = ATX45Lib.enumDataType.eFormatRichText
            atxBox2.FileLoad = 1
			intLoadedPage2 = intPage
		End If
		
	End Sub
	
	''' <summary>
	''' The chapter name replaces ^H and the sequence number replaces ^S as three digits, so
	''' book-^S.telsavia with 2 gives book-002.telsavia.
	''' </summary>
	Private Function GetNextOutFileName(ByVal intSeqNum As Short, ByVal strChapterName As String) As String
		Dim strOut As String
		
		strOut = NormalizeOutputFile
		strOut = Replace(strOut, "^H", strChapterName, 1, -1, CompareMethod.Text)
		strOut = Replace(strOut, "^S", intSeqNum.ToString("000"), 1, -1, CompareMethod.Text)
		
		GetNextOutFileName = strOut
		
	End Function
	
	''' <summary>
	''' Writes RTF pages intStPage through intNdPage into objFile after any front matter. It starts
	''' at lngStPos on the first page and stops at lngNdPos on the last, where -1 means the end of
	''' the page. Each page is tagged, trimmed, corrected and saved in that order. Afterward the
	''' file is flushed, a status line reports its page count, and the file is closed and released.
	''' </summary>
	Private Sub WriteTELSAVIAFile(ByVal intStPage As Short, ByVal lngStPos As Integer, ByVal intNdPage As Short, ByVal lngNdPos As Integer)
        Dim intPageLoop As Short
        Dim posFirstChar, posFinalChar As Integer
        Dim intStartBM, intFinalBM, intStartNote, intFinalNote As Short
        Dim intStartLinkSource, intFinalLinkSource, intStartLinkDest, intFinalLinkDest, intStartILink, intFinalILink As Short
        Dim intPhysPage As Short
        Dim objPage As Object
        Dim boolFirstPage, boolLastPage, boolK3 As Boolean
        Dim strDir, strFile As String
        objPage = Nothing
        strDir = ""
        strFile = ""
        
        ' Both HTag counters restart for each file. ReDim leaves arrStrMarks with only the unused
        ' entry 0, so the first NTag of the file is 101.
        intLastK3BM = 0
		intLastK3Note = 0
		ReDim arrStrMarks(0)
		
		WriteFrontMatter()
		
		For intPageLoop = intStPage To intNdPage
			boolFirstPage = (intPageLoop = intStPage)
			If boolFirstPage Then
				posFirstChar = lngStPos
			Else
				' Pages after the first start at offset 1, which TrimPage leaves untouched.
				posFirstChar = 1
			End If
			boolLastPage = (intPageLoop = intNdPage)
			If boolLastPage Then
				posFinalChar = lngNdPos
			Else
				posFinalChar = - 1
			End If
			objPage = objFile.RootSection.pages.Add
			' The physical index is the page count after the front matter. For example, 3 front
			' pages and a chapter starting at RTF page 12 give physical 4, logical 12 and an
			' offset of 8.
			If boolFirstPage Then SetUserPage((objFile.RootSection.pages.Count), intStPage)
			LoadPageIntoAtx(intPageLoop)
			' Leftover NTags above MIN_NTAG are cleared before tagging so they can't be read as
			' entries of this file's arrStrMarks.
			ClearNTags()
			
			' All four Add* calls record marks at untrimmed offsets and place NTags on the anchor
			' characters. That is why they must run before TrimPage: the CorrectPositions calls
			' after it find the tags again and store the new offsets.
			AddBMtoATX(intPageLoop, objPage, intStartBM, intFinalBM, posFirstChar, posFinalChar)
			AddLinksToATX(intPageLoop, objPage, intStartLinkSource, intFinalLinkSource, intStartLinkDest, intFinalLinkDest, posFirstChar, posFinalChar)
			AddImagesToATX(intPageLoop, objPage, intStartILink, intFinalILink, posFirstChar, posFinalChar)
			AddNotesToATX(intPageLoop, objPage, intStartNote, intFinalNote, posFirstChar, posFinalChar)
			
			' Text outside posFirstChar..posFinalChar is deleted, shifting or removing tagged
			' characters.
			TrimPage(posFirstChar, posFinalChar)
			CorrectPositions(intStartBM, intFinalBM, "B", objFile.Marks("BookMark"))
			CorrectPositions(intStartLinkSource, intFinalLinkSource, "L", objFile.Marks("linksource"))
			CorrectPositions(intStartLinkDest, intFinalLinkDest, "D", objFile.Marks("linkdest"))
			CorrectPositions(intStartILink, intFinalILink, "I", objFile.Marks("ImageLink"))
			CorrectPositions(intStartNote, intFinalNote, "N", objFile.Marks("TextNote"))
			' The note highlights move the same way, through their HTags instead of NTags.
			CorrectHighlightPositions(objPage)
			
			' Clearing runs after every correction, so the saved RTF carries none of this file's
			' NTags.
			ClearNTags()
			
			boolK3 = OptK3.Checked
			' Bookmark conversion reads the corrected positions, so it has to come after
			' CorrectPositions.
			If boolK3 Then ConvertBM2K3(intStartBM, intFinalBM)
			
			SaveRTFData(objPage)
			' Reset because the box now holds an edited page. lngStartID moves past this page's
			' IDPositions for the next iteration.
			intLoadedPage = -1
			lngStartID = lngNextID
		Next intPageLoop
		
		ReleaseComObj(objPage)
		objFile.Flush()
		SplitPath(objFile.TempFileName, strDir, strFile)
        
		'Post status when done saving the file:
        intPhysPage = objFile.RootSection.pages.count
        If intPhysPage = 1 Then
            PostStatus(strFile & " was written. It contains 1 page.")
        Else
            PostStatus(strFile & " was written. It contains " & intPhysPage.ToString & " pages.")
        End If
        
        objFile.Close()
		
		FinalReleaseComObj(objFile)
	End Sub
	
	''' <summary>
	''' Copies every page of the front-matter file to the start of objFile: RTF text, ASCII text and
	''' both OCR streams. Each OCR stream passes through page 1 of OCRInterface, which is removed
	''' again after the copy. Any error jumps to errhand and returns, so pages copied so far remain
	''' and the rest are skipped.
	''' </summary>
	Private Sub WriteFrontMatter()
		
		Dim objFront As KESIFILE
		Dim objPageFront, objPageTELSAVIA As Object
		Dim i As Short
		
		objPageFront = Nothing
		objPageTELSAVIA = Nothing
		If Len(txtFrontMatter.Text) = 0 Then Exit Sub
		
		On Error GoTo errhand
		objFront = pageMan.OpenFile(txtFrontMatter.Text, False, "")
		
		Dim strRTF, strText As String
		Dim ocrI1 As Object
		
		For i = 1 To objFront.RootSection.pages.Count
			objPageFront = objFront.RootSection.pages(i)
			objPageTELSAVIA = objFile.RootSection.pages.Add
			
			'Copy RTF text:
			If objPageFront.ContainsRTFText Then
				strRTF = objPageFront.CopyRTFTextFromPage
				objPageTELSAVIA.CopyRTFTextToPage(strRTF, True)
			End If
			
			'Copy ASCIIText:
			strText = objPageFront.ASCIIText
			objPageTELSAVIA.ASCIIText = strText
			
			'Copy OCR info:
			If objPageFront.ContainsOCRInfo Then
                ocrI1 = OCRInterface.Pages.AddFromStream(1, objPageFront.OCRStream.istream)
                ocrI1.SaveToStream(objPageTELSAVIA.OCRStream.istream)
                objPageTELSAVIA.ContainsOCRInfo = True
                ReleaseComObj(ocrI1)
                OCRInterface.Pages.Remove(1)
            End If

            'Copy OCR info 2:
            If objPageFront.ContainsOCRInfo2 Then
                ocrI1 = OCRInterface.Pages.AddFromStream(1, objPageFront.OCRStream2.istream)
                ocrI1.SaveToStream(objPageTELSAVIA.OCRStream2.istream)
                objPageTELSAVIA.ContainsOCRInfo2 = True
                ReleaseComObj(ocrI1)
                OCRInterface.Pages.Remove(1)
            End If
		Next i
		ReleaseComObj(objPageFront)
		ReleaseComObj(objPageTELSAVIA)
		ReleaseComObj(objFront)
		
		Exit Sub
errhand: 
        On Error GoTo 0
    End Sub
	
	Private Sub AddBMtoATX(ByVal intPage As Short, ByVal objPage As Object, ByRef intStBM As Short, ByRef intNdBM As Short, ByVal lngStPos As Integer, ByVal lngNdPos As Integer)
		Dim i, M As Integer
		Dim objIDPos As IDPosition
		Dim strTag, strLevel As String
		Dim n As Short
		Dim objMark As Object
		Dim strMaxLevel As String
		
		objIDPos = Nothing
		objMark = Nothing
		intStBM = 0
		intNdBM = 0
		strTag = ""
		
		' In chapter mode level1 starts each file, so bookmarks begin at level2. Otherwise level1
		' also becomes a bookmark.
		If chkSeparate.CheckState = CheckState.Checked Then
			strMaxLevel = "2"
		Else
			strMaxLevel = "1"
		End If
		
		M = RTFPageSplitter.IDPositions.Count
		lngNextID = M
		' Scanning stops at the first entry on a later page or at or past lngNdPos, and lngNextID
		' records where.
		For i = lngStartID To M
			objIDPos = RTFPageSplitter.IDPositions(i)
			If objIDPos.pageNumber > intPage Then
				lngNextID = i
				Exit For
			End If
			If lngNdPos <> - 1 Then
				If objIDPos.Position >= lngNdPos Then
					lngNextID = i
					Exit For
				End If
			End If
			If objIDPos.Position >= lngStPos Then
				
				strTag = objIDPos.Tag
				
				If Len(strTag) > 5 Then
					If StrComp(Strings.Left(strTag, 5), "level", CompareMethod.Text) = 0 Then
						strLevel = Mid(strTag, 6, 1)
						' Single digits compare correctly as strings, so only levels from
						' strMaxLevel to 6 pass.
						If strLevel >= strMaxLevel And strLevel <= "6" Then
							'next bookmark setup starts here.
							If Not objMark Is Nothing Then
								objMark.Description = GetPhraseFromPosition(intPage, objMark.Position, False)
								ReleaseComObj(objMark)
							End If
							' The bookmark level is the digit minus 1, and minus 1 again in
							' chapter mode, so the top level is always 0. For example, level3
							' gives 1 in chapter mode and 2 otherwise.
							n = strLevel
							n = n - 1
							'Only place top level header (level 2 or 1, depending on settings) in the menu:
							If chkSeparate.CheckState = CheckState.Checked Then
								n = n - 1
							End If
							objMark = objFile.Marks("Bookmark").Add
							objMark.Page = objPage
							intNdBM = objFile.Marks("Bookmark").Count
							If intStBM = 0 Then intStBM = intNdBM
							objMark.Position = objIDPos.Position
							objMark.Level = n
							addATag(intPage, "B", intNdBM, objIDPos.Position)
						End If
					End If
				End If
				
				' An h tag whose level is in range gives its text to the open mark. Releasing the
				' mark clears objMark, so a later h tag can't rename it.
				If Len(strTag) > 1 Then
					If StrComp(Strings.Left(strTag, 1), "h", CompareMethod.Text) = 0 Then
						strLevel = Mid(strTag, 2, 1)
						If strLevel >= strMaxLevel And strLevel <= "6" Then
							If Not objMark Is Nothing Then
								objMark.Description = GetTextFromTag(objIDPos)
								ReleaseComObj(objMark)
							End If
						End If
					End If
				End If
				
			End If
		Next i
		' The last open mark may have its heading on the next page.
		If Not objMark Is Nothing Then
			CheckNextPageForOrphanedHeader(intPage, objMark)
			ReleaseComObj(objMark)
		End If
		ReleaseComObj(objIDPos)
	End Sub
	
	''' <summary>
	''' Called for the last bookmark on a page. It scans the next page for its first h tag with a
	''' digit; if that digit equals objBM.Level + 1, its text becomes the description. Another h
	''' level or a level tag ends the scan. An empty description then falls back to the first words
	''' of the next page, read through atxBox2.
	''' </summary>
	Private Sub CheckNextPageForOrphanedHeader(ByVal intPage As Short, ByVal objBM As Object)
		'Header tags whose markup gets scrambled in ATX.
		' (Possibly due to a bug we need to resolve when we can.)
		'Side-effect: Sets objBM.Description if it turns out to be empty.
		'I had to add this routine after finding an instance where <h2> weirdness was
		' confusing the heading nester later on down the line. This may not solve
		' the problem 100% but it helps a little.
		Dim i, M As Integer
		Dim objIDPos As IDPosition
		Dim strTag As String
		Dim intExpectedLevel, intFoundLevel As Short
		
		objIDPos = Nothing
		
		' The last page has no next page to search.
		If intPage >= objRTFNames.Count Then Exit Sub
		
		' For example, a bookmark at level 1 looks for an h2 as the first numbered h tag on the
		' next page.
		intExpectedLevel = objBM.Level + 1
		M = RTFPageSplitter.IDPositions.Count
		For i = lngStartID To M
			objIDPos = RTFPageSplitter.IDPositions(i)
			If objIDPos.pageNumber > intPage + 1 Then Exit For
			If objIDPos.pageNumber = intPage + 1 Then
				strTag = objIDPos.Tag
				If Len(strTag) > 1 Then
					If StrComp(Strings.Left(strTag, 1), "h", CompareMethod.Text) = 0 And IsNumeric(Mid(strTag, 2, 1)) Then
						intFoundLevel = CShort(Mid(strTag, 2, 1))
						If intFoundLevel <> intExpectedLevel Then
							Exit For
						Else
							objBM.Description = GetTextFromTag2(objIDPos)
							Exit For
						End If
					ElseIf Len(strTag) > 5 Then 
						If StrComp(Strings.Left(strTag, 5), "level", CompareMethod.Text) = 0 Then
							Exit For
						End If
					End If
				End If
			End If
		Next i
		
		'Now we should check for and set Description in objBM if it's not done yet:
		If Len(objBM.Description) = 0 Then objBM.Description = GetPhraseFromPosition((intPage + 1), 0, True)
		ReleaseComObj(objIDPos)
	End Sub
	
	''' <summary>
	''' Both lists are scanned from their first entry on every page and stop at the first entry on a
	''' later page, which relies on their order by page. Only sources whose href starts with #
	''' become linksource marks, while every target in range becomes a linkdest mark named by its
	''' Name. The first and last new mark indices return through the ByRef pairs, or 0 when none
	''' were added.
	''' </summary>
	Private Sub AddLinksToATX(ByVal intPage As Short, ByVal objPage As Object, ByRef intStLS As Short, ByRef intNdLS As Short, ByRef intStLD As Short, ByRef intNdLD As Short, ByVal lngStPos As Integer, ByVal lngNdPos As Integer)
		Dim i, M As Integer
		Dim objIDPos As IDPosition
		Dim objMark As Object
		
		intStLS = 0
		intNdLS = 0
		
		M = RTFPageSplitter.LinkSources.Count
		For i = 1 To M
			objIDPos = RTFPageSplitter.LinkSources(i)
			If objIDPos.pageNumber = intPage Then
				If objIDPos.Position >= lngStPos Then
					' The range end is exclusive here: an entry exactly at lngNdPos belongs to the
					' next chapter.
					If lngNdPos = - 1 Or objIDPos.Position < lngNdPos Then
						If Strings.Left(objIDPos.HRef, 1) = "#" Then 'Link is defined within the NIMAS file, either internally or on a different page.
							objMark = objFile.Marks("linksource").Add
							intNdLS = objFile.Marks("linksource").Count
							If intStLS = 0 Then intStLS = intNdLS
							objMark.Page = objPage
							objMark.Position = objIDPos.Position
							objMark.Description = objIDPos.EnclosedText
							objMark.Destination = objIDPos.HRef
							addATag(intPage, "L", intNdLS, objIDPos.Position)
						End If
					End If
				End If
			ElseIf objIDPos.pageNumber > intPage Then 
				Exit For
			End If
		Next i
		
		intStLD = 0
		intNdLD = 0
		M = RTFPageSplitter.LinkTargets.Count
		For i = 1 To M
			objIDPos = RTFPageSplitter.LinkTargets(i)
			If objIDPos.pageNumber = intPage Then
				If objIDPos.Position >= lngStPos Then
					If lngNdPos = - 1 Or objIDPos.Position < lngNdPos Then
						objMark = objFile.Marks("linkdest").Add
						intNdLD = objFile.Marks("linkdest").Count
						If intStLD = 0 Then intStLD = intNdLD
						objMark.Page = objPage
						objMark.Position = objIDPos.Position
						objMark.Description = objIDPos.Name
						addATag(intPage, "D", intNdLD, objIDPos.Position)
					End If
				End If
			ElseIf objIDPos.pageNumber > intPage Then 
				Exit For
			End If
		Next i
		
	End Sub
	
	''' <summary>
	''' Turns checked caption, prodnote and sidebar tags on this page into TextNote marks. First it
	''' finds the range of IDPositions on the page within the bounds. Then it marks notes that start
	''' inside an earlier note so they are skipped. Finally it adds the remaining notes from last to
	''' first. Nothing is added when all three note boxes are unchecked.
	''' </summary>
	Private Sub AddNotesToATX(ByVal intPage As Short, ByVal objPage As Object, ByRef intStNote As Short, ByRef intNdNote As Short, ByVal lngStPos As Integer, ByVal lngNdPos As Integer)
		'NOTE: We are only loading sidebars, prodnotes, and captions into the reader as NOTES.
		'Notes still include linebreaks, at this time.
		Dim i As Integer
		Dim j As Integer
		Dim objIDPos As IDPosition
		Dim intArrNotes() As Integer
		Dim f As Integer
		Dim boolAddNote As Boolean
		Dim intLastBegin, intLastEnd As Integer
		Dim strPrefix As String
		strPrefix = ""
		objIDPos = Nothing
		
		intStNote = 0
		intNdNote = 0
		
		If chkCaptions.CheckState <> CheckState.Checked And chkDescriptions.CheckState <> CheckState.Checked And chkSideBars.CheckState <> CheckState.Checked Then Exit Sub
		
		j = RTFPageSplitter.IDPositions.Count
		i = - 1
		For f = lngStartID To j
			objIDPos = RTFPageSplitter.IDPositions(f)
			If i = - 1 Then
				If objIDPos.pageNumber = intPage Then
					If objIDPos.Position >= lngStPos Then i = f
				End If
			End If
			If objIDPos.pageNumber = intPage Then
				If lngNdPos <> - 1 And objIDPos.Position > lngNdPos Then Exit For
			ElseIf objIDPos.pageNumber > intPage Then 
				Exit For
			End If
		Next f
		
		'i and f are now the outer bounds of RTFPageSplitter.IDPositions that intersect with this page.
		
		If i = - 1 Then Exit Sub
		'Now we evaluate for those tags that intersect this page.
		'If they are to be imported as NOTES, we add them to the edge of the page.
		'If they will be imported as SKIPLOADS, we change the page bounds to exclude them,
		' and adjust 'j' to reflect the change.
		If f < j Then j = f - 1
		
		' These hold the span of the last note that was not nested. For example, with a sidebar at
		' 100-300, a caption at 150 is skipped, while a caption at 320 starts a new span.
		intLastBegin = - 1
		intLastEnd = - 1
		
		intArrNotes = Nothing
		
		For f = i To j
			
			objIDPos = RTFPageSplitter.IDPositions(f)
			
			'Check to see if we have a note we need to gather:
			If SaveIDPosAsNote(objIDPos, strPrefix) Then
				If objIDPos.Position >= intLastBegin And objIDPos.Position < intLastEnd Then
					'MUST create a 0-length intersecting note here:
					If intArrNotes Is Nothing Then
						ReDim intArrNotes(0)
					Else
						ReDim Preserve intArrNotes(UBound(intArrNotes) + 1)
					End If
					intArrNotes(UBound(intArrNotes)) = f
				Else
					intLastBegin = objIDPos.Position
					intLastEnd = objIDPos.EndPosition
				End If
				
			End If
			
			ReleaseComObj(objIDPos)
			
		Next f
		
		'Use intArrNotes to eliminate skiploads we don't need to bother with.
		For f = j To i Step - 1
			
			' Notes are added from last to first because AddNote replaces each note's text with a
			' short label, shifting everything after it. Going backward keeps the stored positions
			' of the notes still to come valid.
			boolAddNote = True
			If Not intArrNotes Is Nothing Then
				For j = 0 To UBound(intArrNotes)
					If f = intArrNotes(j) Then
						boolAddNote = False
						Exit For
					End If
				Next 
			End If
			If boolAddNote Then
				objIDPos = RTFPageSplitter.IDPositions(f)
				' do the notes
				If SaveIDPosAsNote(objIDPos, strPrefix) Then AddNote(intStNote, intNdNote, intPage, objPage, objIDPos, strPrefix)
			End If
			
			ReleaseComObj(objIDPos)
			
		Next f
	End Sub
	
	''' <summary>
	''' Returns True for a caption, prodnote or sidebar tag whose box is checked, and sets strPrefix
	''' to its label. Tag names compare without regard to case. Any other tag returns False and
	''' leaves strPrefix unchanged.
	''' </summary>
	Private Function SaveIDPosAsNote(ByVal objIDPos As IDPosition, ByRef strPrefix As String) As Boolean
		
		If chkCaptions.CheckState = CheckState.Checked Then
			If StrComp(objIDPos.Tag, "caption", CompareMethod.Text) = 0 Then
				strPrefix = "Caption"
				SaveIDPosAsNote = True
				Exit Function
			End If
		End If
		If chkDescriptions.CheckState = CheckState.Checked Then
			If StrComp(objIDPos.Tag, "prodnote", CompareMethod.Text) = 0 Then
				strPrefix = "Picture Description"
				SaveIDPosAsNote = True
				Exit Function
			End If
		End If
		
		If chkSideBars.CheckState = CheckState.Checked Then
			If StrComp(objIDPos.Tag, "sidebar", CompareMethod.Text) = 0 Then
				strPrefix = "Sidebar"
				SaveIDPosAsNote = True
				Exit Function
			End If
		End If
		
	End Function
	
	Private Sub AddNote(ByRef intStNote As Short, ByRef intNdNote As Short, ByVal intPage As Short, ByVal objPage As Object, ByVal objIDPos As IDPosition, ByVal strPrefix As String)
		Dim objMark As Object
		Dim objHighlightBox As Object
		Dim i As Short
        Dim objRtfPageSection As Object
        Dim objPageNote As Object
        Dim boolK3Note As Boolean
		boolK3Note = True
		
		' The mark keeps the note's full trimmed text behind the prefix, because the page text
		' itself is replaced below.
		objMark = objFile.Marks("TextNote").Add
		intNdNote = objFile.Marks("TextNote").Count
		If intStNote = 0 Then intStNote = intNdNote
		objMark.Page = objPage
		objMark.Position = objIDPos.Position
		objMark.Description = strPrefix & ": " & GetTextFromTag(objIDPos)
		
		atxBox.CtlSelect = 0
		atxBox.SelStart = objIDPos.Position
		' This selects the whole tagged span, from Position up to EndPosition.
		atxBox.SelLength = objIDPos.EndPosition - objIDPos.Position
		atxBox.SelFType = ATX45API.FULLRTF_MASK
		
		'Insert a visible flag character for the note:
		Dim strTempSel As String
		' The selection's RTF is captured before the text is replaced.
		strTempSel = atxBox.SelFText()
        atxBox.SelText = " " & strPrefix & " "
		atxBox.CtlSelect = 0
		' Narrows the selection to Len(strPrefix) characters one past the current start. It gets
		' the color and underline, and the NTag and HTag set below land on the same span.
		atxBox.SelStart = atxBox.SelStart + 1
		atxBox.SelLength = Len(strPrefix)
		atxBox.FontColor = ColorTranslator.FromOle(QBColor(9))
		atxBox.FontUnder = ATX45API.MAKE_UNDERLINE(1, 0, 9)
		
		' Each note gets a new arrStrMarks entry rather than sharing an existing NTag.
		i = strMarksCount + 1
		ReDim Preserve arrStrMarks(i)
		arrStrMarks(i) = "N" & intNdNote.ToString("00000")
		atxBox.NTag = (i + MIN_NTAG)
		intLastK3Note = intLastK3Note + 1
		' For example, the third note in a file gets HTag &H20000003.
		atxBox.HTag = (intLastK3Note + gFootNoteHypertextFlag)
		
		objHighlightBox = objPage.Highlights.Add
		objHighlightBox.Start = atxBox.SelStart
		' The negative counter stored in Length lets CorrectHighlightPositions rebuild the HTag as
		' the flag minus Length, so the highlight can be found again after trimming.
		objHighlightBox.Length = - intLastK3Note 'NOTE
		objHighlightBox.TagType = 0
		objHighlightBox.TopLeft = 0
		objHighlightBox.HeightWidth = 0
		objHighlightBox.HeightWidth2 = 0
		

        If boolK3Note Then
            Dim objBN As New BubbleNote(objMark.Description)
            objHighlightBox.Description = EncodeBubbleNote(objBN)
        Else
            objHighlightBox.Description = objMark.Description
            On Error Resume Next
            objRtfPageSection = objFile.FindSectionByFullName((objFile.RootSection.Name & ";Notes")) 'the ";Notes" portion is translated into _LangStringNotes() - watch this.
            If objRtfPageSection Is Nothing Then
                objRtfPageSection = objFile.RootSection.SubSections.Add
                objRtfPageSection.Name = "Notes"
            End If
            objPageNote = objFile.FindPageByFullName((objFile.RootSection.Name & ";Notes;Note " & intLastK3Note))
            If objPageNote Is Nothing Then
                objPageNote = objRtfPageSection.pages.Add
                objPageNote.Name = "Note " & intLastK3Note
            End If

            'Copy RTF text:
            Dim strTempFile As String
            Dim fnum As Short
            strTempFile = System.IO.Path.Combine(System.IO.Path.GetTempPath, System.Guid.NewGuid.ToString & ".rtf")
            fnum = FreeFile()
            FileOpen(fnum, strTempFile, OpenMode.Binary)
            FilePut(fnum, strTempSel)
            FileClose(fnum)
            objPageNote.CopyRTFTextToPage(strTempFile, True)
            ReleaseComObj(objPageNote)
            ReleaseComObj(objRtfPageSection)
            ReleaseComObj(objMark)
            ReleaseComObj(objHighlightBox)
            atxBox.CtlSelect = 0
        End If


    End Sub
	
	''' <summary>
	''' Adds an ImageLink mark for each img tag on this page within the bounds whose picture is
	''' stored in objFile. The same first pass as AddNotesToATX finds the entry range. The
	''' destination is the href prefixed with "*", and stILink and ndILink return the first and last
	''' new indices.
	''' </summary>
	Private Sub AddImagesToATX(ByVal intPage As Short, ByVal objPage As Object, ByRef stILink As Short, ByRef ndILink As Short, ByVal stPos As Integer, ByVal ndPos As Integer)
		Dim i, j, M As Integer
		Dim objIDPos As IDPosition
		Dim objMark As Object
		
		objIDPos = Nothing
		objMark = Nothing
		stILink = 0
		ndILink = 0
		If chkImages.CheckState <> CheckState.Checked Then
			Exit Sub
		End If
		
		M = RTFPageSplitter.IDPositions.Count
		i = - 1
		For j = lngStartID To M
			objIDPos = RTFPageSplitter.IDPositions(j)
			If i = - 1 Then
				If objIDPos.pageNumber = intPage Then
					If objIDPos.Position >= stPos Then i = j
				End If
			End If
			If objIDPos.pageNumber = intPage Then
				If ndPos <> - 1 And objIDPos.Position > ndPos Then Exit For
			ElseIf objIDPos.pageNumber > intPage Then 
				Exit For
			End If
		Next j
		If i = - 1 Then
			Exit Sub
		End If
		' M only narrows when the scan broke early, so the loop below covers just this page's
		' entries.
		If j < M Then M = j - 1
		For j = i To M
			objIDPos = RTFPageSplitter.IDPositions(j)
			If StrComp(objIDPos.Tag, "img", CompareMethod.Text) = 0 Then
				If AddImageAsNamedImage(objIDPos) Then
					objMark = objFile.Marks("ImageLink").Add
					ndILink = objFile.Marks("ImageLink").Count
					If stILink = 0 Then stILink = ndILink
					objMark.Page = objPage
					objMark.Position = objIDPos.Position
					objMark.Destination = "*" & objIDPos.HRef
					addATag(intPage, "I", ndILink, objIDPos.Position)
					ReleaseComObj(objMark)
				End If
			End If
		Next j
		
		ReleaseComObj(objIDPos)
	End Sub
	
	''' <summary>
	''' A picture already stored under its href is reused. Otherwise the href is resolved against
	''' the OPF folder, with a leading ".\" or "./" removed, and the file is loaded. Pictures above
	''' 96 dpi are resampled to 96 dpi at the same physical size and stored as a JPEG; others are
	''' stored from the source file. Any failure while loading or storing returns False.
	''' </summary>
	Private Function AddImageAsNamedImage(ByVal objIDPos As IDPosition) As Boolean
		
		Dim strSrc, strSrcDir, strImageJPG As String
		Dim objBM, objJPGBM As System.Drawing.Bitmap
		
		strImageJPG = ""
		
		'This routine returns true if either the named image or the source image could be found.
		' It returns false if neither a named image nor a source image could be tracked down.
		If objFile.GetNamedImageIndex(objIDPos.HRef) >= 0 Then
			'Image is already stored.
			AddImageAsNamedImage = True
		Else
			strSrcDir = System.IO.Path.GetDirectoryName(txtIncoming.Text)
			'Find or locate the image on the disk
			strSrc = objIDPos.HRef
			If strSrc.Substring(0, 2) = ".\" Or strSrc.Substring(0, 2) = "./" Then
				strSrc = Path.Combine(strSrcDir, strSrc.Substring(2))
			Else
				If Not IO.Path.IsPathRooted(strSrc) Then strSrc = Path.Combine(strSrcDir, strSrc)
			End If
			
			Try
				objBM = System.Drawing.Image.FromFile(strSrc)
				'Check resolution of picture:
				If objBM.HorizontalResolution > 96 Or objBM.VerticalResolution > 96 Then
					'Define a new bitmap with the same physical size at 96 dpi
					objJPGBM = New Drawing.Bitmap(CInt(objBM.Width * 96 / objBM.HorizontalResolution), CInt(objBM.Height * 96 / objBM.VerticalResolution), objBM.PixelFormat)
					' For example, 1200x900 pixels at 300 dpi become 384x288 at 96 dpi, which
					' keeps the same printed size.
					objJPGBM.SetResolution(96, 96)
					Dim gJpg As Drawing.Graphics = Drawing.Graphics.FromImage(objJPGBM)
					gJpg.DrawImage(objBM, New Rectangle(0, 0, objJPGBM.Width, objJPGBM.Height), 0, 0, objBM.Width, objBM.Height, GraphicsUnit.Pixel)
					gJpg.Dispose()
					' The same temporary name is reused for every image and is deleted once
					' AddNamedImage has it.
					strImageJPG = System.IO.Path.Combine(System.IO.Path.GetTempPath, "AIANI.jpg")
					SaveCompressedJPEG(objJPGBM, strImageJPG)
					objJPGBM.Dispose()
					objFile.AddNamedImage(objIDPos.HRef, strImageJPG)
					SafeKill(strImageJPG)
				Else
					objFile.AddNamedImage(objIDPos.HRef, strSrc)
				End If
				objBM.Dispose()
			Catch ex As System.Exception
				AddImageAsNamedImage = False
				Exit Function
			End Try
			AddImageAsNamedImage = True
			
		End If
	End Function
    ''' <summary>
    ''' Saves with the JPEG encoder at quality 75.
    ''' </summary>
    Private Sub SaveCompressedJPEG(ByVal bm As Bitmap, ByVal strPath As String)
        Dim jgpEncoder As System.Drawing.Imaging.ImageCodecInfo = GetEncoder(System.Drawing.Imaging.ImageFormat.Jpeg)
        Dim encParam As System.Drawing.Imaging.EncoderParameter = New System.Drawing.Imaging.EncoderParameter(Drawing.Imaging.Encoder.Quality, CType(75, Long))
        Dim encParams As System.Drawing.Imaging.EncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
        encParams.Param(0) = encParam
        bm.Save(strPath, jgpEncoder, encParams)
    End Sub
    ''' <summary>
    ''' Returns the first installed encoder whose format GUID matches, or Nothing if there is none.
    ''' </summary>
    Private Function GetEncoder(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo

        Dim codecs As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

        Dim codec As System.Drawing.Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing
    End Function
    ''' <summary>
    ''' Tags the character at lngPos with an NTag that records the mark type and index in
    ''' arrStrMarks. If the character already carries one of this file's tags, the new chunk is
    ''' appended to that entry, so one character can anchor several marks. Otherwise a new entry and
    ''' a new NTag are created.
    ''' </summary>
    Private Sub addATag(ByVal intPage As Short, ByVal strTagPrefix As String, ByVal intTag As Short, ByVal lngPos As Integer)
		Dim i As Short
		Dim lngTempSelStart As Integer
		
		LoadPageIntoAtx((intPage))
		atxBox.CtlSelect = 0
		i = 0
		atxBox.SelStart = lngPos
		' The loop retries until the box reports a one-character selection. A two-character result
		' steps forward one, and an empty result steps back one, or two if SelStart did not move.
		' An empty result at offset 0 inserts a space and stops, and after 10 tries a space is
		' inserted each round.
		Do 
			atxBox.SelLength = 1
			If atxBox.SelLength = 1 Then Exit Do
			i = i + 1
			If i > 10 Then
				atxBox.SelText = " "
			End If
			If atxBox.SelLength = 2 Then
				atxBox.CtlSelect = 0
				atxBox.SelStart = atxBox.SelStart + 1
			ElseIf atxBox.SelLength = 0 Then 
				If atxBox.SelStart = 0 Then
					atxBox.SelText = " "
					Exit Do
				End If
				lngTempSelStart = atxBox.SelStart
				atxBox.SelStart = lngTempSelStart - 1
				If atxBox.SelStart = lngTempSelStart Then atxBox.SelStart = lngTempSelStart - 2
			End If
		Loop 
		
		Dim s As String
		Dim n As Short
		
		' An existing tag counts only if it is above MIN_NTAG and has an entry in arrStrMarks.
		If atxBox.NTag > MIN_NTAG Then
			If atxBox.NTag - MIN_NTAG <= strMarksCount Then
				s = arrStrMarks(atxBox.NTag - MIN_NTAG)
				s = s & strTagPrefix & intTag.ToString("00000")
				arrStrMarks(atxBox.NTag - MIN_NTAG) = s
				
				atxBox.CtlSelect = 0
				Exit Sub 'return
			End If
		End If
		
		n = strMarksCount + 1
		ReDim Preserve arrStrMarks(n)
		arrStrMarks(n) = strTagPrefix & intTag.ToString("00000")
		atxBox.NTag = (n + MIN_NTAG)
		
		atxBox.CtlSelect = 0
		
	End Sub
	''' <summary>
	''' Restores the positions of marks idxSt..idxNd of one type after the page was trimmed. Every
	''' mark is first set to a sentinel past the text. Each NTag still in the box then sets the
	''' marks its entry names to the tag's offset. Marks left at the sentinel were trimmed away, so
	''' they are removed and idxNd shrinks accordingly. idxSt = 0 means this page added none.
	''' </summary>
	Private Sub CorrectPositions(ByVal idxSt As Short, ByRef idxNd As Short, ByVal strTagPrefix As String, ByVal objMarks As Object)
		
		Dim n, lastPos As Integer
		Dim i As Short
		
		If idxSt = 0 Then Exit Sub
		Dim objMark As Object
		
		' TextLength + 1 can't be a real offset, so it marks "not found".
		lastPos = atxBox.TextLength + 1
		For i = idxSt To idxNd
			objMark = objMarks(i)
			objMark.Position = lastPos
		Next i
		Dim strTagAspect As String
		
		atxBox.CtlSelect = 0
		atxBox.SelStart = 0
		Do While ATX45API.FIND_NTAG(atxBox, 0, 1) = 1
			n = atxBox.NTag
			If n > MIN_NTAG Then
				If n - MIN_NTAG <= strMarksCount Then
					'match found
					strTagAspect = arrStrMarks(n - MIN_NTAG)
					Dim lenTag, loc As Short
					lenTag = Len(strTagAspect)
					' Entries are read in six-character steps. With prefix "L", "B00003L00012"
					' sets linksource 12 and leaves bookmark 3 alone.
					For i = 1 To lenTag Step 6
						If Mid(strTagAspect, i, 1) = strTagPrefix Then
							loc = CShort(Mid(strTagAspect, i + 1, 5))
							objMarks(loc).Position = atxBox.SelStart
						End If
					Next i
				End If
			End If
		Loop 
		
		Dim g As Short 'current bottom
		
		i = idxSt
		g = idxNd
		' Removing an item shifts later marks down, so i advances only when a mark is kept.
		Do
			objMark = objMarks(i)
			If objMark.Position = lastPos Then
				objMarks.Remove(i)
				g = g - 1
			Else
				i = i + 1
			End If
			If i > g Then Exit Do
		Loop
		idxNd = g
		
	End Sub
	
	''' <summary>
	''' Each highlight's Length holds the negative note counter set in AddNote. The flag minus
	''' Length gives the note's HTag, and the offset where it is found becomes the new Start; a
	''' highlight whose tag is gone keeps its old Start.
	''' </summary>
	Private Sub CorrectHighlightPositions(ByVal objPage As Object)
		Dim hlIdx, intHLCount As Short
		Dim objHL As Object
		Dim H As Integer
		
		objHL = Nothing
		intHLCount = objPage.Highlights.Count
		For hlIdx = 1 To intHLCount
			objHL = objPage.Highlights(hlIdx)
			
			H = gFootNoteHypertextFlag - objHL.Length
			atxBox.CtlSelect = 0
			atxBox.SelStart = 0
			If atxBox.FindHTag(H, 1) = 1 Then
				objHL.Start = atxBox.SelStart
			End If
		Next 
		ReleaseComObj(objHL)
	End Sub
	
	''' <summary>
	''' The whole box, as full RTF, is written to a uniquely named temporary .rtf file, which
	''' CopyRTFTextToPage then reads by path into the page.
	''' </summary>
	Private Sub SaveRTFData(ByVal objPage As Object)
		Dim tmpFileName, strRTF As String
		Dim fnum As Short
		atxBox.CtlSelect = 0
		atxBox.SelStart = 0
		atxBox.SelLength = atxBox.TextLength
		atxBox.SelFType = ATX45API.FULLRTF_MASK
		strRTF = atxBox.SelFText()
		atxBox.CtlSelect = 0
		
		'Save strRTF to a temp file.
		tmpFileName = System.IO.Path.Combine(System.IO.Path.GetTempPath, System.Guid.NewGuid.ToString & ".rtf")
		fnum = FreeFile()
		FileOpen(fnum, tmpFileName, OpenMode.Binary)
		FilePut(fnum, strRTF)
		FileClose(fnum)
		
		'Now, we add the page: (this should be pageSect.pages.Add for multi-page)
        objPage.CopyRTFTextToPage(tmpFileName, True)
	End Sub
	
	''' <summary>
	''' Space, tab, LF, VT and CR count as whitespace; only the first character is checked, and an
	''' empty string is not whitespace.
	''' </summary>
	Private Function IsWhiteSpace(ByVal strX As String) As Boolean
		Dim ascX As Short
		If strX = "" Then
			IsWhiteSpace = False
		Else
            ascX = Asc(strX)
			IsWhiteSpace = False
			If strX = " " Or ascX = 9 Or ascX = 10 Or ascX = 11 Or ascX = 13 Then IsWhiteSpace = True
		End If
	End Function
	
	''' <summary>
	''' Trims only the characters IsWhiteSpace accepts. For example, "  ab " gives "ab", while an
	''' empty or all-whitespace input gives "" because rightPos ends below leftPos.
	''' </summary>
	Private Function MyTrim(ByVal strIn As String) As String
		Dim i, lim, leftPos, rightPos As Integer
		Dim s As String
		
		lim = Len(strIn)
		For i = 1 To lim
			s = Mid(strIn, i, 1)
			If Not IsWhiteSpace(s) Then Exit For
		Next i
		leftPos = i
		For i = lim To 1 Step - 1
			s = Mid(strIn, i, 1)
			If Not IsWhiteSpace(s) Then Exit For
		Next i
		rightPos = i
		If rightPos < leftPos Then
			MyTrim = ""
		Else
			MyTrim = Mid(strIn, leftPos, rightPos - leftPos + 1)
		End If
	End Function
	
	''' <summary>
	''' Appends the message as a new line, scrolls to it and repaints at once, so progress shows
	''' while the conversion blocks the form.
	''' </summary>
	Private Sub PostStatus(ByVal strMsg As String)
		txtStatus.Text = txtStatus.Text & strMsg & vbCrLf
		txtStatus.SelectionStart = Len(txtStatus.Text)
		txtStatus.ScrollToCaret()
		txtStatus.Refresh()
	End Sub
	
	''' <summary>
	''' Stores the front-matter path, each check state as its number, and the product as 1 or 3
	''' under a per-user key. Any registry error is skipped by On Error Resume Next.
	''' </summary>
	Private Sub SaveSettings()
		On Error Resume Next
		Dim regMyKey As Microsoft.Win32.RegistryKey
		Dim strFMFile As String
		Dim chkBox1, chkBox2, chkBox3, chkBox4, chkBox5, chkProduct As Short
		
		'Try to open this key if already defined
		regMyKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\DALNELIO\NORRERELT", True)
		'if null, it doesn't exist, so create it
		If regMyKey Is Nothing Then
			regMyKey = My.Computer.Registry.CurrentUser.CreateSubKey("Software\DALNELIO\NORRERELT")
		End If
		If Not regMyKey Is Nothing Then 'no reg permission
			strFMFile = txtFrontMatter.Text
			chkBox1 = chkSeparate.CheckState
			chkBox2 = chkDescriptions.CheckState
			chkBox3 = chkCaptions.CheckState
			chkBox4 = chkSideBars.CheckState
			chkBox5 = chkImages.CheckState
			regMyKey.SetValue("FrontMatter", strFMFile)
			regMyKey.SetValue("Chapters", chkBox1)
			regMyKey.SetValue("Descriptions", chkBox2)
			regMyKey.SetValue("Captions", chkBox3)
			regMyKey.SetValue("SideBars", chkBox4)
			regMyKey.SetValue("Images", chkBox5)
            If OptK3.Checked Then chkProduct = 3 Else chkProduct = 1
            regMyKey.SetValue("Product", chkProduct)

        End If
        regMyKey = Nothing

    End Sub
	
	''' <summary>
	''' Without a stored key the defaults apply: all boxes unchecked except Images, with product 3.
	''' A stored front-matter path that no longer exists is dropped, and any product other than 1 or
	''' 3 becomes 3.
	''' </summary>
	Private Sub LoadSettings()
		On Error Resume Next
		Dim regMyKey As Microsoft.Win32.RegistryKey
		Dim strFMFile As String
		Dim chkBox1, chkBox2, chkBox3, chkBox4, chkBox5, chkProduct As Short
		strFMFile = ""
		chkBox1 = 0
		chkBox2 = 0
		chkBox3 = 0
		chkBox4 = 0
		chkProduct = 3
		chkBox5 = 1
		regMyKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\DALNELIO\NORRERELT", True)
		If Not regMyKey Is Nothing Then
			strFMFile = regMyKey.GetValue("FrontMatter", "")
			chkBox1 = regMyKey.GetValue("Chapters", 0)
			chkBox2 = regMyKey.GetValue("Descriptions", 0)
			chkBox3 = regMyKey.GetValue("Captions", 0)
			chkBox4 = regMyKey.GetValue("SideBars", 0)
			chkProduct = regMyKey.GetValue("Product", 3)
            chkBox5 = regMyKey.GetValue("Images", 1)
        End If
		regMyKey = Nothing
		If Len(strFMFile) Then
			If Not FileExists(strFMFile) Then strFMFile = ""
		End If
		If chkProduct <> 1 And chkProduct <> 3 Then chkProduct = 3
		txtFrontMatter.Text = strFMFile
		chkSeparate.CheckState = chkBox1
		chkDescriptions.CheckState = chkBox2
		chkCaptions.CheckState = chkBox3
		chkSideBars.CheckState = chkBox4
		chkImages.CheckState = chkBox5
		If chkProduct = 1 Then optK1.Checked = True Else OptK3.Checked = True
    End Sub
	
	''' <summary>
	''' Points the file's LastPageBookmark at the file's first page. The description reads
	''' "*physical;logical*", and PageNumberOffset in the file's tag becomes logical minus physical.
	''' </summary>
	Private Sub SetUserPage(ByVal intPhysPage As Short, ByVal intLogPage As Short)
		Dim objLPA As Object
		Dim strDesc As String
		Dim i As Short
        objLPA = objFile.LastPageBookmark
        objLPA.Page = objFile.RootSection.pages(1)
        objLPA.Position = 0
        strDesc = "*" & intPhysPage.ToString & ";" & intLogPage.ToString & "*"
        objFile.LastPageBookmark.Description = strDesc
        i = intLogPage - intPhysPage
        objFile.Tag = SetPropValueInTag(objFile.Tag, "PageNumberOffset", Str(i))
	End Sub
	
	''' <summary>
	''' Looks for &lt;category&gt;.txt in a help folder beside the application, then in the parent
	''' folder's help folder. If the file is missing, a status line is posted; otherwise frmHelp
	''' shows it. Errors are caught and nothing is shown.
	''' </summary>
	Private Sub HandleHelp(ByVal strCategory As String)
        Dim strFile As String
        Dim dirHelp As String
        On Error GoTo errhand
        strFile = My.Application.Info.DirectoryPath
        dirHelp = strFile & "\help"
        If FolderExists(dirHelp) Then
            strFile = strFile & "\help\" & strCategory & ".txt"
        Else
            strFile = Path.GetDirectoryName(strFile)
            dirHelp = strFile & "\help"
            If FolderExists(dirHelp) Then
                strFile = strFile & "\help\" & strCategory & ".txt"
            End If
        End If
        If Not FileExists(strFile) Then
            PostStatus("Sorry, help wasn't found for this item.")
            Exit Sub
        End If
        frmHelp.strFileName = strFile
        frmHelp.Show()
        Exit Sub
errhand: 
        strFile = Err.Description

    End Sub
	
	''' <summary>
	''' Returns the highest index of arrStrMarks, which equals the number of tags in use since entry
	''' 0 is unused. An unallocated array raises an error and gives 0.
	''' </summary>
	Private Function strMarksCount() As Short
		On Error GoTo handler
		strMarksCount = UBound(arrStrMarks)
		Exit Function
handler: 
        strMarksCount = 0
    End Function
	
	''' <summary>
	''' Walks every NTag in atxBox and zeroes those above MIN_NTAG, leaving smaller values as they
	''' are.
	''' </summary>
	Private Sub ClearNTags()
		Dim n As Integer
		atxBox.CtlSelect = 0
		atxBox.SelStart = 0
		While (ATX45API.FIND_NTAG(atxBox, 0, 1) = 1)
			n = atxBox.NTag
			If n > MIN_NTAG Then
				atxBox.NTag = 0
			End If
		End While
	End Sub
	
	''' <summary>
	''' Example: "a=1;b=2" with b set to 9 becomes ";a=1;b=2", finds ";b=" at 5, takes the text up
	''' to the next ";" or the end, and rebuilds "a=1;b=9". A missing name is appended after ";",
	''' and an empty tag gives just "name=value".
	''' </summary>
	Public Function SetPropValueInTag(ByVal OrigTag As String, ByVal PropName As String, ByVal Value As String) As String
		'Inserts Value into the "PropName" property in tag OrigTag
		'e.g. If Tag = "name=abc" then SetPropValueInTag(Tag, "name", "xyz") gives "name=xyz"
		Dim NuTag As String 'Used in processing
		Dim Pos As Integer 'Position of property, if present
		Dim intLoc As Object 'location of end of set value (semicolon after the property).
		Dim fTagExists As Boolean
		
		' Any error resumes at the following line, so a partial result can still be returned.
		On Error GoTo HandleError
		If PropName = "" Then
			SetPropValueInTag = OrigTag
			Exit Function
		End If
		
		'add ';' as general separator marker at beginning of tag
		fTagExists = (Len(OrigTag) > 0)
		NuTag = ";" & OrigTag
		
		'position at which value is set depends on whether it already exists in tag
		If Not fTagExists Then
			Pos = 0
		Else
			Pos = InStr(NuTag, ";" & PropName & "=")
		End If
		If Pos < 1 Then
			'Need to add new property at end of tag.  Need to separate it from current contents first though
			If fTagExists Then NuTag = NuTag & ";"
			'append name="value";
			NuTag = NuTag & PropName & "=" & Value
		Else
			intLoc = InStr(Pos + Len(PropName) + 2, NuTag, ";") ' " name=value; " ^property value must already exist between these markers
			If intLoc < 1 Then intLoc = Len(NuTag) + 1
			'add proper pany=value, inserting new value in proper spot in existing tag
			NuTag = Strings.Left(NuTag, Pos) & PropName & "=" & Value & Mid(NuTag, intLoc)
		End If
		
		'replace ';' used as marker
		SetPropValueInTag = Mid(NuTag, 2)
		Exit Function
		
HandleError: 
		Resume Next 'Carry on and pray this isn't too damaging
	End Function

	''' <summary>
	''' For each bookmark in the range, the character at its position gets an HTag and the position
	''' is replaced by the negative counter. For example, the first bookmark of a file gets HTag
	''' &amp;H40000001 and Position -1, and the second gets &amp;H40000002 and -2.
	''' </summary>
	Private Sub ConvertBM2K3(ByVal idxStBM As Short, ByVal idxNdBM As Short)
		Dim i As Short
		Dim objBM As Object
		Dim H As Integer
		
		objBM = Nothing
		If idxStBM = 0 Then Exit Sub
		For i = idxStBM To idxNdBM
			objBM = objFile.Bookmarks(i)
			atxBox.CtlSelect = 0
			atxBox.SelStart = objBM.Position
			atxBox.SelLength = 1
			intLastK3BM = intLastK3BM - 1
			H = gBookmarkHypertextFlag - intLastK3BM
			atxBox.HTag = H
			objBM.Position = intLastK3BM
		Next i
		ReleaseComObj(objBM)
	End Sub
	
	Private Sub txtOutgoing_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOutgoing.TextChanged
		cmdOK.Text = "&OK"
	End Sub
	
	''' <summary>
	''' The tail after lngNdPos is cut before the head, so deleting the head can't shift the end
	''' offset. The head cut removes lngStPos - 1 characters, and only when lngStPos is above 1.
	''' </summary>
	Private Sub TrimPage(ByVal lngStPos As Integer, ByVal lngNdPos As Integer)
		
		If lngNdPos <> - 1 Then
			If lngNdPos < atxBox.TextLength Then
				atxBox.CtlSelect = 0
				atxBox.SelStart = lngNdPos + 1
				atxBox.SelLength = atxBox.TextLength
				atxBox.SelText = ""
			End If
		End If
		If lngStPos > 1 Then
			atxBox.CtlSelect = 0
			atxBox.SelStart = 0
			atxBox.SelLength = lngStPos - 1
			atxBox.SelText = ""
		End If
		atxBox.CtlSelect = 0
		
	End Sub
End Class
