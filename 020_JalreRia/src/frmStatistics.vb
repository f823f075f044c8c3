' Implements the statistics view of a speaking calculator. Digits are typed into a read-only
' display, Add stores the typed value in one of two list views, and Run computes summary
' statistics over the first list, writes them to Result.txt in the temp directory and shows
' frmStatResult. The typed value lives in strNewValue, while boolDecimal and strLastOpType record
' what the last keystroke did, so the next digit, decimal, sign or backspace knows whether to
' append to the value or start a new one. The buttons and check boxes speak through modTTSApp when
' focused, repeat themselves on F7 and speak help on F1. The form-level KeyDown maps letters and
' digits onto the buttons, and values can also be imported from a text file into whichever list
' cbUseList2 selects.
Option Explicit On

Imports System.IO

Friend Class frmStatistics
    Inherits JalreRia.frmCalculatorBase

    'Statistics related Variables
    Private cmdDigitList As New List(Of Button)
    ''' <summary>
    ''' Text of the value typed so far, as the display shows it. Reset_Renamed sets it to "0",
    ''' Calculate's error path sets it to "E", and Add leaves it unchanged after storing it.
    ''' </summary>
    Private strNewValue As String
    ''' <summary>
    ''' True once strNewValue holds a decimal separator, so later decimal presses change nothing.
    ''' Backspacing over the separator clears it again.
    ''' </summary>
    Private boolDecimal As Boolean
    ''' <summary>
    ''' Kind of the last keystroke. This form sets "num", "decimal", "backspace", "uop", "CE",
    ''' "equal", and "" on reset. Digit and decimal presses start a new value after "equal" or
    ''' "uop", and Backspace acts only after a digit, decimal, sign or another backspace.
    ''' </summary>
    Private strLastOpType As String
    ''' <summary>
    ''' Set by the form's KeyDown just before it moves focus to cmdAdd, so that cmdAdd_Enter skips
    ''' speaking its caption once. cmdAdd_Enter clears it again.
    ''' </summary>
    Private boolSilentEqual As Boolean
    ''' <summary>
    ''' Chooses between two announcements: Load speaks a greeting message when it is True, and app
    ''' activation speaks the window title when it is False.
    ''' </summary>
    Private boolFirstTime As Boolean
    ''' <summary>
    ''' Values that Calculate keeps, stored 1-based in Data(1..Count) and sorted in place; slot 0 is
    ''' not used.
    ''' </summary>
    Private Data() As Double
    Private Data2() As Double
    ''' <summary>
    ''' True only while ImportData has the open-file dialog on screen. NotifyKeyDown returns at once
    ''' while it is set, so keys typed in the dialog are never suppressed.
    ''' </summary>
    Private boolInDialog As Boolean
    ''' <summary>
    ''' Passed as the Flags of FSFileDlg in ImportData.
    ''' </summary>
    Private Const OFN_HIDEREADONLY As Integer = 4

    ''' <summary>
    ''' Hooks one digit button to the shared click, focus and key handlers and appends it to
    ''' cmdDigitList. The order of calls decides each button's index, which the handlers read back
    ''' as the digit.
    ''' </summary>
    Private Sub AddToDigitListWithHandler(ByRef btn As Button)
        'Replace removed control array functionality
        AddHandler btn.Click, AddressOf cmdDigitList_Click
        AddHandler btn.Enter, AddressOf cmdDigitList_Enter
        AddHandler btn.KeyDown, AddressOf cmdDigitList_KeyDown

        ' The list position is the only link from button to digit. The shared handlers find the
        ' sender with IndexOf, and the form's KeyDown goes the other way with KeyCode - Keys.D0,
        ' so the buttons must be added 0 through 9 in order.
        cmdDigitList.Add(btn)
    End Sub


    ''' <summary>
    ''' Speaks the check box's label message followed by one of two state messages, depending on
    ''' whether the box is unchecked or checked. Enter and F7 call it directly to re-announce the
    ''' state without changing it.
    ''' </summary>
    Private Sub cbIgnoreZero_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbIgnoreZero.CheckStateChanged
        Dim strTemp As String

        ' Returns without speaking while the base form reports that it is still initializing.
        If IsInitializing Then Exit Sub

        If cbIgnoreZero.CheckState = CheckState.Unchecked Then
            strTemp = modUtlApp.GetMsg(1138) & " " & modUtlApp.GetMsg(1135)
            modTTSApp.SpeakMessage(strTemp)
        Else
            strTemp = modUtlApp.GetMsg(1138) & " " & modUtlApp.GetMsg(1134)
            modTTSApp.SpeakMessage(strTemp)
        End If
    End Sub

    ''' <summary>
    ''' Reuses the change handler, so moving focus to the box speaks its current state and leaves
    ''' the state as it was.
    ''' </summary>
    Private Sub cbIgnoreZero_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbIgnoreZero.Enter
        cbIgnoreZero_CheckStateChanged(cbIgnoreZero, New System.EventArgs())
    End Sub

    Private Sub cbIgnoreZero_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbIgnoreZero.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        ' F1 speaks help for the check box, and F7 re-announces its state through the change
        ' handler.
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1139))
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            cbIgnoreZero_CheckStateChanged(cbIgnoreZero, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Turns speech on or off for the whole form through the shared boolDontSpeak flag and speaks
    ''' the new state.
    ''' </summary>
    Private Sub cbSpeak_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpeak.CheckStateChanged
        Dim strTemp As String

        If IsInitializing Then Exit Sub

        ' When speech is turned off, the state is spoken first, before the voice is destroyed
        ' further down. The user still hears the last announcement.
        If cbSpeak.CheckState = CheckState.Unchecked Then
            strTemp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1135)
            modTTSApp.SpeakMessage(strTemp)
            boolDontSpeak = True
        Else
            ' When speech is turned on, only the text is built here. It is spoken after SetupVoice
            ' further down, because there is no voice to speak with until then.
            strTemp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1134)
            boolDontSpeak = False
        End If

        ' SetupVoice has to come before VoiceControls, which hands objVoice and objReferee to the
        ' list boxes. In the other branch, SilenceControls detaches them from the list boxes
        ' before DestroyVoice runs.
        If Not boolDontSpeak Then
            SetupVoice(strVoiceName, strVoiceManuf, strVoiceProduct, intVoiceLang)
            VoiceControls()
            modTTSApp.SpeakMessage(strTemp)
        Else
            SilenceControls()
            DestroyVoice()
        End If
    End Sub

    ''' <summary>
    ''' Announces the speech state on focus without touching the voice, so focusing the box never
    ''' turns speech on or off.
    ''' </summary>
    Private Sub cbSpeak_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpeak.Enter
        Dim strTemp As String

        If cbSpeak.CheckState = CheckState.Unchecked Then
            strTemp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1135)
            modTTSApp.SpeakMessage(strTemp)
        Else
            strTemp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1134)
            modTTSApp.SpeakMessage(strTemp)
        End If

    End Sub

    ''' <summary>
    ''' F1 speaks help. F7 builds the same state announcement that the Enter handler speaks.
    ''' </summary>
    Private Sub cbSpeak_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbSpeak.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim strTemp As String

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            strTemp = modUtlApp.GetMsg(1603)
            modTTSApp.SpeakMessage(strTemp)
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            If cbSpeak.CheckState = CheckState.Unchecked Then
                strTemp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1135)
                modTTSApp.SpeakMessage(strTemp)
            Else
                strTemp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1134)
                modTTSApp.SpeakMessage(strTemp)
            End If
        End If
    End Sub

    Private Sub cbUseList2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbUseList2.CheckStateChanged
        Dim strTemp As String

        If IsInitializing Then Exit Sub

        If cbUseList2.CheckState = CheckState.Unchecked Then
            strTemp = modUtlApp.GetMsg(1141) & " " & modUtlApp.GetMsg(1135)
            modTTSApp.SpeakMessage(strTemp)
        Else
            strTemp = modUtlApp.GetMsg(1141) & " " & modUtlApp.GetMsg(1134)
            modTTSApp.SpeakMessage(strTemp)
        End If
    End Sub

    Private Sub cbUseList2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbUseList2.Enter
        cbUseList2_CheckStateChanged(cbUseList2, New System.EventArgs())
    End Sub

    Private Sub cbUseList2_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbUseList2.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1142))
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            cbUseList2_CheckStateChanged(cbUseList2, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Deletes the last typed character. After Add, Clear, Remove, Run or CE, the strLastOpType
    ''' guard makes it return without speaking or changing anything.
    ''' </summary>
    Private Sub cmdBackspace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackspace.Click
        If strLastOpType <> "backspace" And strLastOpType <> "num" And strLastOpType <> "decimal" And strLastOpType <> "uop" Then Exit Sub

        ' Speaks the character about to go. When that character is the decimal separator shown on
        ' cmdDecimal, the spoken word for the decimal key is used instead.
        Dim strTemp As String = Strings.Right(strNewValue, 1)
        If strTemp = modUtlApp.GetMsg(1081) Then strTemp = modUtlApp.GetMsg(1073)
        modTTSApp.SpeakMessage(strTemp)

        If strLastOpType <> "backspace" And strLastOpType <> "num" And strLastOpType <> "decimal" And strLastOpType <> "uop" Then Exit Sub

        Dim intLen As Short = CShort(Len(strNewValue))

        ' A single character, or a minus sign with one digit, collapses to "0" instead of leaving
        ' an empty or bare "-" value. For example, "7" and "-7" both become "0", while "12.5"
        ' becomes "12.".
        If intLen <= 1 Or (intLen = 2 And Strings.Left(strNewValue, 1) = "-") Then
            strNewValue = "0"
        Else
            ' Removing the separator allows a decimal again: "3." becomes "3" with boolDecimal
            ' False.
            If Strings.Right(strNewValue, 1) = modUtlApp.GetMsg(1081) Then boolDecimal = False
            strNewValue = Strings.Left(strNewValue, intLen - 1)
        End If

        txtDisplay.Text = strNewValue
        strLastOpType = "backspace"
    End Sub

    Private Sub cmdBackspace_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackspace.Enter
        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1082))
    End Sub

    ''' <summary>
    ''' F1 speaks help for Backspace and F7 repeats its name. The same pattern is used for CE, the
    ''' decimal key, the sign key and the list buttons below.
    ''' </summary>
    Private Sub cmdBackspace_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdBackspace.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1076))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1082))
        End If
    End Sub

    Private Sub cmdCE_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCE.Enter
        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1077))
    End Sub

    Private Sub cmdCE_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdCE.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1078))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1077))
        End If
    End Sub

    ''' <summary>
    ''' Empties only the list that cbUseList2 currently selects and speaks the matching
    ''' confirmation.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        cmdClear.Focus()

        If cbUseList2.CheckState = CheckState.Checked Then
            lvwData2.Items.Clear()
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1435))
        Else
            lvwData.Items.Clear()
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1407))
        End If

        ' Marking the step as "equal" makes the next digit start a new value instead of appending,
        ' and stops Backspace from acting.
        strLastOpType = "equal"
    End Sub

    Private Sub cmdClear_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Enter
        ' Speaks the button's caption text rather than a fixed message, so focus reads whatever
        ' LoadControlCaptions put on the button.
        Dim str As String = cmdClear.Text
        modTTSApp.SpeakMessage(str)
    End Sub

    Private Sub cmdClear_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdClear.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim str As String

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1408))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            str = cmdClear.Text
            modTTSApp.SpeakMessage(str)
        End If
    End Sub

    Private Sub cmdDecimal_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdDecimal.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1074))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1073))
        End If
    End Sub

    ''' <summary>
    ''' Focus handler shared by all ten digit buttons. It finds the sender's position in
    ''' cmdDigitList and speaks that button's caption.
    ''' </summary>
    Public Sub cmdDigitList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = CShort(cmdDigitList.IndexOf(CType(eventSender, Button)))

        Dim btn As Button = cmdDigitList(Index)

        'Need to store the old value in a string or else the accessibility properties get reset by the change
        Dim str As String = btn.Text
        modTTSApp.SpeakMessage(str)
        btn.Text = str
    End Sub

    ''' <summary>
    ''' F1 speaks a single help message shared by every digit button, and F7 repeats the pressed
    ''' button's caption.
    ''' </summary>
    Public Sub cmdDigitList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim Index As Short = CShort(cmdDigitList.IndexOf(CType(eventSender, Button)))

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1066))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            Dim btn As Button = cmdDigitList(Index)

            'Need to store the old value in a string or else the accessibility properties get reset by the change
            Dim str As String = btn.Text
            modTTSApp.SpeakMessage(str)
            btn.Text = str
        End If
    End Sub

    ''' <summary>
    ''' Speaks the caption on ordinary focus changes, but stays silent once after the form's KeyDown
    ''' has moved focus here after a keystroke. Clearing the flag either way makes the next Tab onto
    ''' the button speak again.
    ''' </summary>
    Private Sub cmdAdd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Enter
        If boolSilentEqual = False Then
            Dim str As String = cmdAdd.Text
            modTTSApp.SpeakMessage(str)
        End If
        boolSilentEqual = False
    End Sub

    Private Sub cmdAdd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdAdd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim str As String

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1402))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            str = cmdAdd.Text
            modTTSApp.SpeakMessage(str)
        End If
    End Sub

    ''' <summary>
    ''' Removes the focused item from the list that cbUseList2 selects and speaks the item's value
    ''' first. This relies on the list having a FocusedItem whenever it holds items, which Add and
    ''' PopulateDataList ensure by focusing the first item.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        cmdRemove.Focus()

        If cbUseList2.CheckState = CheckState.Checked Then
            If lvwData2.Items.Count > 0 Then
                Dim str As String = modTTSApp.DisplaySpeech(lvwData2.FocusedItem.Text)
                modTTSApp.SpeakMessage(modTTSApp.InsertAtWildCard(modUtlApp.GetMsg(1434), str))
                lvwData2.Items.RemoveAt(lvwData2.FocusedItem.Index)
            Else
                ' An empty list speaks the list-empty message for list 2 instead of removing
                ' anything; the other branch does the same for the first list.
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1431))
            End If
        Else
            If lvwData.Items.Count > 0 Then
                Dim str As String = modTTSApp.DisplaySpeech(lvwData.FocusedItem.Text)
                modTTSApp.SpeakMessage(modTTSApp.InsertAtWildCard(modUtlApp.GetMsg(1404), str))
                lvwData.Items.RemoveAt(lvwData.FocusedItem.Index)
            Else
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1411))
            End If
        End If

        strLastOpType = "equal"
    End Sub

    Private Sub cmdRemove_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Enter
        Dim str As String = cmdRemove.Text
        modTTSApp.SpeakMessage(str)
    End Sub

    Private Sub cmdRemove_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdRemove.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim str As String

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1405))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            str = cmdRemove.Text
            modTTSApp.SpeakMessage(str)
        End If
    End Sub

    ''' <summary>
    ''' Calculate reads only lvwData, so Run does nothing while the first list is empty, even if the
    ''' second list holds values.
    ''' </summary>
    Private Sub cmdRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRun.Click
        cmdRun.Focus()

        ' frmStatResult is shown after Calculate has written the result file. It is shown whenever
        ' the first list had values, including when Calculate took its error path.
        If lvwData.Items.Count > 0 Then
            Calculate()
            frmStatResult.Show()
        End If

        strLastOpType = "equal"
    End Sub

    Private Sub cmdRun_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRun.Enter
        Dim str As String = cmdRun.Text
        modTTSApp.SpeakMessage(str)
    End Sub

    Private Sub cmdRun_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdRun.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim str As String

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1410))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            str = cmdRun.Text
            modTTSApp.SpeakMessage(str)
        End If
    End Sub

    Private Sub cmdSign_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSign.Enter
        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1002))
    End Sub

    Private Sub cmdSign_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdSign.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1003))
        End If

        If KeyCode = System.Windows.Forms.Keys.F7 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1002))
        End If
    End Sub

    ''' <summary>
    ''' Keyboard dispatcher for the whole form. It filters out keys that belong to the focused
    ''' control, then maps Ctrl shortcuts to focus changes and plain keys to button clicks. Most
    ''' button shortcuts end by moving focus to cmdAdd silently.
    ''' </summary>
    Private Sub frmStatistics_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        ' F2 repeats the last spoken message and stops here.
        If KeyCode = System.Windows.Forms.Keys.F2 And (Shift And System.Windows.Forms.Keys.Shift) = 0 Then
            modTTSApp.SpeakMessage(modTTSApp.strLastMessage)
            Exit Sub
        End If


        ' The other function keys are left to the focused control's own F1 and F7 handlers.
        ' Returning here keeps focus from jumping to cmdAdd.
        If (KeyCode >= System.Windows.Forms.Keys.F1) And (KeyCode <= System.Windows.Forms.Keys.F9) Then
            Exit Sub
        End If

        ' A lone Shift press returns here, so it doesn't fall through to the focus move at the
        ' end; the Ctrl test below does the same for Control.
        If KeyCode = System.Windows.Forms.Keys.ShiftKey And Shift = &H1 Then Exit Sub

        ' Arrow, Home and End keys are left to the lists and other controls for navigation.
        ' Returning here keeps focus from moving to cmdAdd.
        If (KeyCode = System.Windows.Forms.Keys.Left) Or (KeyCode = System.Windows.Forms.Keys.Right) Or _
            (KeyCode = System.Windows.Forms.Keys.Home) Or (KeyCode = System.Windows.Forms.Keys.End) Or _
            (KeyCode = System.Windows.Forms.Keys.Up) Or (KeyCode = System.Windows.Forms.Keys.Down) Then
            Exit Sub
        End If

        ' Space is left to the check boxes, which toggle themselves.
        If KeyCode = System.Windows.Forms.Keys.Space Then Exit Sub

        ' A lone Control press returns here, so it doesn't fall through to the focus move at the
        ' end.
        If KeyCode = System.Windows.Forms.Keys.ControlKey And Shift = &H2 Then Exit Sub

        ' In the Ctrl cases below, Keys.X And (Shift = 2) is a bitwise And with a Boolean. True is
        ' -1 with all bits set, so the expression equals the key code when Control alone is held
        ' and 0 otherwise. Each of those cases therefore matches only Ctrl plus its letter.
        Select Case KeyCode
            Case System.Windows.Forms.Keys.V And (Shift = 2)
                'UPGRADE_WARNING: Form method frmStatistics.txtDisplay.SetFocus changed to frmStatistics.txtDisplay.Focus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                txtDisplay.Focus()
                Exit Sub
            Case System.Windows.Forms.Keys.D And (Shift = 2)
                'UPGRADE_WARNING: Form method frmStatistics.lvwData.SetFocus changed to frmStatistics.lvwData.Focus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                lvwData.Focus()
                Exit Sub
            Case System.Windows.Forms.Keys.T And (Shift = 2)
                'UPGRADE_WARNING: Form method frmStatistics.lvwData2.SetFocus changed to frmStatistics.lvwData2.Focus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                lvwData2.Focus()
                Exit Sub
            Case System.Windows.Forms.Keys.Z And (Shift = 2)
                'UPGRADE_WARNING: Form method frmStatistics.cbIgnoreZero.SetFocus changed to frmStatistics.cbIgnoreZero.Focus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                cbIgnoreZero.Focus()
                Exit Sub
            Case System.Windows.Forms.Keys.U And (Shift = 2)
                'UPGRADE_WARNING: Form method frmStatistics.cbUseList2.SetFocus changed to frmStatistics.cbUseList2.Focus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                cbUseList2.Focus()
                Exit Sub
            ' By precedence this reads D0 To (D9 And (Shift = 0)). With no modifier the range is
            ' D0 to D9. With any modifier the upper bound becomes 0 and the range is empty, so
            ' Shift plus a digit types nothing. Keys.D7 - Keys.D0 = 7 picks _cmdDigit_7.
            Case System.Windows.Forms.Keys.D0 To System.Windows.Forms.Keys.D9 And (Shift = 0)
                cmdDigitList_Click(cmdDigitList(KeyCode - Keys.D0), New System.EventArgs())
            ' Keypad digits carry no modifier check. Their offset from NumPad0 picks the button in
            ' the same way.
            Case System.Windows.Forms.Keys.NumPad0 To System.Windows.Forms.Keys.NumPad9
                cmdDigitList_Click(cmdDigitList(KeyCode - Keys.NumPad0), New System.EventArgs())
            ' Plain A adds the typed value. Returning here skips the focus move below, so focus
            ' stays where it was.
            Case System.Windows.Forms.Keys.A
                cmdAdd_Click(cmdAdd, New System.EventArgs())
                Exit Sub
            Case System.Windows.Forms.Keys.R
                cmdRemove_Click(cmdRemove, New System.EventArgs())
            Case System.Windows.Forms.Keys.L
                cmdClear_Click(cmdClear, New System.EventArgs())
            ' Plain U runs the statistics. Ctrl+U has already been taken by the case above that
            ' focuses cbUseList2.
            Case System.Windows.Forms.Keys.U
                cmdRun_Click(cmdRun, New System.EventArgs())
            Case System.Windows.Forms.Keys.Decimal, System.Windows.Forms.Keys.OemPeriod
                cmdDecimal_Click(cmdDecimal, New System.EventArgs())
            Case System.Windows.Forms.Keys.M
                cmdSign_Click(cmdSign, New System.EventArgs())
            ' Delete and Escape both clear only the typed entry. The lists are left as they are.
            Case System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Escape
                cmdCE_Click(cmdCE, New System.EventArgs())
            Case System.Windows.Forms.Keys.Back
                cmdBackspace_Click(cmdBackspace, New System.EventArgs())
                Exit Sub
        End Select

        ' Reached by the button shortcuts that have no Exit Sub of their own and by any unmatched
        ' key. Focus moves to cmdAdd so the Add button is ready, and the flag keeps cmdAdd_Enter
        ' from speaking its caption over the keystroke's own announcement.
        boolSilentEqual = True
        'UPGRADE_WARNING: Form method frmStatistics.cmdAdd.SetFocus changed to frmStatistics.cmdAdd.Focus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        cmdAdd.Focus()

    End Sub

    ''' <summary>
    ''' Speaks the window title when the application is activated, unless boolFirstTime is set.
    ''' </summary>
    Private Sub AppSpy_AppActivated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AppSpy.AppActivated
        'UPGRADE_WARNING: Couldn't resolve default property of object Window.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If boolFirstTime = False Then modTTSApp.SpeakMessage(Me.Text)
    End Sub

    Private Sub frmStatistics_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        ' Passes three specific key codes to AnnounceKeyState when the key is released.
        If KeyCode = 144 Or KeyCode = 20 Or KeyCode = 145 Then AnnounceKeyState(KeyCode)
    End Sub

    ''' <summary>
    ''' Builds cmdDigitList from the ten designer buttons in ascending order, so that index n always
    ''' holds the button for digit n.
    ''' </summary>
    Private Sub InitializeButtonList()
        'Replace removed control array functionality
        AddToDigitListWithHandler(Me._cmdDigit_0)
        AddToDigitListWithHandler(Me._cmdDigit_1)
        AddToDigitListWithHandler(Me._cmdDigit_2)
        AddToDigitListWithHandler(Me._cmdDigit_3)
        AddToDigitListWithHandler(Me._cmdDigit_4)
        AddToDigitListWithHandler(Me._cmdDigit_5)
        AddToDigitListWithHandler(Me._cmdDigit_6)
        AddToDigitListWithHandler(Me._cmdDigit_7)
        AddToDigitListWithHandler(Me._cmdDigit_8)
        AddToDigitListWithHandler(Me._cmdDigit_9)
    End Sub

    ''' <summary>
    ''' Prepares the form before it is shown. Digit buttons, captions and list columns come first,
    ''' then the voice if speech is on. The form then registers with frmCTLApp for key notification,
    ''' resets the display and announces this view.
    ''' </summary>
    Private Sub frmStatistics_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        frmCTLApp.babel.InjectBoundsIntoWinForm(Me)

        ' Must run before any keystroke can reach cmdDigitList, because the KeyDown dispatcher
        ' indexes into it.
        InitializeButtonList()
        InitializeMenuHoverEventHandlers(Me)

        Me.boolSilentEqual = False

        LoadMenuCaptions()
        LoadControlCaptions()

        ' Each list gets one untitled column 71 pixels wide, which holds the value text.
        Me.lvwData.Columns.Clear()
        Me.lvwData.Columns.Add("", "", 71)

        Me.lvwData2.Columns.Clear()
        Me.lvwData2.Columns.Add("", "", 71)

        'Initialize the Invert Keypad Checkbox to match our current saved settings
        InitializeInvertKeypad()

        'Initializes the speech settings to the system default voice
        'Load the voice settings if speech is enabled
        If Not boolDontSpeak Then
            ' The voice is set up only when speech is enabled. VoiceControls then attaches it to
            ' the speaking list boxes.
            SetupVoice(strVoiceName, strVoiceManuf, strVoiceProduct, intVoiceLang)

            'Set all the controls with the voice
            VoiceControls()
        End If

        ' Registers the form so frmCTLApp calls NotifyKeyDown. FormClosed clears this again.
        frmCTLApp.NotifyOnKeyDown = Me

        If boolFirstTime Then modTTSApp.SpeakMessage(modUtlApp.GetMsg(101))

        'Disable the Display so it can'be changed by Keyboard.
        'Use the Number buttons to change the value.
        txtDisplay.ReadOnly = True

        'Reset the Calculator
        Reset_Renamed()

        ' Reset_Renamed leaves the display empty, so "0" is shown here. The first digit then finds
        ' "0" in the display and replaces it instead of appending.
        txtDisplay.Text = "0"
        ' The check box is made to match the stored speech setting. Whether its change handler
        ' speaks during this assignment depends on IsInitializing.
        If boolDontSpeak Then
            cbSpeak.CheckState = CheckState.Unchecked
        Else
            cbSpeak.CheckState = CheckState.Checked
        End If

        'Announce the current view
        intCalcView = 1
        ' intCalcView is set to 1 for this view just above; the menu handlers set 0, 2 or 3 before
        ' closing to switch views.
        modTTSApp.QueueMessage(modUtlApp.GetMsg(305))

        ' Cleared so that a later close without a view switch still reaches RestoreApp.
        boolSwitchingView = False
    End Sub

    Private Sub LoadMenuCaptions()
        ' The window title joins the application name message with the view name message that Load
        ' also queues as its announcement.
        Me.Text = modUtlApp.GetMsg(100) & " " & modUtlApp.GetMsg(305)
        mnFile.Text = modUtlApp.GetMsg(300)
        mnImport.Text = modUtlApp.GetMsg(302)
        mnFileExit.Text = modUtlApp.GetMsg(303)
        mnView.Text = modUtlApp.GetMsg(301)
        mnSci.Text = modUtlApp.GetMsg(304)
        mnSta.Text = modUtlApp.GetMsg(305)
        mnStd.Text = modUtlApp.GetMsg(306)
        mnBsn.Text = modUtlApp.GetMsg(307)
        mnHelp.Text = modUtlApp.GetMsg(350)
        mnHelpAbout.Text = modUtlApp.GetMsg(351)
        mnHotKey.Text = modUtlApp.GetMsg(352)
    End Sub

    Private Sub LoadControlCaptions()
        cmdBackspace.Text = modUtlApp.GetMsg(1075)
        cmdDecimal.Text = modUtlApp.GetMsg(1081)
        cmdAdd.Text = modUtlApp.GetMsg(1400)
        cmdRemove.Text = modUtlApp.GetMsg(1403)
        cmdClear.Text = modUtlApp.GetMsg(1406)
        cmdRun.Text = modUtlApp.GetMsg(1409)
        cbIgnoreZero.Text = modUtlApp.GetMsg(1140)
        cbUseList2.Text = modUtlApp.GetMsg(1143)
        cbSpeak.Text = modUtlApp.GetMsg(1604)
        cbInvertKeypad.Text = modUtlApp.GetMsg(3031)
    End Sub

    ''' <summary>
    ''' Attaches the form's voice, referee and message base to each LoudListBox. Only controls
    ''' directly in Me.Controls are visited, so a list placed inside a container would be skipped.
    ''' </summary>
    Private Sub VoiceControls()
        Dim objControlLoop As System.Windows.Forms.Control
        Dim MsgBase As Short

        'Get the base message # for this form
        MsgBase = CShort(modUtlApp.GetMsg(99))

        For Each objControlLoop In Me.Controls
            If TypeOf objControlLoop Is LoudControls.LoudListBox Then
                CType(objControlLoop, LoudControls.LoudListBox).MsgBase = MsgBase
                CType(objControlLoop, LoudControls.LoudListBox).SetVoice(objVoice)
                CType(objControlLoop, LoudControls.LoudListBox).SetReferee(objReferee)
                CType(objControlLoop, LoudControls.LoudListBox).Quiescent = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reverses VoiceControls: it detaches voice and referee and sets the list boxes quiescent.
    ''' Callers run it before DestroyVoice.
    ''' </summary>
    Private Sub SilenceControls()
        Dim objControlLoop As System.Windows.Forms.Control

        For Each objControlLoop In Me.Controls
            If TypeOf objControlLoop Is LoudControls.LoudListBox Then
                CType(objControlLoop, LoudControls.LoudListBox).SetVoice(Nothing)
                CType(objControlLoop, LoudControls.LoudListBox).SetReferee(Nothing)
                CType(objControlLoop, LoudControls.LoudListBox).Quiescent = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves settings, stops key notification, silences and destroys the voice, and closes
    ''' frmCTLApp.
    ''' </summary>
    Private Sub frmStatistics_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaveCalcSettings()
        frmCTLApp.NotifyOnKeyDown = Nothing
        SilenceControls()
        DestroyVoice()
        frmCTLApp.Close()
        ' The view-switch menu handlers set boolSwitchingView before closing, so RestoreApp runs
        ' only when the form closes for any other reason.
        If boolSwitchingView = False Then
            RestoreApp("Welnemex 3000 ")
        End If
    End Sub

    ''' <summary>
    ''' Called by frmCTLApp for each key press. Setting the ByRef boolSuppress to True asks the
    ''' caller to drop the key.
    ''' </summary>
    Public Sub NotifyKeyDown(ByRef KeyCode As Short, ByRef Shift As Short, ByRef boolSuppress As Boolean)
        ' While the import dialog is open, keys are left alone entirely.
        If boolInDialog = True Then Exit Sub

        ' Space is suppressed on check boxes. A box still toggles when the key is released, and its
        ' CheckStateChanged announces it.
        If KeyCode = Keys.Space And TypeOf Me.ActiveControl Is CheckBox Then
            boolSuppress = True
        End If
    End Sub

    ''' <summary>
    ''' Clears only the typed entry back to "0" and drops the decimal state; the lists keep their
    ''' values.
    ''' </summary>
    Private Sub cmdCE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCE.Click
        cmdCE.Focus()
        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1077))
        strNewValue = "0"
        boolDecimal = False
        txtDisplay.Text = strNewValue
        strLastOpType = "CE"
    End Sub

    ''' <summary>
    ''' Appends the decimal separator to the typed value. If a new value has to start first, the
    ''' result is "0." instead.
    ''' </summary>
    Private Sub cmdDecimal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDecimal.Click
        cmdDecimal.Focus()

        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1073))
        ' The key is spoken before this check, so a second press is announced but changes nothing.
        If boolDecimal Then Exit Sub

        ' A display showing "0" restarts the value from "0", so the separator yields "0." and not
        ' a stale value.
        If txtDisplay.Text = "0" Then strNewValue = "0"

        ' After Add, Run or a sign change, or after the error value "E", the decimal starts a
        ' fresh "0.".
        If strLastOpType = "equal" Or strLastOpType = "uop" Or strLastOpType = "memory" Or strNewValue = "E" Then
            Reset_Renamed()
            strNewValue = "0"
        End If

        ' The separator is appended only once, so a repeated decimal step can't double it.
        If strLastOpType <> "decimal" Then
            strNewValue = strNewValue & modUtlApp.GetMsg(1081)
        End If

        txtDisplay.Text = strNewValue
        boolDecimal = True
        strLastOpType = "decimal"
    End Sub

    Private Sub cmdDecimal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDecimal.Enter
        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1073))
    End Sub

    ''' <summary>
    ''' Appends the pressed digit to the typed value, or starts a new value when the previous step
    ''' ended one.
    ''' </summary>
    Public Sub cmdDigitList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'Index identifies the number that is clicked.
        Dim Index As Short = CShort(cmdDigitList.IndexOf(CType(eventSender, Button)))
        cmdDigitList(Index).Focus()

        'Need to store the old value in a string or else the accessibility properties get reset by the change
        Dim btn As Button = cmdDigitList(Index)
        Dim str As String = btn.Text

        modTTSApp.SpeakMessage(str)
        btn.Text = str

        'Handle the case where a number is pressed after a equal sign is pressed - reset
        If (strLastOpType = "equal" Or strLastOpType = "uop" Or txtDisplay.Text = "E") Then
            Reset_Renamed()
            strNewValue = ""
        End If

        'strNewValue is what is displayed so far in the display.
        If strLastOpType = "biop" Then
            strNewValue = cmdDigitList(Index).Text
        Else
            'Handle the leading zero case
            If boolDecimal = False And txtDisplay.Text = "0" Then strNewValue = ""
            strNewValue = strNewValue & cmdDigitList(Index).Text
        End If

        txtDisplay.Text = strNewValue

        strLastOpType = "num"
    End Sub

    ''' <summary>
    ''' Negates the typed value by parsing it with CDbl and converting it back with CStr: "12"
    ''' becomes "-12" and "-3.5" becomes "3.5". The error value "E" is left as it is.
    ''' </summary>
    Private Sub cmdSign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSign.Click
        boolDecimal = False
        If strNewValue <> "E" Then strNewValue = CStr(-1 * CDbl(strNewValue))
        txtDisplay.Text = strNewValue

        ' "uop" makes the next digit or decimal start a new value instead of extending the negated
        ' one.
        strLastOpType = "uop"
        Dim str As String = modTTSApp.DisplaySpeech(strNewValue)

        modTTSApp.SpeakMessage(str)
    End Sub

    ''' <summary>
    ''' Stores the typed text, as it stands, in the list that cbUseList2 selects and speaks the
    ''' stored value.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        strLastOpType = "equal"
        boolDecimal = False

        ' Only the exact text "0" counts as zero here, and only while Ignore 0 is checked.
        If strNewValue = "0" And cbIgnoreZero.CheckState = CheckState.Checked Then
            modTTSApp.SpeakMessage("data points of Zero will be ignored")
        Else
            Dim str As String = modTTSApp.DisplaySpeech(strNewValue)
            If cbUseList2.CheckState = CheckState.Checked Then
                lvwData2.Items.Add(strNewValue)
                ' The first item added becomes the FocusedItem. Remove and the list's Enter
                ' announcement read FocusedItem and need one whenever the list has items.
                If lvwData2.Items.Count = 1 Then
                    lvwData2.FocusedItem = lvwData2.Items.Item(0)
                End If
                modTTSApp.SpeakMessage(modTTSApp.InsertAtWildCard(modUtlApp.GetMsg(1433), str))
            Else
                lvwData.Items.Add(strNewValue)
                If lvwData.Items.Count <= 1 Then
                    lvwData.FocusedItem = lvwData.Items.Item(0)
                End If
                modTTSApp.SpeakMessage(modTTSApp.InsertAtWildCard(modUtlApp.GetMsg(1401), str))
            End If

            ' The value is not cleared after adding, but "equal" makes the next digit start a new
            ' one.
            strLastOpType = "equal"
            boolDecimal = False
        End If
    End Sub

    ''' <summary>
    ''' Computes count, sum, mean, median, max, min, range, mode, sample and population variance and
    ''' deviation over the first list. When the second list has at least two values, it also
    ''' computes three further figures from them. Everything is written to Result.txt. Any runtime
    ''' error jumps to L0, which shows "E" in the display.
    ''' </summary>
    Private Sub Calculate()
        On Error GoTo L0
        Dim Count As Short

        Dim index As Short
        Dim MidCount As Short
        Dim KeptCount As Short

        Count = CShort(lvwData.Items.Count)
        ' Sized from the full list count, with indices 0 to Count, so there is always room for
        ' Data(1..KeptCount) even when nothing is skipped.
        ReDim Data(Count)

        Dim Sum, Sum2 As Double

        Sum = 0
        Sum2 = 0


        KeptCount = 0

        'Sum the data values and store them in the Data array
        For index = 0 To Count - 1
            ' A value is kept unless it is zero while Ignore 0 is checked. Kept values are packed
            ' into Data(1..KeptCount), so the zeros that were skipped never reach the sort.
            If CDbl(lvwData.Items(index).Text) <> 0 Or cbIgnoreZero.CheckState = CheckState.Unchecked Then

                'store in the data array
                KeptCount = CShort(KeptCount + 1)
                ' Sum and the sum of squares are gathered in the same pass for the mean and
                ' variance formulas below.
                Data(KeptCount) = CDbl(lvwData.Items(index).Text)
                Sum = Sum + Data(KeptCount)
                Sum2 = Sum2 + (Data(KeptCount) * Data(KeptCount))
            End If
        Next

        ' From here on, Count is the number of kept values. The mean, median, variance and the
        ' second-list proportions all divide by it.
        Count = KeptCount

        ' Find the anverage of the data set
        Dim Average As Double
        Average = Sum / Count

        'Sort the data in ascending order
        QuickSort(Data, 1, Count)

        'Find the median of the data set
        Dim TempVar As Short
        ' Data(1..Count) has just been sorted ascending. For Count = 4, MidCount = 2, and the
        ' median is the mean of Data(2) and Data(3). For Count = 5, MidCount = Fix(2.5) = 2, and
        ' the median is Data(3).
        TempVar = CShort(Count Mod 2)
        MidCount = CShort(Fix(Count / 2))
        Dim Median As Double
        If TempVar = 0 Then
            Median = ((Data(MidCount) + Data(MidCount + 1)) / 2)
        Else
            Median = Data(MidCount + 1)
        End If

        'Find the Range of the data set
        Dim Max, Min, Range As Double
        ' After the sort, the largest kept value sits at Data(Count) and the smallest at Data(1).
        Max = Data(Count)
        Min = Data(1)
        Range = Max - Min

        Dim Mode As String
        ' With fewer than two values there can be no repeat, so the no-mode message is used
        ' directly instead of calling CalcMode.
        If Count = 0 Or Count = 1 Then
            Mode = modUtlApp.GetMsg(1429)
        Else
            'Find the Mode of the data set
            Mode = CalcMode(Data, Count)
        End If

        Dim Varience, SampDev As Double
        Dim PopuVar, PopuDev As Double


        ' Find the varience and the standard deviation
        If Count <> 1 Then
            ' Uses the shortcut form (sum of squares minus sum squared over n). For 2, 4 and 6:
            ' Sum = 12 and Sum2 = 56, so 56 - 144/3 = 8. The sample variance is 8/2 = 4, giving a
            ' deviation of 2, and the population variance is 8/3.
            Varience = (Sum2 - (Sum * Sum) / Count) / (Count - 1)
            ' Abs keeps Sqrt from getting a tiny negative, which rounding in the subtraction can
            ' produce when the values are nearly equal.
            SampDev = System.Math.Sqrt(System.Math.Abs(Varience))

            PopuVar = (Sum2 - (Sum * Sum) / Count) / Count
            PopuDev = System.Math.Sqrt(System.Math.Abs(PopuVar))
        End If

        Dim Count2 As Short
        Dim CI, TCI, SDCM As Double
        Dim PBar As Double, QBar As Double
        Dim SumPQ As Double

        Count2 = CShort(lvwData2.Items.Count)

        ' Each second-list value divided by Count gives PBar, QBar is its complement, and SumPQ
        ' adds up PBar * QBar. For Count = 10 and values 5 and 8, that is 0.5 * 0.5 + 0.8 * 0.2 =
        ' 0.41. CI and TCI scale by Count2 / (Count2 - 1), and SDCM multiplies SampDev by Sqrt(1 -
        ' CI).
        If Count2 > 1 Then
            SumPQ = 0
            For index = 0 To Count2 - 1
                PBar = CDbl(lvwData2.Items(index).Text) / Count
                QBar = 1 - PBar
                SumPQ = SumPQ + (PBar * QBar)
            Next

            CI = (Count2 * (1 - (SumPQ / Varience))) / (Count2 - 1)
            TCI = (Count2 * (1 - (Average * (Count2 - Average)) / (Count2 * Varience))) / (Count2 - 1)
            SDCM = SampDev * System.Math.Sqrt(1 - CI)

        End If


        'Create a result file
        'UPGRADE_WARNING: 'FileOpen' has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36A-BD5127FA0CC0"'
        FileOpen(1, System.IO.Path.Combine(strTempDirPath, "Result.txt"), OpenMode.Output)
        'print result to the Result File
        PrintLine(1, modUtlApp.GetMsg(1416) & vbNewLine)
        ' Each entry is written as "label = value,". PrintLine adds its own line end after the
        ' vbNewLine, so entries are separated by blank lines. The file is opened as number 1 in
        ' Output mode, which replaces any earlier Result.txt.
        PrintLine(1, modUtlApp.GetMsg(1417) & " = " & CStr(Count) & "," & vbNewLine)
        PrintLine(1, modUtlApp.GetMsg(1418) & " = " & CStr(Sum) & "," & vbNewLine)
        PrintLine(1, modUtlApp.GetMsg(1419) & " = " & CStr(Average) & "," & vbNewLine)
        PrintLine(1, modUtlApp.GetMsg(1420) & " = " & CStr(Median) & "," & vbNewLine)
        PrintLine(1, modUtlApp.GetMsg(1421) & " = " & CStr(Max) & "," & vbNewLine)
        PrintLine(1, modUtlApp.GetMsg(1422) & " = " & CStr(Min) & "," & vbNewLine)
        PrintLine(1, modUtlApp.GetMsg(1423) & " = " & CStr(Range) & "," & vbNewLine)
        PrintLine(1, modUtlApp.GetMsg(1428) & " = " & CStr(Mode) & "," & vbNewLine)
        ' The variance lines are written only under the same Count <> 1 guard that computed them.
        If Count <> 1 Then
            PrintLine(1, modUtlApp.GetMsg(1424) & " =" & CStr(Varience) & "," & vbNewLine)
            PrintLine(1, modUtlApp.GetMsg(1425) & " =" & CStr(SampDev) & " " & vbNewLine)
            PrintLine(1, modUtlApp.GetMsg(1426) & " =" & CStr(PopuVar) & "," & vbNewLine)
            PrintLine(1, modUtlApp.GetMsg(1427) & " =" & CStr(PopuDev) & " " & vbNewLine)

            ' The three second-list figures are written only when they were computed, that is with
            ' at least two second-list values.
            If Count2 > 1 Then
                PrintLine(1, modUtlApp.GetMsg(1436) & " =" & CStr(CI) & " " & vbNewLine)
                PrintLine(1, modUtlApp.GetMsg(1437) & " =" & CStr(TCI) & " " & vbNewLine)
                PrintLine(1, modUtlApp.GetMsg(1438) & " =" & CStr(SDCM) & " " & vbNewLine)
            End If
        End If
        'close the Result file
        FileClose(1)

        ' Returning here keeps the normal path out of the error handling below.
        Exit Sub

' Error path: the calculator is reset, and the display shows "E", which the digit, decimal and
' display handlers treat as an error value.
L0:
        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue

    End Sub

    ''' <summary>
    ''' Speaks the list's name, then queues either the focused item's value or the empty-list
    ''' message. It needs FocusedItem to be set whenever items exist.
    ''' </summary>
    Private Sub lvwData_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwData.Enter
        Dim str As String

        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1412))
        If lvwData.Items.Count > 0 Then
            str = modTTSApp.DisplaySpeech(lvwData.FocusedItem.Text)
            modTTSApp.QueueMessage(str)
        Else
            modTTSApp.QueueMessage(modUtlApp.GetMsg(1411))
        End If
    End Sub

    ''' <summary>
    ''' F1 speaks help for the list. Every key, F1 included, is then passed to the shared
    ''' LvwKeyDown.
    ''' </summary>
    Private Sub lvwData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwData.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1415))
        End If
        LvwKeyDown(lvwData, KeyCode, Shift)
    End Sub

    Private Sub lvwData_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwData.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        ' Key releases are passed to the shared LvwKeyUp.
        LvwKeyUp(lvwData, KeyCode, Shift)
    End Sub

    ''' <summary>
    ''' Same announcement as for the first list, using the second list's name and empty-list
    ''' messages.
    ''' </summary>
    Private Sub lvwData2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwData2.Enter
        Dim str As String

        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1430))
        If lvwData2.Items.Count > 0 Then
            str = modTTSApp.DisplaySpeech(lvwData2.FocusedItem.Text)
            modTTSApp.QueueMessage(str)
        Else
            modTTSApp.QueueMessage(modUtlApp.GetMsg(1431))
        End If

    End Sub

    ''' <summary>
    ''' F1 speaks help for the second list, and all keys then go to LvwKeyDown.
    ''' </summary>
    Private Sub lvwData2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwData2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1432))
        End If

        LvwKeyDown(lvwData2, KeyCode, Shift)
    End Sub

    Private Sub lvwData2_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwData2.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        LvwKeyUp(lvwData2, KeyCode, Shift)
    End Sub

#Region "menu"
    ''' <summary>
    ''' boolSwitchingView is left as it is, so FormClosed goes on to RestoreApp when the form closes
    ''' this way.
    ''' </summary>
    Public Sub mnFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnFileExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Public Sub mnHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnHelpAbout.Click
        frmAbout.Show()
    End Sub

    Public Sub mnHotKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnHotKey.Click
        'Load Keyboard input loader
        frmHotKey.Show()
    End Sub

    Private Sub mnInv_Click()
        frmInv.Show()
    End Sub

    ''' <summary>
    ''' ImportData returns "" on Cancel or on any error, so only a real file name reaches
    ''' PopulateDataList.
    ''' </summary>
    Public Sub mnImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnImport.Click
        Dim strFileName As String

        'Send the dialog to the focus
        strFileName = ImportData()
        If Len(strFileName) = 0 Then Exit Sub

        PopulateDataList(strFileName)
    End Sub

    ''' <summary>
    ''' The flag and the target view are set before Close, because FormClosed reads
    ''' boolSwitchingView while the form closes.
    ''' </summary>
    Public Sub mnSci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSci.Click
        'Know we are going away
        boolSwitchingView = True

        intCalcView = 0
        Me.Close()
        Me.Dispose()
    End Sub

    Public Sub mnSta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSta.Click
        ' This view is already open, so choosing it only announces the view name.
        modTTSApp.SpeakMessage(modUtlApp.GetMsg(305))
    End Sub

    Public Sub mnStd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnStd.Click
        'Know we are going away
        boolSwitchingView = True

        intCalcView = 2
        Me.Close()
        Me.Dispose()
    End Sub

    Public Sub mnBsn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnBsn.Click
        'Know we are going away
        boolSwitchingView = True

        intCalcView = 3
        Me.Close()
        Me.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Selects the whole displayed value and speaks it right away. The error value "E" gets its own
    ''' message.
    ''' </summary>
    Private Sub txtDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Click
        Dim strTemp As String

        strTemp = modTTSApp.DisplaySpeech(strNewValue)

        txtDisplay.SelectionStart = 0
        'UPGRADE_WARNING: Couldn't resolve default property of object txtDisplay.SelLength. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtDisplay.SelectionLength = Len(strNewValue)
        If strNewValue = "E" Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1202))
        Else
            modTTSApp.SpeakMessage(modTTSApp.InsertAtWildCard(modUtlApp.GetMsg(1201), strTemp))
        End If
    End Sub

    ''' <summary>
    ''' Same selection and reading as a click, but queued with QueueMessage, where a click uses
    ''' SpeakMessage.
    ''' </summary>
    Private Sub txtDisplay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Enter
        Dim strTemp As String

        strTemp = modTTSApp.DisplaySpeech(strNewValue)

        txtDisplay.SelectionStart = 0
        'UPGRADE_WARNING: Couldn't resolve default property of object txtDisplay.SelLength. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtDisplay.SelectionLength = Len(strNewValue)
        If strNewValue = "E" Then
            modTTSApp.QueueMessage(modUtlApp.GetMsg(1202))
        Else
            modTTSApp.QueueMessage(modTTSApp.InsertAtWildCard(modUtlApp.GetMsg(1201), strTemp))
        End If
    End Sub

    Private Sub txtDisplay_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1200))
        ElseIf KeyCode = System.Windows.Forms.Keys.C And (Shift And 2) <> 0 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(50))
        End If

    End Sub

    ''' <summary>
    ''' Clears the typed value, the decimal state and the last step. The display is left empty
    ''' instead of "0", so callers that need "0" shown set it themselves.
    ''' </summary>
    Private Sub Reset_Renamed()
        strLastOpType = ""
        strNewValue = "0"
        boolDecimal = False
        txtDisplay.Text = ""
    End Sub

    ''' <summary>
    ''' Shows the accessible open-file dialog and returns the chosen path, or "" on Cancel or error.
    ''' CancelError makes Cancel raise an error, and On Error sends that to L0, so cancelling and
    ''' failing give the same result.
    ''' </summary>
    Private Function ImportData() As String
        On Error GoTo L0

        'Disable speaking during the dialog
        If boolDontSpeak Then
            ' With speech off, dialog reading is disabled. Otherwise the dialog reads with this
            ' form's referee, and enlargement at 14 points is turned on in both cases.
            AccDlg.EnableDialogReading = 0
        Else
            'Set the dialog to use this forms voice
            AccDlg.SetReadingVoice(objReferee)
            AccDlg.EnableDialogReading = True
        End If

        AccDlg.PreferredPointSize = 14
        AccDlg.EnableDialogEnlargement = True


        FSFileDlg.Flags = OFN_HIDEREADONLY
        FSFileDlg.DefaultExt = "txt"
        FSFileDlg.DialogTitle = modUtlApp.GetMsg(400)
        FSFileDlg.Filter = modUtlApp.GetMsg(401)
        FSFileDlg.CancelError = True
        FSFileDlg.InitDir = strDocPath

        ' Set just before the dialog opens and cleared at L1, which both the success path and the
        ' error path reach.
        boolInDialog = True

        FSFileDlg.ShowOpen()

        'Return the file
        'UPGRADE_WARNING: Couldn't resolve default property of object ImportData. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ImportData = CStr(FSFileDlg.FileName)
        ' Skips the error assignment, so a chosen file name is returned unchanged.
        GoTo L1
L0:
        ImportData = ""
L1:
        ' Shared cleanup for both paths: it ends key suppression bypass and undoes the reading and
        ' enlargement settings made above.
        boolInDialog = False

        'Disable speaking during the dialog
        AccDlg.EnableDialogReading = 0
        AccDlg.EnableDialogEnlargement = 0

        AccDlg.SetReadingVoice(Nothing)
    End Function

    ''' <summary>
    ''' Replaces the contents of the list that cbUseList2 selects with numbers read from the file
    ''' until end of file. Zeros are skipped while Ignore 0 is checked, for either list. Values are
    ''' stored through CStr, so they appear in the list's text form rather than as written in the
    ''' file.
    ''' </summary>
    Private Sub PopulateDataList(ByRef strFileName As String)
        On Error GoTo L0
        Dim fid As Short
        Dim TempData As Double
        Dim bIsOpen As Boolean

        'We need to close the file if open on an error
        bIsOpen = False
        ' FreeFile picks a file number not in use, so the number 1 that Calculate uses for its
        ' results is not needed here.
        fid = CShort(FreeFile)

        'UPGRADE_WARNING: Untranslated API in Open may not work properly. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F7397BFC-8D27-422D-B71A-1669633F7A56"' Untranslated parameter: Access
        FileOpen(CInt(fid), strFileName, OpenMode.Input)
        ' Set only after the open succeeds, so the error handler never closes a number that was
        ' never opened.
        bIsOpen = True


        ' The list is emptied before reading. If reading later fails, it keeps whatever was read
        ' up to that point.
        If cbUseList2.CheckState = CheckState.Unchecked Then
            lvwData.Items.Clear()
        Else
            lvwData2.Items.Clear()
        End If

        While Not (EOF(CInt(fid)))

            ' Input reads the next delimited field as a Double. Text that isn't a number raises an
            ' error, which goes to L0.
            Input(CInt(fid), TempData)

            'Check if we are ignoring 0
            If TempData <> 0 Or cbIgnoreZero.CheckState = CheckState.Unchecked Then
                If cbUseList2.CheckState = CheckState.Unchecked Then
                    lvwData.Items.Add(CStr(TempData))
                Else
                    lvwData2.Items.Add(CStr(TempData))
                End If
            End If

        End While
        ' As Add does, the first item is made focused so Remove and the list's Enter announcement
        ' have a FocusedItem to read.
        If cbUseList2.CheckState = CheckState.Unchecked Then
            ' Focusing the first item gives Remove and the list's Enter announcement a FocusedItem
            ' to read, just as Add does.
            If lvwData.Items.Count > 0 Then lvwData.FocusedItem = lvwData.Items.Item(0)
        Else
            If lvwData2.Items.Count > 0 Then lvwData2.FocusedItem = lvwData2.Items.Item(0)
        End If

        FileClose(CInt(fid))

        bIsOpen = False
        Exit Sub

L0:
        ' Closes the file only if the open succeeded, then logs the error number and description.
        ' The dialog path the user chose is not retried.
        If bIsOpen Then FileClose(CInt(fid))
        LogError(1, "Error in PopulateData. " & Err.Number & " " & Err.Description & ".")

    End Sub

    Private Sub txtDisplay_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        ' Key releases in the display are passed to the shared TxtBoxKeyUp.
        TxtBoxKeyUp(txtDisplay, KeyCode, Shift)
    End Sub

    ''' <summary>
    ''' Sorts SortArray(Low..High), both ends inclusive, ascending in place, and does nothing when
    ''' Low &gt;= High. Calculate passes 1 and Count, so slot 0 is never touched.
    ''' </summary>
    Private Sub QuickSort(ByRef SortArray() As Double, ByVal Low As Integer, ByVal High As Integer)
        Dim LO, HI As Integer
        Dim MidNum As Double
        If Low < High Then
            If High - Low = 1 Then
                ' Two elements are put in order with a single compare and swap.
                If SortArray(Low) > SortArray(High) Then Call SWAP(SortArray(Low), SortArray(High))
            Else
                Dim T As Integer

                ' Picks a random pivot index. Rnd lies in [0, 1) and CInt rounds, so with Low = 1
                ' and High = 5 the value Rnd * 4 + 1 lies in [1, 5) and rounds to 1 through 5,
                ' always inside the range. The pivot is then swapped into High.
                T = CInt(Rnd() * (High - Low) + Low)
                SWAP(SortArray(High), SortArray(T))
                MidNum = SortArray(High)
                ' Each pass moves LO right past values no greater than the pivot and HI left past
                ' values no smaller, then swaps the two out-of-place values. Values equal to the
                ' pivot may end up on either side.
                Do
                    LO = Low : HI = High
                    Do While LO < HI And SortArray(LO) <= MidNum
                        LO = LO + 1
                    Loop
                    Do While HI > LO And SortArray(HI) >= MidNum
                        HI = HI - 1
                    Loop
                    If LO < HI Then SWAP(SortArray(LO), SortArray(HI))
                Loop Until LO >= HI
                ' Moves the pivot from High into position LO, which is its final place, so neither
                ' recursive call includes LO.
                Call SWAP(SortArray(LO), SortArray(High))
                ' Both sides are sorted recursively, and the shorter side is always handled first.
                If (LO - Low < High - LO) Then
                    Call QuickSort(SortArray, Low, LO - 1)
                    Call QuickSort(SortArray, LO + 1, High)
                Else
                    Call QuickSort(SortArray, LO + 1, High)
                    Call QuickSort(SortArray, Low, LO - 1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exchanges the two ByRef arguments, so passing two array elements swaps them in place.
    ''' </summary>
    Private Sub SWAP(ByRef first As Double, ByRef second_Renamed As Double)
        Dim t As Double

        t = first
        first = second_Renamed
        second_Renamed = t
    End Sub

    ''' <summary>
    ''' Finds the most frequent values in Data(1..count), which must already be sorted ascending so
    ''' that equal values are adjacent. Each run of equal values becomes one class, stored 1-based
    ''' in Class_Renamed with its length in Count2. For 1, 2, 2, 3, 3 the classes are 1, 2, 3 with
    ''' counts 1, 2, 2, and the result is "2, 3".
    ''' </summary>
    Private Function CalcMode(ByRef Data() As Double, ByRef count As Short) As String
        Dim I, J, K As Short
        Dim Class_Renamed() As Double
        Dim Count2() As Double
        Dim MaxCount2 As Short

        ' Both arrays start with zero length, so the ReDim Preserve calls in the loop can grow
        ' them one class at a time.
        ReDim Class_Renamed(-1)
        ReDim Count2(-1)

        CalcMode = ""

        I = 1
        J = 1
        Do Until (I > count) Or (J > count)
            'build the classes and contain the total
            ReDim Preserve Class_Renamed(I)
            ReDim Preserve Count2(I)

            Class_Renamed(I) = Data(J)
            Count2(I) = 1
            J = CShort(J + 1)
            'Increment J if it wouldn't step outside the data range
            If Not (J > count) Then
                'Look at the next data point if it equals the one stored in Class() then
                'increment Count2() for the corresponding record
                Do While Data(J) = Class_Renamed(I)
                    ' Extends the current run while the next value equals the class value, and
                    ' stops once J passes count so Data is never read beyond the kept values.
                    Count2(I) = Count2(I) + 1
                    J = CShort(J + 1)
                    If (J > count) Then Exit Do
                Loop
            End If
            I = CShort(I + 1)
        Loop

        'Find the maxmum count2 from Count2()
        MaxCount2 = CShort(Count2(1))
        For K = 1 To I - 1
            If Count2(K) > MaxCount2 Then
                MaxCount2 = CShort(Count2(K))
            End If
        Next

        ' If no value repeats, the no-mode message is returned, the same one Calculate uses for
        ' fewer than two values.
        If MaxCount2 = 1 Then
            CalcMode = (modUtlApp.GetMsg(1429))
        Else
            'Build the string containing the mode(s)
            For K = 1 To I - 1
                ' Every class that shares the top count is listed, so a tie produces several modes
                ' in ascending order.
                If Count2(K) = MaxCount2 Then
                    CalcMode = CalcMode & CStr(Class_Renamed(K)) & ", "
                End If
            Next

            ' Drops the trailing ", " left by the last appended mode.
            CalcMode = Strings.Left(CalcMode, Len(CalcMode) - 2)
        End If
    End Function
End Class
