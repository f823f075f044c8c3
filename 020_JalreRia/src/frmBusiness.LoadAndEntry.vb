' Sets up and tears down a talking calculator view and handles its entry keys: digits, decimal
' point, clear entry, binary and unary operators, and equals. Load fills the button lists,
' captions and speech hookups and resets state, and FormClosed undoes the speech hookups and
' closes the host. The handlers share state: strNewValue/newValue hold the number being typed,
' strOldValue/oldValue the left operand, strLastOp the pending binary operator, and
' strLastOpType/strLast2OpType the kinds of the last two keys. The key kind decides whether the
' next key continues the number or starts a new one. "E" in strNewValue or the display marks an
' error.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports LoudControls
Partial Friend Class frmBusiness
	Inherits frmCalculatorBase
	
    ''' <summary>
    ''' The order of these calls sets each button's position in its list. The shared click handlers
    ''' recover the pressed button with IndexOf, so reordering changes, for example, the index
    ''' passed to AnnounceBiOp.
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
        AddToBiOpListWithHandler(_cmdBiOp_0)
        AddToBiOpListWithHandler(_cmdBiOp_1)
        AddToBiOpListWithHandler(_cmdBiOp_2)
        AddToBiOpListWithHandler(_cmdBiOp_3)
        AddToBiOpListWithHandler(_cmdBiOp_4)
        AddToBiOpListWithHandler(_cmdBiOp_5)
        AddToBiOpListWithHandler(_cmdBiOp_6)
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
        AddToFiancialListWithHandler(_cmdFinancial_0)
        AddToFiancialListWithHandler(_cmdFinancial_1)
        AddToFiancialListWithHandler(_cmdFinancial_2)
        AddToFiancialListWithHandler(_cmdFinancial_3)
        AddToFiancialListWithHandler(_cmdFinancial_4)
        AddToFiancialListWithHandler(_cmdFinancial_5)
        AddToFiancialListWithHandler(_cmdFinancial_6)
        AddToFiancialListWithHandler(_cmdFinancial_7)
        AddToFiancialListWithHandler(_cmdFinancial_8)
        AddToFiancialListWithHandler(_cmdFinancial_9)
        AddToFiancialListWithHandler(_cmdFinancial_10)
    End Sub

    Private Sub frmBusiness_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        frmCTLApp.babel.InjectBoundsIntoWinForm(Me)
        ' Must run before anything that relies on the button lists.
        InitializeButtonList()
        boolSilentEqual = False
        LoadMenuCaptions()
        LoadControlCaptions()
        SetControlValues()
        InitializeMenuHoverEventHandlers(Me)
        InitializeInvertKeypad()
        ' Speech is attached only when speaking is enabled. VoiceControls uses objVoice and
        ' objReferee, so it follows SetupVoice.
        If Not boolDontSpeak Then
            SetupVoice(strVoiceName, strVoiceManuf, strVoiceProduct, intVoiceLang)
            VoiceControls()
        End If
        ' Routes key-down notifications to NotifyKeyDown. FormClosed clears this registration.
        frmCTLApp.NotifyOnKeyDown = Me
        If boolFirstTime Then
            SpeakMessage(GetMsg(101)) ' Speak "Press Alt M for the Menu."
        End If
        txtDisplay.ReadOnly = True
        ' Calculator state is reset first, then the display and memory are set to the string "0",
        ' which the entry handlers compare against.
        Reset_Renamed()
        ResetFinancial()
        txtDisplay.Text = "0"
        strMemory = "0"
        ' The checkbox mirrors boolDontSpeak, so a silent start shows it unchecked.
        If boolDontSpeak Then
            cbSpeak.CheckState = CheckState.Unchecked
        Else
            cbSpeak.CheckState = CheckState.Checked
        End If
        intCalcView = 3
        QueueMessage(GetMsg(307))
        ' FormClosed reads this flag to decide whether to call RestoreApp.
        boolSwitchingView = False
    End Sub

    Private Sub LoadMenuCaptions()
        Me.Text = GetMsg(100) & Space(1) & GetMsg(307)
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
    End Sub

    ' setting text properties in a standalone method
    Private Sub LoadControlCaptions()
        cmdBackspace.Text = GetMsg(1075)
        cmdDecimal.Text = GetMsg(1081)
        cbSpeak.Text = GetMsg(1604)
        ' Each item pairs a value with a spoken/displayed caption taken from the message table.
        lltINTBase.AddItem("360", GetMsg(1563), -1)
        lltINTBase.AddItem("365", GetMsg(1564), -1)
        lltINTBase.HelpString = GetMsg(1565)
        lltPMTMode.AddItem(GetMsg(1566), GetMsg(1568), -1)
        lltPMTMode.AddItem(GetMsg(1567), GetMsg(1569), -1)
        lltPMTMode.HelpString = GetMsg(1570)
        lltOddPeriod.AddItem(GetMsg(1571), GetMsg(1573), -1)
        lltOddPeriod.AddItem(GetMsg(1572), GetMsg(1574), -1)
        lltOddPeriod.HelpString = GetMsg(1575)
        cbInvertKeypad.Text = GetMsg(3031)
    End Sub

    ' setting SetVoice, SetReferee, Quiescent, and MsgBase Properties in a standalone method
    Private Sub VoiceControls()
        Dim ctlControl As System.Windows.Forms.Control
        ' Under Option Strict Off the message is converted to Short at run time, so that entry
        ' must hold a number or this line fails.
        Dim intITEMBASE As Short = GetMsg(99)

        ' Only the form's direct child controls are visited, so list boxes placed inside
        ' containers are not reached.
        For Each ctlControl In Controls
            If TypeOf ctlControl Is LoudListBox Then
                CType(ctlControl, LoudListBox).MsgBase = intITEMBASE
                CType(ctlControl, LoudListBox).SetVoice(objVoice)
                CType(ctlControl, LoudListBox).SetReferee(objReferee)
                CType(ctlControl, LoudListBox).Quiescent = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reverses VoiceControls: it detaches voice and referee and marks each list box quiescent.
    ''' </summary>
    Private Sub SilenceControls()
        Dim ctlControl As System.Windows.Forms.Control

        For Each ctlControl In Controls
            If TypeOf ctlControl Is LoudListBox Then
                CType(ctlControl, LoudListBox).SetVoice(Nothing)
                CType(ctlControl, LoudListBox).SetReferee(Nothing)
                CType(ctlControl, LoudListBox).Quiescent = True
            End If
        Next
    End Sub

    Private Sub frmBusiness_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Teardown order matters: key notifications are unregistered and the list boxes are
        ' silenced before DestroyVoice, so no list box still refers to the voice.
        SaveCalcSettings()
        frmCTLApp.NotifyOnKeyDown = Nothing
        SilenceControls()
        DestroyVoice()
        frmCTLApp.Close()
        ' When the form closes because of a view switch, RestoreApp is skipped.
        If boolSwitchingView = False Then
            RestoreApp("Welnemex 3000 ")
        End If
    End Sub

    ' Suppress the spacebar when above the checkbox keys.
    Public Sub NotifyKeyDown(ByRef KeyCode As Short, ByRef Shift As Short, ByRef boolSuppress As Boolean)
        ' A space press while a CheckBox has focus is reported back as suppressed.
        If KeyCode = System.Windows.Forms.Keys.Space And TypeOf Me.ActiveControl Is CheckBox Then
            boolSuppress = True
        End If
    End Sub

    Private Sub cmdCE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCE.Click
        cmdCE.Focus()
        SpeakMessage(GetMsg(1077)) ' Speak "E N T R Y  C L E A R E D" and Display "0".
        ' After a binary operator, the shown value is promoted to the left operand before
        ' clearing. For example, 5 + CE 3 = keeps 5 as oldValue and 3 as newValue.
        If strLastOpType = "biop" Then
            strOldValue = strNewValue
            oldValue = newValue
        End If
        strNewValue = "0"
        newValue = 0.0#
        boolDecimal = False
        txtDisplay.Text = strNewValue
        ' Shifts the previous key kind into strLast2OpType, as every entry handler does.
        strLast2OpType = strLastOpType
        strLastOpType = "CE"
    End Sub

    Private Sub cmdDecimal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDecimal.Click
        If cmdDecimal.Enabled = False Then Exit Sub
        cmdDecimal.Focus()
        SpeakMessage(GetMsg(1073)) ' Speak "deci mal".
        ' A second decimal press is still spoken but does not change the number.
        If boolDecimal = True Then Exit Sub
        If txtDisplay.Text = "0" Then strNewValue = "0" ' Show leading 0.
        ' After equals, a unary op, memory, a financial key or an error, the point starts a fresh
        ' "0" plus the separator instead of extending the old result.
        If strLastOpType = "equal" Or strLastOpType = "uop" Or strLastOpType = "memory" Or strLastOpType = "fin" Or strNewValue = "E" Then ' Starting a new calculation.
            Reset_Renamed()
            strNewValue = "0"
        End If
        ' After a binary operator, the current value becomes the left operand and entry restarts
        ' as "0" followed by the separator, e.g. "0.".
        If strLastOpType = "biop" Then ' Start a fractional number.
            strOldValue = strNewValue
            oldValue = newValue
            strNewValue = "0" & GetMsg(1081)
        ElseIf strLastOpType <> "decimal" Then ' Decimal has already been entered including previous num pad entries.
            strNewValue = strNewValue & GetMsg(1081)
        End If
        txtDisplay.Text = strNewValue
        boolDecimal = True
        strLast2OpType = strLastOpType
        strLastOpType = "decimal"
    End Sub

    Private Sub cmdDecimal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDecimal.Enter
        SpeakMessage(GetMsg(1073)) ' Speak "deci mal".
    End Sub


    Private Sub cmdDigitList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim tempDigit As Short
        ' The button's position in cmdDigitList is its index, and its caption is the digit
        ' appended.
        tempDigit = cmdDigitList.IndexOf(CType(eventSender, System.Windows.Forms.Button))

        If cmdDigitList(tempDigit).Enabled = False Then Exit Sub
        cmdDigitList(tempDigit).Focus()
        SpeakMessage(cmdDigitList(tempDigit).Text)

        If strLastOpType = "equal" Or strLastOpType = "uop" Or strLastOpType = "memory" Or txtDisplay.Text = "E" Then ' Starting a new calculation.
            Reset_Renamed()
            strNewValue = ""
        End If
        ' These key kinds leave the display unusable for extension, so the calculation restarts.
        If strLastOpType = "ex" Or strLastOpType = "fin" Then ' Display corrupted - start a new calculation.
            Reset_Renamed()
            strNewValue = ""
        End If
        ' After a binary operator or an open parenthesis, the typed value moves to the left
        ' operand and the digit starts a new value.
        If strLastOpType = "biop" Or txtDisplay.Text = "(" Then ' Start a new value.
            strOldValue = strNewValue
            oldValue = newValue
            strNewValue = cmdDigitList(tempDigit).Text
        Else
            ' This reads as (no decimal and display "0") or after ")". Pressing 7 on "0" gives
            ' "7", not "07", while "0." becomes "0.7" because boolDecimal is set.
            If Not boolDecimal And txtDisplay.Text = "0" Or strLastOpType = "rparen" Then strNewValue = "" ' Replace the leading 0 or ")".
            strNewValue = strNewValue & cmdDigitList(tempDigit).Text
        End If
        txtDisplay.Text = strNewValue
        ' CDbl parses with the current culture, matching the separator appended by the decimal
        ' key.
        newValue = CDbl(strNewValue)
        strLast2OpType = strLastOpType
        strLastOpType = "num"
    End Sub

    Private Sub cmdBiOpList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim tempOp As Short
        tempOp = cmdBiOpList.IndexOf(CType(eventSender, System.Windows.Forms.Button))

        ' In the error state a binary operator clears everything and begins a new calculation.
        If strNewValue = "E" Then Reset_Renamed() ' Allow a binary operation to start a new calculation if an error occurred.

        cmdBiOpList(tempOp).Focus()
        AnnounceBiOp(tempOp)

        boolDecimal = False ' Turn off decimal entry so we can enter a positive exponent.

        strNowOp = cmdBiOpList(tempOp).Text
        ' Consecutive operator presses only replace the pending operator. For example, 2 + × keeps
        ' 2 and makes × pending, while 2 + 3 × hands 2, 3 and "+" to Calculate first.
        If strLastOpType <> "biop" Then Calculate(oldValue, newValue, strLastOp)
        strLastOp = strNowOp

        strLast2OpType = strLastOpType
        strLastOpType = "biop"
    End Sub

    Private Sub cmdUOpList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim tempOp As Short
        tempOp = cmdUOpList.IndexOf(CType(eventSender, System.Windows.Forms.Button))

        If cmdUOpList(tempOp).Enabled = False Then Exit Sub
        ' Focus goes to txtMemory rather than the pressed button.
        txtMemory.Focus()
        boolDecimal = False
        strNowOp = cmdUOpList(tempOp).Text

        ' The unary operator is applied directly through Calculate, unless the calculator is in
        ' the error state.
        If strNewValue <> "E" Then Calculate(oldValue, newValue, strNowOp)
        ' A unary op right after a binary operator drops the pending binary operator.
        If strLastOpType = "biop" Then strLastOp = ""

        strLast2OpType = strLastOpType
        strLastOpType = "uop"

        ' Display the value resulting from the unary operation.
        Dim strToBeSpoken As String
        ' The result is spoken immediately when it is an error and queued otherwise.
        strToBeSpoken = DisplaySpeech(txtDisplay.Text)
        If strNewValue = "E" Then
            SpeakMessage(GetMsg(1202)) ' Speak noun, "Error".
        Else
            QueueMessage(strToBeSpoken)
        End If
    End Sub

    Private Sub cmdEqual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEqual.Click
        ' Any run-time error in the calculation or speech below jumps to L0.
        On Error GoTo L0

        ' Equals right after an operator or another equals does not recalculate. Clearing
        ' strLastOp means, for example, that 4 + = leaves 4 displayed with nothing pending.
        If strLastOpType <> "biop" And strLastOpType <> "equal" Then
            Calculate(oldValue, newValue, strLastOp)
        End If
        strLastOp = ""

        Dim strToBeSpoken As String
        strToBeSpoken = DisplaySpeech(txtDisplay.Text)
        If strNewValue = "E" Then
            SpeakMessage(GetMsg(1202)) ' Speak noun, "Error".
        Else
            SpeakMessage(cmdEqual.Text & " " & strToBeSpoken)
        End If

        strLast2OpType = strLastOpType
        strLastOpType = "equal"
        boolDecimal = False

        Exit Sub
' The error path resets state and shows "E", which the other handlers treat as the error state.
L0:
        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub

End Class
