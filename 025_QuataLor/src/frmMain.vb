' Runs a help viewer window that shows pages of a compiled help file in an HTML control and offers
' toolbar buttons and keyboard shortcuts for navigation, reading aloud, printing, zoom and keyword
' search. Load closes an earlier running copy, restores saved bounds, applies highlight colours,
' voice and language labels, then opens the start topic. Each finished document refreshes the zoom
' range that Bigger and Smaller later step through, keeping the two zoom buttons enabled or
' disabled at the limits. Search results are written to temporary HTML files whose paths gather in
' toBeDeleted until FormClosed deletes them and saves the window bounds.
Option Explicit On
Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zoom limits reported by the HTML control; refreshed on every DocumentComplete and compared
    ''' against in Bigger and Smaller.
    ''' </summary>
    Dim MinZoom As Short, MaxZoom As Short
    ''' <summary>
    ''' Help file path with double quotes stripped, reused for navigation, indexing and search
    ''' links.
    ''' </summary>
    Dim nqHelpFile As String
    ''' <summary>
    ''' Temporary files to delete on close. It always keeps one empty trailing slot, which
    ''' FormClosed skips.
    ''' </summary>
    Dim toBeDeleted() As String
    ''' <summary>
    ''' At most one of the three language flags is set, by the language switch in Load; the search
    ''' handler reads them to pick its message.
    ''' </summary>
    Dim bDutch As Boolean
    Dim bFrench As Boolean
    Dim bGerman As Boolean

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Object) As Integer

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sTitle As String, sClass As String, iLen As Integer, iRet As Integer
        ' More than one process with this name means another copy is running.
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            sTitle = Me.Text
            ' The title is changed first so FindWindow, searching by class and the old title,
            ' finds the other copy's window instead of this one.
            Me.Text = "QuataLor Duplicate Instance"
            sClass = Space(300)
            iLen = GetClassName(Me.Handle.ToInt32, sClass, 300)
            ' GetClassName returns the copied length, so the padded buffer is cut to that length.
            sClass = Strings.Left(sClass, iLen)
            iRet = FindWindow(sClass, sTitle)
            If iRet Then
                ' Message &H10 is sent to the other copy's window.
                SendMessage(iRet, &H10, 0, 0)
            End If
            Me.Text = sTitle
        End If

        Size = New System.Drawing.Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        ' The bounds FormClosed saved are read back; the full-screen size stays the default.
        Left = CInt(GetSetting(My.Application.Info.Title, "Settings", "MainLeft", CStr(Left)))
        Top = CInt(GetSetting(My.Application.Info.Title, "Settings", "MainTop", CStr(Top)))
        Width = CInt(GetSetting(My.Application.Info.Title, "Settings", "MainWidth", CStr(Width)))
        Height = CInt(GetSetting(My.Application.Info.Title, "Settings", "MainHeight", CStr(Height)))
        ColorNames(0) = "black"
        ColorNames(1) = "navy"
        ColorNames(2) = "green"
        ColorNames(3) = "teal"
        ColorNames(4) = "maroon"
        ColorNames(5) = "purple"
        ColorNames(6) = "olive"
        ColorNames(7) = "silver"
        ColorNames(8) = "gray"
        ColorNames(9) = "blue"
        ColorNames(10) = "lime"
        ColorNames(11) = "aqua"
        ColorNames(12) = "red"
        ColorNames(13) = "fuchsia"
        ColorNames(14) = "yellow"
        ColorNames(15) = "white"

        ' Starts the list with a single empty entry, index 0, so UBound is defined before any
        ' search adds files.
        ReDim toBeDeleted(0)
        nqHelpFile = Replace(HelpFile, """", "")
        Dim URL As String = Replace(Topic, """", "")
        ' SentColor and WordColor index ColorNames, so they must lie in 0 to 15.
        HTMLCtrl.HighlightSentenceBackground = ColorNames(SentColor)
        HTMLCtrl.HighlightWordBackground = ColorNames(WordColor)
        ' Centres the box vertically in the search bar; a bar of 30 and a box of 20 gives Top 5.
        SearchText.Top = CInt((tbSearchbar.Height - SearchText.Height) / 2)
        SearchBtn.Top = CInt((tbSearchbar.Height - SearchBtn.Height) / 2)
        If IndexURL = "" Then
            _tbToolbar_Index.Visible = False
        End If

        ' In quiet mode the read button and its separator are hidden, and no voice is set up.
        If Quiet = True Then
            _tbToolbar_Read.Visible = False
            _tbToolbar_ReadSeperator.Visible = False
        Else
            ' VoiceIndex is 1-based here; any value outside 1 to the voice count leaves the voice
            ' setup skipped.
            If VoiceIndex >= 1 And VoiceIndex <= TTS.Voices.Count Then
                With TTS.Voices(VoiceIndex)
                    .Activate()
                    .Speed = ReadingSpeed
                    HTMLCtrl.SetReadingReferee(.Referee(TTSLib.TTSPlayerPriorities.ttsPlayerHelp))
                End With
            End If
        End If

        ' The command-line checks are case-insensitive and the first match wins, in the order
        ' French, Dutch, German; without any, the labels stay as they are.
        If InStr(1, Command(), "/L=French", CompareMethod.Text) <> 0 Then
            _tbToolbar_Back.Text = "Précédant"
            _tbToolbar_Forward.Text = "Suivant"
            _tbToolbar_Home.Text = "Accueil"
            _tbToolbar_Read.Text = "Lire"
            _tbToolbar_Print.Text = "Imprimer"
            _tbToolbar_Bigger.Text = "Plus grand"
            _tbToolbar_Smaller.Text = "Plus petit"
            SearchBtn.Text = "Rechercher"
            bFrench = True
        ElseIf InStr(1, Command(), "/L=Dutch", CompareMethod.Text) <> 0 Then
            _tbToolbar_Back.Text = "Vorig"
            _tbToolbar_Forward.Text = "Volgend"
            _tbToolbar_Home.Text = "Startpagina"
            _tbToolbar_Read.Text = "Lezen"
            _tbToolbar_Print.Text = "Afdrukken"
            _tbToolbar_Bigger.Text = "Groter"
            _tbToolbar_Smaller.Text = "Kleiner"
            SearchBtn.Text = "Zoeken"
            bDutch = True
        ElseIf InStr(1, Command(), "/L=German", CompareMethod.Text) <> 0 Then
            _tbToolbar_Back.Text = "Zurück"
            _tbToolbar_Forward.Text = "Vorwärts"
            _tbToolbar_Home.Text = "Startseite"
            _tbToolbar_Read.Text = "Lesen"
            _tbToolbar_Print.Text = "Drucken"
            _tbToolbar_Bigger.Text = "Großer"
            _tbToolbar_Smaller.Text = "Kleiner"
            SearchBtn.Text = "Suchen"
            bGerman = True
        End If
        ' With file C:\h.chm and topic a.htm this opens "ms-its:C:\h.chm::/a.htm".
        HTMLCtrl.Navigate("ms-its:" & nqHelpFile & "::/" & URL)

    End Sub
    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Drops the reading referee set in Load.
        HTMLCtrl.SetReadingReferee(Nothing)
        Dim i As Short
        ' Empty entries, including the trailing slot, are skipped.
        For i = LBound(toBeDeleted) To UBound(toBeDeleted)
            If toBeDeleted(i) <> "" Then Kill(toBeDeleted(i))
        Next

        ' A minimized window's bounds are not stored, so the last saved bounds remain.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            SaveSetting(My.Application.Info.Title, "Settings", "MainLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings", "MainTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings", "MainWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings", "MainHeight", CStr(Me.Height))
        End If

    End Sub


    Private Sub HTMLCtrl_DocumentComplete(ByVal eventSender As System.Object, ByVal eventArgs As AxACCESSIBLEHTMLLib._IAccessibleHTMLCtrlEvents_DocumentCompleteEvent) Handles HTMLCtrl.DocumentComplete
        HTMLCtrl.GetZoomRange(MinZoom, MaxZoom)
        Dim currentZoom As Short = HTMLCtrl.Zoom
        ' Each button is enabled only while a further step in its direction stays inside the
        ' range.
        If currentZoom > MinZoom Then
            _tbToolbar_Smaller.Enabled = True
        Else
            _tbToolbar_Smaller.Enabled = False
        End If
        If currentZoom < MaxZoom Then
            _tbToolbar_Bigger.Enabled = True
        Else
            _tbToolbar_Bigger.Enabled = False
        End If
        ' The last "#" marks the anchor, so ".../page.htm#intro" moves the cursor to "intro" in
        ' contentFrame; without one the cursor goes to the start.
        Dim Location As Integer = InStrRev(eventArgs.url, "#")
        If Location > 0 Then
            Dim Anchor As String = Mid(eventArgs.url, (Location + 1))
            HTMLCtrl.MoveCursorTo("contentFrame", Anchor)
        Else
            HTMLCtrl.MoveCursorTo("contentFrame", "")
        End If
        HTMLCtrl.Focus()
    End Sub


    Private Sub HTMLCtrl_EnableBack(ByVal eventSender As System.Object, ByVal eventArgs As AxACCESSIBLEHTMLLib._IAccessibleHTMLCtrlEvents_EnableBackEvent) Handles HTMLCtrl.EnableBack
        _tbToolbar_Back.Enabled = (eventArgs.enableFlag)
    End Sub
    Private Sub HTMLCtrl_EnableForward(ByVal eventSender As System.Object, ByVal eventArgs As AxACCESSIBLEHTMLLib._IAccessibleHTMLCtrlEvents_EnableForwardEvent) Handles HTMLCtrl.EnableForward
        _tbToolbar_Forward.Enabled = (eventArgs.enableFlag)
    End Sub
    Private Sub HTMLCtrl_SpeechStopped(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HTMLCtrl.SpeechStopped
        ' Restores the read button once speech ends; the pause paths only call ShutUp and rely on
        ' this event to swap the buttons back.
        _tbToolbar_Read.Visible = True
        _tbToolbar_Pause.Visible = False
    End Sub
    Private Sub KeyCapture1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxKEYCAPTURELib._DKeyCaptureEvents_KeyDownEvent) Handles KeyCapture1.KeyDownEvent
        ' Shift value 0 means no modifier, and key code 114 toggles reading: it starts reading
        ' when the read button is visible and stops it otherwise.
        If eventArgs.shift = 0 Then
            If eventArgs.keyCode = 114 Then
                If _tbToolbar_Read.Visible Then
                    HTMLCtrl.ReadFromCursor()
                    _tbToolbar_Read.Visible = False
                    _tbToolbar_Pause.Visible = True
                Else
                    HTMLCtrl.ShutUp()
                End If
            End If
        ElseIf eventArgs.shift = 2 Then
            If eventArgs.keyCode = 80 Then    ' P
                HTMLCtrl.PrintDoc()
            End If
        ElseIf eventArgs.shift = 4 Then
            Dim CHMFile As String = Replace(HelpFile, """", "")
            Select Case eventArgs.keyCode
                Case 66    ' B
                    HTMLCtrl.GoBack()
                Case 70    ' F
                    HTMLCtrl.GoForward()
                Case 36, 72    ' Home
                    HTMLCtrl.Navigate("ms-its:" & CHMFile & "::/" & Replace(HomeURL, """", ""))
                Case 73    ' I
                    HTMLCtrl.Navigate("ms-its:" & CHMFile & "::/" & Replace(IndexURL, """", ""))
                Case 82    ' R
                    HTMLCtrl.ReadFromCursor()
                    _tbToolbar_Read.Visible = False
                    _tbToolbar_Pause.Visible = True
                Case 65    ' A
                    HTMLCtrl.ShutUp()
                Case 80    ' P
                    HTMLCtrl.PrintDoc()
                Case 71    'G
                    Bigger()
                Case 83    ' S
                    Smaller()
                Case 75    ' K
                    SwitchToK3000()
                Case 67    ' C
                Case 68    ' D
                Case 69    ' E
                Case 74    ' J
                Case 76    ' L
                Case 77    ' M
                Case 78    ' N
                Case 79    ' O
                Case 81    ' Q

            End Select
        End If
    End Sub

    Private Sub tbSearchbar_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbSearchbar.Click
        SearchText.Focus()
    End Sub
    Private Sub SearchBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SearchBtn.Click
        Dim sKeyword As String = Trim(SearchText.Text)
        If sKeyword <> "" Then
            ' The form is disabled while the index is built and searched; the Finally block
            ' re-enables it and resets the cursor even if either call throws.
            Me.Enabled = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim searchResult As CHMINDEXLib.CHMPages = Nothing
            Try
                CHMIndex.EnsureIndexExists(nqHelpFile)
                searchResult = CHMIndex.SearchCHMFile(nqHelpFile, sKeyword)
            Finally
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.Enabled = True
            End Try

            If Not searchResult Is Nothing Then
                If searchResult.Count = 0 Then
                    Dim sMessage As String = "No topics found."
                    If Me.bDutch = True Then
                        sMessage = "Geen items gevonden."
                    ElseIf Me.bFrench = True Then
                        sMessage = "Pas de sujets trouvés."
                    ElseIf Me.bGerman = True Then
                        sMessage = "Nicht gefunden."
                    End If
                    ' The key capture is switched off for as long as the modal message box is open
                    ' and switched back on afterwards.
                    KeyCapture1.Enable = False
                    MsgBox(sMessage, MsgBoxStyle.OkOnly, "Help")
                    KeyCapture1.Enable = True
                Else
                    Dim crLf As String = ControlChars.NewLine
                    Dim q As String = ControlChars.Quote

                    ' Builds the result list; each link targets contentFrame, the frame that
                    ' DocumentComplete moves the cursor in.
                    Dim result As String = "<html><head></head><body><ul>" & crLf
                    For Each item As CHMINDEXLib.CHMPage In searchResult
                        result = result & "<li><a href ="
                        ' RelativeURL is joined after "::" with no slash added, unlike the topic
                        ' URLs built elsewhere.
                        result = result & q & "ms-its:" & nqHelpFile & "::" & item.RelativeURL & q
                        result = result & "target="
                        result = result & q & "contentFrame" & q & ">"
                        result = result & item.Title & "</a></li>" & crLf
                    Next item
                    result = result & "</ul></body></html>" & crLf
                    ' GUID names keep the two temporary files apart from each other and from those
                    ' of earlier searches.
                    Dim nqTempFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, Guid.NewGuid.ToString & ".htm")
                    Dim nqTempFile2 As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, Guid.NewGuid.ToString & ".htm")
                    Try
                        FileOpen(1, nqTempFile, OpenMode.Output)
                        ' The first file is a frameset whose navFrame loads the second file's list
                        ' and whose contentFrame starts empty until a link is followed.
                        PrintLine(1, "<html><head></head><frameset cols=31%,69% frameborder=0>" & crLf)
                        PrintLine(1, "<frame name=" & q & "navFrame" & q & " src=" & q & nqTempFile2 & q & " scrolling=auto>" & crLf)
                        PrintLine(1, "<frame name=" & q & "contentFrame" & q & " scrolling=auto>" & crLf)
                        PrintLine(1, "</frameset></html>")
                        FileClose(1)
                        FileOpen(1, nqTempFile2, OpenMode.Output)
                        PrintLine(1, result)
                    Finally
                        ' File number 1 is reused for both files; this closes whichever one is
                        ' still open, including when a write fails.
                        FileClose(1)
                    End Try

                    HTMLCtrl.Navigate(nqTempFile)
                    ' Grows the array by two. From UBound 0 it becomes 2, the two files go into
                    ' slots 0 and 1, and slot 2 becomes the new empty trailing slot.
                    ReDim Preserve toBeDeleted(UBound(toBeDeleted) + 2)
                    toBeDeleted(UBound(toBeDeleted) - 2) = nqTempFile
                    toBeDeleted(UBound(toBeDeleted) - 1) = nqTempFile2
                End If
            Else
                MsgBox("No topics found.", MsgBoxStyle.OkOnly, "Help")
            End If

        End If
    End Sub

    Private Sub SearchText_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SearchText.KeyUp
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

    End Sub
    Private Sub tbToolBar_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbToolbar_Back.Click, _tbToolbar_Forward.Click, _tbToolbar_Home.Click, _tbToolbar_Index.Click, _tbToolbar_Read.Click, _tbToolbar_Pause.Click, _tbToolbar_Print.Click, _tbToolbar_Bigger.Click, _tbToolbar_Smaller.Click, _tbToolbar_SwitchToK3000.Click, _tbToolbar_ReadSeperator.Click, _tbToolbar_Seperator2.Click, _tbToolbar_Seperator3.Click, _tbToolbar_Seperator4.Click
        Dim Button As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripItem)
        ' Any runtime error in the actions below is skipped and execution goes on with the next
        ' line.
        On Error Resume Next
        Dim cleanHelpFile As String = Replace(HelpFile, """", "")

        ' Dispatch is by control name; the separators are wired to this handler but match no case.
        Select Case (Button.Name)
            Case "_tbToolbar_Back"
                HTMLCtrl.GoBack()
            Case "_tbToolbar_Forward"
                HTMLCtrl.GoForward()
            Case "_tbToolbar_Home"
                Dim phUrl As String = Replace(HomeURL, """", "")
                HTMLCtrl.Navigate("ms-its:" & cleanHelpFile & "::/" & phUrl)
            Case "_tbToolbar_Index"
                Dim phUrl As String = Replace(IndexURL, """", "")
                HTMLCtrl.Navigate("ms-its:" & cleanHelpFile & "::/" & phUrl)
            Case "_tbToolbar_Read"
                HTMLCtrl.ReadFromCursor()
                _tbToolbar_Read.Visible = False
                _tbToolbar_Pause.Visible = True
            Case "_tbToolbar_Pause"
                HTMLCtrl.ShutUp()
            Case "_tbToolbar_Print"
                HTMLCtrl.PrintDoc()
            Case "_tbToolbar_Bigger"
                Bigger()
            Case "_tbToolbar_Smaller"
                Smaller()
            ' Unlike the keyboard path, the toolbar path stops speech before switching.
            Case "_tbToolbar_SwitchToK3000"
                HTMLCtrl.ShutUp()
                SwitchToK3000()
        End Select
    End Sub
    ''' <summary>
    ''' Acts only while the button is enabled. With range 0 to 4 and zoom 3 it sets zoom 4, disables
    ''' Bigger and enables Smaller.
    ''' </summary>
    Private Sub Bigger()
        If _tbToolbar_Bigger.Enabled Then
            HTMLCtrl.Zoom = CShort(HTMLCtrl.Zoom + 1)
            If HTMLCtrl.Zoom = MaxZoom Then _tbToolbar_Bigger.Enabled = False
            _tbToolbar_Smaller.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Mirrors Bigger: it steps down by one, disables Smaller at MinZoom and re-enables Bigger.
    ''' </summary>
    Private Sub Smaller()
        If _tbToolbar_Smaller.Enabled Then
            HTMLCtrl.Zoom = CShort(HTMLCtrl.Zoom - 1)
            If HTMLCtrl.Zoom = MinZoom Then _tbToolbar_Smaller.Enabled = False
            _tbToolbar_Bigger.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Called by the toolbar button and by the shortcut with modifier value 4 and key K.
    ''' </summary>
    Private Sub SwitchToK3000()
        Dim p As Process = New Process, x
        ' Only the first process whose main window title contains "Welnemex 3000" is brought
        ' forward. If none matches, nothing happens.
        For Each x In Process.GetProcesses(".")
            p = CType(x, System.Diagnostics.Process)
            If p.MainWindowTitle.Contains("Welnemex 3000") Then
                ' The window handle is narrowed to a 32-bit integer for the foreground call.
                SetForegroundWindow(CInt(p.MainWindowHandle))
                Exit Sub
            End If
        Next x
    End Sub

End Class
