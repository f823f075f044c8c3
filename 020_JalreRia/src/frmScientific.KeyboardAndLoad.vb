' Keyboard and load logic for the scientific calculator form. Key presses are turned into calls to
' the same click handlers the on-screen buttons use, and unary-operator buttons speak their names
' and help text from the message table. On load the form builds its indexed button lists, fills
' captions from message ids, sets up speech and resets the display. The key handlers index the
' button lists by position, so InitializeButtonList must run before any key handling. AnnounceUOp
' and the F1 key share intMsg and intHelpMsg, and intNewBase decides whether A–F type digits.
Option Strict Off
Option Explicit On

Imports LoudControls.modCtlApp
Imports LoudControls.modTTSApp
Imports LoudControls.modVarApp
Partial Friend Class frmScientific
	Inherits JalreRia.frmCalculatorBase
	
	
    ''' <summary>
    ''' Maps the button's caption, not its index, to a pair of message ids: an even id for the
    ''' spoken name and the next odd id for help, e.g. "tan" gives 1010 and 1011. The match is exact
    ''' and case-sensitive ("Not", "Int"). A caption that matches no case leaves intMsg and
    ''' intHelpMsg at their earlier values, so the previous message is spoken again.
    ''' </summary>
    Private Sub AnnounceUOp(ByVal Index As Short)
		
        Dim strControlCaption As String

		' Selecting on the current Text means a button relabelled at run time is announced by its
		' new caption.
		strControlCaption = cmdUOpList(Index).Text
		Select Case strControlCaption
			
			Case "sqrt"
				intMsg = 1000
				intHelpMsg = 1001
				
				
			Case "+/-"
				intMsg = 1002
				intHelpMsg = 1003
				
				
			Case "1/x"
				intMsg = 1004
				intHelpMsg = 1005
				
				
			Case "sin"
				intMsg = 1006
				intHelpMsg = 1007
				
				
			Case "cos"
				intMsg = 1008
				intHelpMsg = 1009
				
				
			Case "tan"
				intMsg = 1010
				intHelpMsg = 1011
				
				
			Case "Not"
				intMsg = 1012
				intHelpMsg = 1013
				
				
			Case "n!"
				intMsg = 1014
				intHelpMsg = 1015
				
				
            Case "x^2"
                intMsg = 1016
                intHelpMsg = 1017


            Case "x^3"
                intMsg = 1018
                intHelpMsg = 1019


            Case "ln"
                intMsg = 1020
                intHelpMsg = 1021


            Case "log"
                intMsg = 1022
                intHelpMsg = 1023


            Case "Int"
                intMsg = 1024
                intHelpMsg = 1025


            Case "F-E"
                intMsg = 1026
                intHelpMsg = 1027


            Case "e^x"
                intMsg = 1028
                intHelpMsg = 1029


            Case "Exp"
                intMsg = 1030
                intHelpMsg = 1031


            Case "Rnd"
                intMsg = 1032
                intHelpMsg = 1033


        End Select

        ' Only the name is spoken here; intHelpMsg stays set so a later F1 can speak the help
        ' text.
        SpeakMessage(GetMsg(intMsg))

    End Sub


    ''' <summary>
    ''' Per-button key handler for the unary operators. F7 announces this button. F1 speaks whatever
    ''' help id the most recent AnnounceUOp call left in intHelpMsg.
    ''' </summary>
    Private Sub cmdUOpList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Short

        Dim Shift As Short

        Dim Index As Short

        KeyCode = eventArgs.KeyCode

        ' KeyData keeps the modifiers above bit 16 (Shift &H10000, Control &H20000, Alt &H40000),
        ' so integer division leaves 1, 2 or 4, or their sum. Example: Ctrl+V is &H20056, which
        ' gives 2.
        Shift = eventArgs.KeyData \ &H10000

        ' The list position equals the button's numeric suffix, because InitializeButtonList adds
        ' the buttons in that order.
        Index = cmdUOpList.IndexOf(CType(eventSender, System.Windows.Forms.Button))

        Select Case KeyCode
            Case System.Windows.Forms.Keys.F1
                SpeakMessage(GetMsg(intHelpMsg))


            Case System.Windows.Forms.Keys.F7
                AnnounceUOp(Index)


        End Select

    End Sub

    ''' <summary>
    ''' Form-wide dispatcher. Select Case tests the cases from the top and takes the first that
    ''' matches, so their order decides combinations: Ctrl+T and Ctrl+P are caught before the plain
    ''' T and P cases further down. Cases ending in Exit Sub leave focus alone. Every other key,
    ''' matched or not, reaches the lines after End Select.
    ''' </summary>
    Private Sub frmScientific_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short

        Dim Shift As Short

        KeyCode = eventArgs.KeyCode

        Shift = eventArgs.KeyData \ &H10000


        Select Case KeyCode
            ' F2 replays strLastMessage and returns early. It sits before the F1–F9 range so that
            ' range does not swallow it.
            Case System.Windows.Forms.Keys.F2
                If (Shift And System.Windows.Forms.Keys.ShiftKey) = 0 Then
                    SpeakMessage(strLastMessage)
                End If
                Exit Sub


            ' The other function keys do nothing here and leave focus where it is.
            Case System.Windows.Forms.Keys.F1 To System.Windows.Forms.Keys.F9
                Exit Sub


            ' Shift pressed alone gives Shift = 1 and returns. If another modifier is also held,
            ' the case still matches but the If fails, so control drops to the focus move at the
            ' end.
            Case System.Windows.Forms.Keys.ShiftKey
                If Shift = 1 Then
                    Exit Sub
                End If


            Case System.Windows.Forms.Keys.Space
                Exit Sub


            Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Down
                Exit Sub


            ' Same as the Shift case: Ctrl alone returns, and Ctrl with other modifiers falls
            ' through to the end.
            Case System.Windows.Forms.Keys.ControlKey
                If Shift = 2 Then
                    Exit Sub
                End If


            ' Comparison binds tighter than And, so this reads Keys.V And (Shift = 2). With Option
            ' Strict Off, True becomes -1. The value is 86 (V) when only Ctrl is held and 0
            ' otherwise, so only Ctrl+V matches; Ctrl+Shift+V gives Shift = 3 and misses. The
            ' later "Key And Shift = n" cases work the same way.
            Case System.Windows.Forms.Keys.V And Shift = 2
                txtDisplay.Focus()
                Exit Sub


            Case System.Windows.Forms.Keys.B And Shift = 2
                lltNumBase.Focus()
                Exit Sub

            Case System.Windows.Forms.Keys.T And Shift = 2
                lltTrigMode.Focus()
                Exit Sub

            Case System.Windows.Forms.Keys.I And Shift = 2
                cbInv.Focus()
                Exit Sub

            Case System.Windows.Forms.Keys.H And Shift = 2
                cbHyp.Focus()
                Exit Sub

            Case System.Windows.Forms.Keys.L And Shift = 2
                ' The Ctrl+L/R/M/P memory cases have no Exit Sub, so they continue to the focus
                ' move at the end.
                cmdMemoryList_Click(cmdMemoryList(0), New System.EventArgs())

            Case System.Windows.Forms.Keys.R And Shift = 2
                cmdMemoryList_Click(cmdMemoryList(1), New System.EventArgs())

            Case System.Windows.Forms.Keys.M And Shift = 2
                cmdMemoryList_Click(cmdMemoryList(2), New System.EventArgs())

            Case System.Windows.Forms.Keys.P And Shift = 2
                cmdMemoryList_Click(cmdMemoryList(3), New System.EventArgs())


            Case System.Windows.Forms.Keys.Escape
                cmdMemoryList_Click(cmdMemoryList(4), New System.EventArgs())


            ' Plain P with any modifier state except Ctrl alone (caught above) clicks memory
            ' button 5.
            Case System.Windows.Forms.Keys.P
                cmdMemoryList_Click(cmdMemoryList(5), New System.EventArgs())

            ' This reads as D0 To (D9 And Shift = 0). The range is 48 to 57 when no modifier is
            ' held and empty otherwise. KeyCode - D0 relies on _cmdDigit_N sitting at list
            ' position N.
            Case System.Windows.Forms.Keys.D0 To System.Windows.Forms.Keys.D9 And Shift = 0
                cmdDigitList_Click(cmdDigitList(KeyCode - System.Windows.Forms.Keys.D0), New System.EventArgs())

            Case System.Windows.Forms.Keys.NumPad0 To System.Windows.Forms.Keys.NumPad9
                ' NumPad0 is 96, so NumPad7 (103) gives index 7. Unlike the top-row digits, this
                ' range matches with any modifier held.
                cmdDigitList_Click(cmdDigitList(KeyCode - System.Windows.Forms.Keys.NumPad0), New System.EventArgs())


            ' Same precedence: Keys.A To (Keys.F And (intNewBase = 0)). This is 65 To 70 when
            ' intNewBase is 0 and the empty range 65 To 0 otherwise. KeyCode - 55 maps A..F onto
            ' 10..15, e.g. C (67) gives _cmdDigit_12. Load sets intNewBase to 1, so the range
            ' starts out empty.
            Case System.Windows.Forms.Keys.A To System.Windows.Forms.Keys.F And intNewBase = 0
                cmdDigitList_Click(cmdDigitList(KeyCode - 55), New System.EventArgs())


            Case System.Windows.Forms.Keys.Decimal, System.Windows.Forms.Keys.OemPeriod
                cmdDecimal_Click(cmdDecimal, New System.EventArgs())


            Case System.Windows.Forms.Keys.Y
                cmdBiOpList_Click(cmdBiOpList(8), New System.EventArgs())


            Case System.Windows.Forms.Keys.O And Shift = 2
                cmdBiOpList_Click(cmdBiOpList(4), New System.EventArgs())


            Case System.Windows.Forms.Keys.Oem5 And Shift = 1
                cmdBiOpList_Click(cmdBiOpList(5), New System.EventArgs())


            Case System.Windows.Forms.Keys.D6 And Shift = 1
                cmdBiOpList_Click(cmdBiOpList(6), New System.EventArgs())


            Case System.Windows.Forms.Keys.D5 And Shift = 1
                cmdBiOpList_Click(cmdBiOpList(7), New System.EventArgs())


            Case System.Windows.Forms.Keys.OemComma And Shift = 1
                cmdBiOpList_Click(cmdBiOpList(9), New System.EventArgs())


            ' The case value is VKCode("*") only when Shift equals ShiftState("*"), and 0
            ' otherwise. Case expressions are evaluated in turn until one matches, so these
            ' lookups run for every key that gets this far.
            Case System.Windows.Forms.Keys.Multiply, VKCode("*") And Shift = ShiftState("*")
                cmdBiOpList_Click(cmdBiOpList(0), New System.EventArgs())


            Case System.Windows.Forms.Keys.Divide, VKCode("/") And Shift = ShiftState("/")
                cmdBiOpList_Click(cmdBiOpList(1), New System.EventArgs())


            Case System.Windows.Forms.Keys.Subtract, VKCode("-") And Shift = ShiftState("-")
                cmdBiOpList_Click(cmdBiOpList(2), New System.EventArgs())


            Case System.Windows.Forms.Keys.Add, VKCode("+") And Shift = ShiftState("+")
                cmdBiOpList_Click(cmdBiOpList(3), New System.EventArgs())

            ' The equals key runs the equal button and returns, skipping the boolSilentEqual and
            ' focus lines at the end.
            Case VKCode("=") And Shift = ShiftState("=")
                cmdEqual_Click(cmdEqual, New System.EventArgs())
                Exit Sub


            Case VKCode("(") And Shift = ShiftState("(")
                cmdLeftParen_Click(cmdLeftParen, New System.EventArgs())


            Case VKCode(")") And Shift = ShiftState(")")
                cmdRightParen_Click(cmdRightParen, New System.EventArgs())


            ' Shift+digit keys reach these cases only because the D0–D9 range above is empty
            ' whenever a modifier is held.
            Case System.Windows.Forms.Keys.D2 And Shift = 1
                cmdUOpList_Click(cmdUOpList(0), New System.EventArgs())


            Case System.Windows.Forms.Keys.OemSemicolon
                cmdUOpList_Click(cmdUOpList(3), New System.EventArgs())


            Case System.Windows.Forms.Keys.Oemtilde And Shift = 1
                cmdUOpList_Click(cmdUOpList(7), New System.EventArgs())


            Case System.Windows.Forms.Keys.D1 And Shift = 1
                cmdUOpList_Click(cmdUOpList(8), New System.EventArgs())


            Case System.Windows.Forms.Keys.D3 And Shift = 1
                cmdUOpList_Click(cmdUOpList(10), New System.EventArgs())


            ' Plain letters match with any modifier state not already claimed by an earlier case,
            ' so Shift+M also clicks UOp button 1.
            Case System.Windows.Forms.Keys.M
                cmdUOpList_Click(cmdUOpList(1), New System.EventArgs())


            Case System.Windows.Forms.Keys.R
                cmdUOpList_Click(cmdUOpList(2), New System.EventArgs())


            Case System.Windows.Forms.Keys.S
                cmdUOpList_Click(cmdUOpList(4), New System.EventArgs())


            Case System.Windows.Forms.Keys.O
                cmdUOpList_Click(cmdUOpList(5), New System.EventArgs())


            ' Reads Keys.T And (Shift <> 2). Ctrl+T is excluded here because it was taken above to
            ' focus lltTrigMode.
            Case System.Windows.Forms.Keys.T And Shift <> 2
                cmdUOpList_Click(cmdUOpList(6), New System.EventArgs())


            Case System.Windows.Forms.Keys.Q
                cmdUOpList_Click(cmdUOpList(9), New System.EventArgs())


            Case System.Windows.Forms.Keys.N
                cmdUOpList_Click(cmdUOpList(11), New System.EventArgs())


            Case System.Windows.Forms.Keys.L
                cmdUOpList_Click(cmdUOpList(12), New System.EventArgs())


            Case System.Windows.Forms.Keys.V
                cmdUOpList_Click(cmdUOpList(13), New System.EventArgs())


            ' E and D (below) reach their cases only while the A–F digit range is empty; when
            ' intNewBase is 0 they type digits 14 and 13 instead.
            Case System.Windows.Forms.Keys.E
                cmdUOpList_Click(cmdUOpList(14), New System.EventArgs())


            ' Alt+X (Shift = 4) matches nothing, so it only gets the focus move at the end.
            Case System.Windows.Forms.Keys.X And Shift <> 4
                cmdUOpList_Click(cmdUOpList(15), New System.EventArgs())

            Case System.Windows.Forms.Keys.D

                cmdUOpList_Click(cmdUOpList(16), New System.EventArgs())


            Case System.Windows.Forms.Keys.Delete
                cmdCE_Click(cmdCE, New System.EventArgs())


            Case System.Windows.Forms.Keys.Back
                cmdBackspace_Click(cmdBackspace, New System.EventArgs())
                ' Backspace returns before the focus move, like the equals key.
                Exit Sub

        End Select

        ' Runs for every key that did not return early, including keys no case handles.
        boolSilentEqual = True
        cmdEqual.Focus()

    End Sub

    ''' <summary>
    ''' Speaks the form caption when the application is activated, except while boolFirstTime is
    ''' set.
    ''' </summary>
    Private Sub AppSpy_AppActivated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AppSpy.AppActivated

        If Not boolFirstTime Then
            SpeakMessage(Text)
        End If

    End Sub

    Private Sub frmScientific_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Dim KeyCode As Short

        Dim Shift As Short

        KeyCode = eventArgs.KeyCode

        Shift = eventArgs.KeyData \ &H10000


        Select Case KeyCode
            Case System.Windows.Forms.Keys.NumLock, System.Windows.Forms.Keys.CapsLock, System.Windows.Forms.Keys.Scroll

                ' Lock keys are reported on release, with the raw key code passed to
                ' AnnounceKeyState.
                AnnounceKeyState(KeyCode)

        End Select


    End Sub

    ''' <summary>
    ''' The call order sets each list position: every button lands at the index of its suffix.
    ''' KeyDown depends on this (KeyCode - D0, KeyCode - 55, fixed indexes such as cmdUOpList(16)),
    ''' so inserting or reordering calls changes which button a key clicks.
    ''' </summary>
    Private Sub InitializeButtonList()

        AddToDigitListWithHandler(_cmdDigit_0)
        AddToDigitListWithHandler(_cmdDigit_1)
        AddToDigitListWithHandler(_cmdDigit_2)
        AddToDigitListWithHandler(_cmdDigit_3)
        AddToDigitListWithHandler(_cmdDigit_4)
        AddToDigitListWithHandler(_cmdDigit_5)
        AddToDigitListWithHandler(_cmdDigit_6)
        AddToDigitListWithHandler(_cmdDigit_7)
        AddToDigitListWithHandler(_cmdDigit_8)
        AddToDigitListWithHandler(_cmdDigit_9)
        AddToDigitListWithHandler(_cmdDigit_10)
        AddToDigitListWithHandler(_cmdDigit_11)
        AddToDigitListWithHandler(_cmdDigit_12)
        AddToDigitListWithHandler(_cmdDigit_13)
        AddToDigitListWithHandler(_cmdDigit_14)
        AddToDigitListWithHandler(_cmdDigit_15)

        AddToBiOpListWithHandler(_cmdBiOp_0)
        AddToBiOpListWithHandler(_cmdBiOp_1)
        AddToBiOpListWithHandler(_cmdBiOp_2)
        AddToBiOpListWithHandler(_cmdBiOp_3)
        AddToBiOpListWithHandler(_cmdBiOp_4)
        AddToBiOpListWithHandler(_cmdBiOp_5)
        AddToBiOpListWithHandler(_cmdBiOp_6)
        AddToBiOpListWithHandler(_cmdBiOp_7)
        AddToBiOpListWithHandler(_cmdBiOp_8)
        AddToBiOpListWithHandler(_cmdBiOp_9)

        AddToMemoryListWithHandler(_cmdMemory_0)
        AddToMemoryListWithHandler(_cmdMemory_1)
        AddToMemoryListWithHandler(_cmdMemory_2)
        AddToMemoryListWithHandler(_cmdMemory_3)
        AddToMemoryListWithHandler(_cmdMemory_4)
        AddToMemoryListWithHandler(_cmdMemory_5)

        AddToUOpListWithHandler(_cmdUOp_0)
        AddToUOpListWithHandler(_cmdUOp_1)
        AddToUOpListWithHandler(_cmdUOp_2)
        AddToUOpListWithHandler(_cmdUOp_3)
        AddToUOpListWithHandler(_cmdUOp_4)
        AddToUOpListWithHandler(_cmdUOp_5)
        AddToUOpListWithHandler(_cmdUOp_6)
        AddToUOpListWithHandler(_cmdUOp_7)
        AddToUOpListWithHandler(_cmdUOp_8)
        AddToUOpListWithHandler(_cmdUOp_9)
        AddToUOpListWithHandler(_cmdUOp_10)
        AddToUOpListWithHandler(_cmdUOp_11)
        AddToUOpListWithHandler(_cmdUOp_12)
        AddToUOpListWithHandler(_cmdUOp_13)
        AddToUOpListWithHandler(_cmdUOp_14)
        AddToUOpListWithHandler(_cmdUOp_15)
        AddToUOpListWithHandler(_cmdUOp_16)

    End Sub

    ''' <summary>
    ''' Load order matters: the lists must exist before anything indexes them, captions are set
    ''' before speech is wired, and the display and base values are reset after Reset_Renamed.
    ''' </summary>
    Private Sub frmScientific_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Runs first, before the button lists and captions are set up.
        frmCTLApp.babel.InjectBoundsIntoWinForm(Me)

        Call InitializeButtonList()

        boolSilentEqual = False

        Call LoadMenuCaptions()
        Call LoadControlCaptions()

        Call SetControlValues()

        'Turn on the menu handlers
        modUtlApp.InitializeMenuHoverEventHandlers(Me)


        Call InitializeInvertKeypad()

        ' Speech is configured only when it is enabled. VoiceControls runs after SetupVoice so the
        ' list boxes receive objVoice as it was just set up.
        If Not modVarApp.boolDontSpeak Then
            'set up TTS engine
            Call SetupVoice(modVarApp.strVoiceName, modVarApp.strVoiceManuf, modVarApp.strVoiceProduct, modVarApp.intVoiceLang)
            Call VoiceControls()
        End If


        ' Registers this form with frmCTLApp as the one to notify on key down.
        My.Forms.frmCTLApp.NotifyOnKeyDown = Me

        If boolFirstTime Then
            SpeakMessage(GetMsg(101))
        End If

        txtDisplay.ReadOnly = True 'comment this out for debugging only

        ' Display and memory are set explicitly right after Reset_Renamed, so they are "0"
        ' whatever the reset left.
        Reset_Renamed()


        txtDisplay.Text = "0"
        strMemory = "0"

        ' intNewBase = 1 keeps the A–F digit case in KeyDown empty from the start.
        intOldBase = 1
        intNewBase = 1

        cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
        cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked

        ' cbSpeak mirrors boolDontSpeak, so the checkbox reflects the speech state used above.
        If boolDontSpeak Then
            cbSpeak.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            cbSpeak.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        modVarApp.intCalcView = 0

        ' Message 304 is the same id used for the title bar and the View menu item.
        QueueMessage(GetMsg(304))

        modVarApp.boolSwitchingView = False

    End Sub

    Private Sub LoadMenuCaptions()

        ' The title joins two messages with a space: message 100, then the view name 304.
        Text = GetMsg(100) & " " & GetMsg(304)
        mnFile.Text = GetMsg(300)
        mnFileExit.Text = GetMsg(303)

        mnView.Text = GetMsg(301)
        mnSci.Text = GetMsg(304)
        mnSta.Text = GetMsg(305)
        mnStd.Text = GetMsg(306)
        mnBsn.Text = GetMsg(307)

        mnHelp.Text = GetMsg(350)
        mnHelpAbout.Text = GetMsg(351)
        mnHotKey.Text = GetMsg(352)
        mnInv.Text = GetMsg(353)

    End Sub

    Private Sub LoadControlCaptions()

        'Load captions and names into list boxes

        cmdBackspace.Text = GetMsg(1075)
        cmdDecimal.Text = GetMsg(1081)
        cbSpeak.Text = GetMsg(1604)

		' Each AddItem pairs a caption with a help string: 1108–1110 with 1111–1113, and 1104–1107
		' with 1114–1117. Call order sets each item's position.
		lltTrigMode.AddItem(GetMsg(1108), GetMsg(1111), -1)
		lltTrigMode.AddItem(GetMsg(1109), GetMsg(1112), -1)
		lltTrigMode.AddItem(GetMsg(1110), GetMsg(1113), -1)

		lltNumBase.AddItem(GetMsg(1104), GetMsg(1114), -1)
		lltNumBase.AddItem(GetMsg(1105), GetMsg(1115), -1)
		lltNumBase.AddItem(GetMsg(1106), GetMsg(1116), -1)
		lltNumBase.AddItem(GetMsg(1107), GetMsg(1117), -1)

        lltTrigMode.HelpString = GetMsg(1118)
        lltNumBase.HelpString = GetMsg(1119)

        cbInv.Text = GetMsg(1130)
        cbHyp.Text = GetMsg(1131)
        cbInvertKeypad.Text = GetMsg(3031)

    End Sub

    Private Sub VoiceControls()

        'TTS needs to object about VoiceChange for c LL boxes
        Dim ctlControl As System.Windows.Forms.Control

        Dim intMsgBase As Short

        ' Message 99 must parse as a Short, or CShort throws and Load stops.
        intMsgBase = CShort(GetMsg(99))

        ' Me.Controls holds only direct children, so a LoudListBox placed inside a container on
        ' the form is not reached.
        For Each ctlControl In Me.Controls
            If TypeOf ctlControl Is LoudControls.LoudListBox Then
                CType(ctlControl, LoudControls.LoudListBox).MsgBase = intMsgBase
                CType(ctlControl, LoudControls.LoudListBox).SetVoice(objVoice)
                CType(ctlControl, LoudControls.LoudListBox).SetReferee(objReferee)
                ' Quiescent is cleared last, after the voice and referee are in place.
                CType(ctlControl, LoudControls.LoudListBox).Quiescent = False
            End If
        Next ctlControl

    End Sub
End Class
