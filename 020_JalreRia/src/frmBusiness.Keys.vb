' Handles the click, focus and key events of a speaking business calculator's buttons and speech
' checkbox. Most buttons announce themselves through SpeakMessage when they gain focus and again
' on F7, and speak a help message on F1. Buttons of one kind share handlers, and each handler
' finds the pressed button by its position in that kind's list. The fields strLastOpType and
' strLast2OpType hold the last two operation kinds, which decide what backspace and the financial
' keys do. The announce routines leave message numbers in intMsg and intHelpMsg, which the F1
' handlers then read.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmBusiness
    Inherits frmCalculatorBase
#Region "Fields"
#End Region
#Region "Controls"
#End Region
#Region "List Maintenance"
    ''' <summary>
    ''' Attaches the shared digit handlers and appends the button to cmdDigitList; those handlers
    ''' use IndexOf, so the order of these calls fixes each button's index.
    ''' </summary>
    Private Sub AddToDigitListWithHandler(ByRef btn As System.Windows.Forms.Button)
        AddHandler btn.Click, AddressOf cmdDigitList_Click
        AddHandler btn.Enter, AddressOf cmdDigitList_Enter
        AddHandler btn.KeyDown, AddressOf cmdDigitList_KeyDown
        cmdDigitList.Add(btn)
    End Sub
    ''' <summary>
    ''' Same wiring for binary-operator buttons; AnnounceBiOp later chooses messages by caption, not
    ''' by index.
    ''' </summary>
    Private Sub AddToBiOpListWithHandler(ByRef btn As System.Windows.Forms.Button)
        AddHandler btn.Click, AddressOf cmdBiOpList_Click
        AddHandler btn.Enter, AddressOf cmdBiOpList_Enter
        AddHandler btn.KeyDown, AddressOf cmdBiOpList_KeyDown
        cmdBiOpList.Add(btn)
    End Sub
    ''' <summary>
    ''' Same wiring for memory buttons into cmdMemoryList.
    ''' </summary>
    Private Sub AddToMemoryListWithHandler(ByRef btn As System.Windows.Forms.Button)
        AddHandler btn.Click, AddressOf cmdMemoryList_Click
        AddHandler btn.Enter, AddressOf cmdMemoryList_Enter
        AddHandler btn.KeyDown, AddressOf cmdMemoryList_KeyDown
        cmdMemoryList.Add(btn)
    End Sub
    ''' <summary>
    ''' Same wiring for unary-operator buttons into cmdUOpList.
    ''' </summary>
    Private Sub AddToUOpListWithHandler(ByRef btn As System.Windows.Forms.Button)
        AddHandler btn.Click, AddressOf cmdUOpList_Click
        AddHandler btn.Enter, AddressOf cmdUOpList_Enter
        AddHandler btn.KeyDown, AddressOf cmdUOpList_KeyDown
        cmdUOpList.Add(btn)
    End Sub
    ''' <summary>
    ''' Same wiring for financial buttons; cmdFinancialList_Click chooses the register from the
    ''' button's Text.
    ''' </summary>
    Private Sub AddToFiancialListWithHandler(ByRef btn As System.Windows.Forms.Button)
        AddHandler btn.Click, AddressOf cmdFinancialList_Click
        AddHandler btn.Enter, AddressOf cmdFinancialList_Enter
        AddHandler btn.KeyDown, AddressOf cmdFinancialList_KeyDown
        cmdFinancialList.Add(btn)
    End Sub
#End Region
#Region "Initialization/Destruction"
    ''' <summary>
    ''' Starts each of the three drop-down lists on its first entry, which requires every list to
    ''' hold at least one item.
    ''' </summary>
    Private Sub SetControlValues()
        lltINTBase.SelectedIndex = 0
        lltPMTMode.SelectedIndex = 0
        lltOddPeriod.SelectedIndex = 0
    End Sub
#End Region
    Private Sub cbSpeak_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpeak.CheckStateChanged
        'this gets fired during InitializeComponent, ignore it until the form is ready
        If IsInitializing Then Exit Sub
        Dim sTmp As String
        ' Turning speech off speaks the notice before the voice is destroyed, while a voice still
        ' exists; turning it on creates the voice first and speaks afterwards.
        If cbSpeak.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            sTmp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1135)
            SpeakMessage(sTmp)
            boolDontSpeak = True
        Else
            sTmp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1134)
            boolDontSpeak = False
        End If
        If boolDontSpeak = False Then
            SetupVoice(strVoiceName, strVoiceManuf, strVoiceProduct, intVoiceLang)
            VoiceControls()
            SpeakMessage(sTmp)
        Else
            SilenceControls()
            DestroyVoice()
        End If
    End Sub
    ''' <summary>
    ''' Speaks the checkbox state on focus, with message 1135 when unchecked (CheckState 0) and 1134
    ''' otherwise.
    ''' </summary>
    Private Sub cbSpeak_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpeak.Enter
        Dim sTmp As String
        If cbSpeak.CheckState = 0 Then
            sTmp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1135)
            SpeakMessage(sTmp)
        Else
            sTmp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1134)
            SpeakMessage(sTmp)
        End If
    End Sub
    ''' <summary>
    ''' Runs on KeyUp rather than KeyDown: F1 speaks help 1603, F7 repeats the on/off state, and
    ''' Space is left to CheckStateChanged.
    ''' </summary>
    Private Sub cbSpeak_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbSpeak.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Moves the modifier bits down, so Shift+key gives 1, Ctrl gives 2 and Alt gives 4; for
        ' example KeyData &H10041 divided by &H10000 gives 1.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(1603)
            SpeakMessage(sTmp)
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            If cbSpeak.CheckState = 0 Then
                sTmp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1135)
                SpeakMessage(sTmp)
            Else
                sTmp = modUtlApp.GetMsg(1602) & " " & modUtlApp.GetMsg(1134)
                SpeakMessage(sTmp)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Backspace only acts straight after a digit, a decimal point, another backspace or a +/-
    ''' press, so a result or a value left by an operator is never trimmed.
    ''' </summary>
    Private Sub cmdBackspace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackspace.Click
        Dim i As Short
        Dim strKeyIn As String
        If strLastOpType <> "backspace" And strLastOpType <> "num" And strLastOpType <> "decimal" And strNowOp <> "+/-" Then Return
        'Press on backspace or +/-, set new value.
        strKeyIn = VB.Right(strNewValue, 1)
        ' Speaks the character about to be removed; the decimal separator text (1081) is spoken as
        ' the word from message 1073.
        If strKeyIn = modUtlApp.GetMsg(1081) Then strKeyIn = modUtlApp.GetMsg(1073)
        SpeakMessage(strKeyIn)
        If strLastOpType <> "backspace" And strLastOpType <> "num" And strLastOpType <> "decimal" And strNowOp <> "+/-" Then Return
        'Normally, backspace will remove the last digit of strNewValue.
        i = VB.Len(strNewValue)
        'But when there are not enough digits to remove, strNewValue is reset to 0.
        If i <= 1 Or i = 2 And VB.Left(strNewValue, 1) = "-" Then
            ' A single character, or a minus sign plus one digit such as "-7", becomes "0", so a
            ' lone "-" is never left.
            strNewValue = "0"
        Else
            'After press on +/-, the decimal point issue may change,
            'removing "+/-" operation's effect to the decimal point will clarify it.
            If (VB.Right(strNewValue, 1) = modUtlApp.GetMsg(1081)) Then boolDecimal = False
            'Remove the strKeyIn and recal.
            strNewValue = VB.Left(strNewValue, i - 1)
        End If
        ' The string is converted to newValue implicitly; for example "12.5" trimmed to "12."
        ' gives newValue 12.
        txtDisplay.Text = strNewValue
        newValue = strNewValue
        'Analysis if any value input after that.
        strLast2OpType = strLastOpType
        ' Recording "backspace" lets the next backspace pass the guard at the top, and the earlier
        ' kind moves into strLast2OpType.
        strLastOpType = "backspace"
    End Sub
    Private Sub cmdBackspace_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackspace.Enter
        Dim sTmp As String
        sTmp = modUtlApp.GetMsg(1082)
        SpeakMessage(sTmp)
    End Sub
    Private Sub cmdBackspace_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdBackspace.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(1076)
            SpeakMessage(sTmp)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            sTmp = modUtlApp.GetMsg(1082)
            SpeakMessage(sTmp)
        End If
    End Sub
    ''' <summary>
    ''' Focus on an operator button announces it, using the button's position in cmdBiOpList.
    ''' </summary>
    Private Sub cmdBiOpList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdBiOpList.IndexOf(CType(eventSender, System.Windows.Forms.Button))
        AnnounceBiOp(Index)
    End Sub
    ''' <summary>
    ''' Maps the caption to a spoken-name number and a help number in the shared fields; a caption
    ''' not listed keeps the previous numbers, so the last announced message is spoken again.
    ''' </summary>
    Private Sub AnnounceBiOp(ByVal Index As Short)
        Dim sTmp As String
        Select Case cmdBiOpList(Index).Text
            Case "*"
                intMsg = 1034
                intHelpMsg = 1035
            Case "/"
                intMsg = 1036
                intHelpMsg = 1037
            Case "-"
                intMsg = 1038
                intHelpMsg = 1039
            Case "+"
                intMsg = 1040
                intHelpMsg = 1041
            Case "date"
                intMsg = 1546
                intHelpMsg = 1547
            Case "%T"
                intMsg = 1548
                intHelpMsg = 1549
            Case "d%"
                intMsg = 1550
                intHelpMsg = 1551
        End Select
        sTmp = modUtlApp.GetMsg(intMsg)
        SpeakMessage(sTmp)
    End Sub
    ''' <summary>
    ''' F1 speaks intHelpMsg as the most recent announcement left it; focus entry announces this
    ''' button, so this is normally its own help.
    ''' </summary>
    Private Sub cmdBiOpList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdBiOpList.IndexOf(CType(eventSender, System.Windows.Forms.Button))
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(intHelpMsg)
            SpeakMessage(sTmp)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            AnnounceBiOp(Index)
        End If
    End Sub
    ''' <summary>
    ''' Does nothing but focus and record "cal"; the next financial key then computes its register
    ''' instead of storing into it.
    ''' </summary>
    Private Sub cmdCal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCal.Click
        cmdCal.Focus()
        strLast2OpType = strLastOpType
        strLastOpType = "cal"
    End Sub
    Private Sub cmdCal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCal.Enter
        Dim sTmp As String
        sTmp = modUtlApp.GetMsg(1558)
        SpeakMessage(sTmp)
    End Sub
    Private Sub cmdCal_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdCal.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(1559)
            SpeakMessage(sTmp)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            sTmp = modUtlApp.GetMsg(1558)
            SpeakMessage(sTmp)
        End If
    End Sub
    Private Sub cmdCE_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCE.Enter
        Dim sTmp As String
        sTmp = modUtlApp.GetMsg(1077)
        SpeakMessage(sTmp)
    End Sub
    Private Sub cmdCE_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdCE.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(1078)
            SpeakMessage(sTmp)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            sTmp = modUtlApp.GetMsg(1077)
            SpeakMessage(sTmp)
        End If
    End Sub
    Private Sub cmdDecimal_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdDecimal.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(1074)
            SpeakMessage(sTmp)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            sTmp = modUtlApp.GetMsg(1073)
            SpeakMessage(sTmp)
        End If
    End Sub
    ''' <summary>
    ''' Digit buttons speak their own caption, so they need no message table.
    ''' </summary>
    Private Sub cmdDigitList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdDigitList.IndexOf(CType(eventSender, System.Windows.Forms.Button))
        Dim btn As System.Windows.Forms.Button = cmdDigitList.Item(Index)
        Dim sTmp As String
        sTmp = btn.Text
        SpeakMessage(sTmp)
        btn.Text = sTmp
    End Sub
    ''' <summary>
    ''' F1 gives one shared help message (1066) for every digit, and F7 repeats the caption.
    ''' </summary>
    Private Sub cmdDigitList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdDigitList.IndexOf(CType(eventSender, System.Windows.Forms.Button))
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(1066)
            SpeakMessage(sTmp)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            Dim btn As System.Windows.Forms.Button = cmdDigitList.Item(Index)
            sTmp = btn.Text()
            SpeakMessage(sTmp)
            btn.Text = sTmp
        End If
    End Sub
    ''' <summary>
    ''' boolSilentEqual silences one announcement only, because it is cleared after every focus
    ''' entry.
    ''' </summary>
    Private Sub cmdEqual_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEqual.Enter
        Dim sTmp As String
        If Not boolSilentEqual Then
            sTmp = cmdEqual.Text
            SpeakMessage(sTmp)
        End If
        boolSilentEqual = False
    End Sub
    Private Sub cmdEqual_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdEqual.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(1072)
            SpeakMessage(sTmp)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            sTmp = cmdEqual.Text
            SpeakMessage(sTmp)
        End If
    End Sub
    Private Sub cmdFinancialList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdFinancialList.IndexOf(CType(eventSender, System.Windows.Forms.Button))
        AnnounceFinancial(Index)
    End Sub
    ''' <summary>
    ''' Uses the same caption-to-message scheme as AnnounceBiOp, filling intMsg and intHelpMsg for
    ''' the financial keys.
    ''' </summary>
    Private Sub AnnounceFinancial(ByVal Index As Short)
        Dim sTmp As String
        Select Case cmdFinancialList(Index).Text
            Case "n"
                intMsg = 1500
                intHelpMsg = 1501
            Case "i"
                intMsg = 1502
                intHelpMsg = 1503
            Case "PV"
                intMsg = 1504
                intHelpMsg = 1505
            Case "PMT"
                intMsg = 1506
                intHelpMsg = 1507
            Case "FV"
                intMsg = 1508
                intHelpMsg = 1509
            Case "CF0"
                intMsg = 1510
                intHelpMsg = 1511
            Case "CFj"
                intMsg = 1512
                intHelpMsg = 1513
            Case "Nj"
                intMsg = 1514
                intHelpMsg = 1515
            Case "j"
                intMsg = 1516
                intHelpMsg = 1517
            Case "beg"
                intMsg = 1518
                intHelpMsg = 1519
            Case "end"
                intMsg = 1520
                intHelpMsg = 1521
        End Select
        sTmp = modUtlApp.GetMsg(intMsg)
        SpeakMessage(sTmp)
    End Sub
    ''' <summary>
    ''' The previous operation picks one of three modes: after rcl the register is recalled into the
    ''' display (which=1), after cal it is computed by CalcFinancial (which=2), and otherwise the
    ''' current entry is stored into it (which=0).
    ''' </summary>
    Private Sub cmdFinancialList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim index As Short = cmdFinancialList.IndexOf(CType(eventSender, System.Windows.Forms.Button))
        On Error GoTo ErrHandler
        If Not cmdFinancialList(index).Enabled Then Exit Sub
        ' An "E" error display is cleared by any financial key except recall, which can overwrite
        ' it with a stored value.
        If txtDisplay.Text = "E" And strLastOpType <> "rcl" Then
            Reset_Renamed()
            txtDisplay.Text = "0"
            Exit Sub
        End If
        Dim which As Short = -1
        'make life simpler
        If strLastOpType = "rcl" Then
            which = 1
            ' When recall follows a binary operator, the current entry is copied into the
            ' old-value pair before newValue is overwritten below.
            If strLast2OpType = "biop" Then
                strOldValue = strNewValue
                oldValue = newValue
            End If
        ElseIf strLastOpType = "cal" Then
            which = 2
            ' The compute path is tagged "uop" and returns early, skipping the store, recall and
            ' speech steps below.
            CalcFinancial(cmdFinancialList(index).Text)
            strLast2OpType = strLastOpType
            strLastOpType = "uop"
            boolDecimal = False
            Exit Sub
        Else
            which = 0
        End If
        Dim strFin As String = cmdFinancialList(index).Text
        Select Case strFin
            Case "n"
                intMsg = 1500
                If which = 1 Then
                    newValue = numPeriods
                ElseIf which = 0 Then
                    numPeriods = newValue
                End If
            Case "i"
                intMsg = 1502
                If which = 1 Then
                    ' The rate is held as a fraction but entered and shown as a percent: entering
                    ' 8 stores 0.08, and recalling it gives 8.
                    newValue = iRate * 100
                ElseIf which = 0 Then
                    iRate = newValue / 100
                End If
            Case "PV"
                intMsg = 1504
                If which = 1 Then
                    newValue = pvalue
                ElseIf which = 0 Then
                    pvalue = newValue
                End If
            Case "PMT"
                intMsg = 1506
                If which = 1 Then
                    newValue = pmtperperiod
                ElseIf which = 0 Then
                    pmtperperiod = newValue
                End If
            Case "FV"
                intMsg = 1508
                If which = 1 Then
                    newValue = fvalue
                ElseIf which = 0 Then
                    fvalue = newValue
                End If
            Case "CF0"
                intMsg = 1510
                If which = 1 Then
                    newValue = CashFlow0
                ElseIf which = 0 Then
                    CashFlow0 = newValue
                End If
            Case "CFj"
                intMsg = 1512
                If which = 1 Then
                    ' J counts from 1, so J=1 reads CashFlowj(0); if J is outside 1 to
                    ' numCashFlow, recall gives 0.
                    If J > 0 And J <= numCashFlow Then
                        newValue = CashFlowj(J - 1)
                    Else
                        newValue = 0
                    End If
                ElseIf which = 0 Then
                    ' After sto, CFj overwrites entry J; otherwise it appends a flow, for example
                    ' with 2 flows, entering 500 sets numCashFlow to 3 and CashFlowj(2) to 500.
                    If strLastOpType = "sto" Then
                        If J > 0 And J <= numCashFlow Then
                            CashFlowj(J - 1) = newValue
                        End If
                    Else
                        numCashFlow = numCashFlow + 1
                        ReDim Preserve CashFlowj(numCashFlow)
                        CashFlowj(numCashFlow - 1) = newValue
                    End If
                End If
            Case "Nj"
                intMsg = 1514
                If which = 1 Then
                    newValue = numConsequtive
                ElseIf which = 0 Then
                    Dim i As Short
                    ' Repeats the last entered flow: with 3 flows and an entry of 4, numCashFlow
                    ' becomes 6 and slots 3, 4 and 5 copy slot 2, so that amount appears four
                    ' times.
                    numCashFlow = numCashFlow + newValue - 1
                    numConsequtive = newValue
                    ReDim Preserve CashFlowj(numCashFlow)
                    For i = 1 To newValue - 1
                        CashFlowj(numCashFlow - i) = CashFlowj(numCashFlow - newValue)
                    Next i
                End If
            Case "j"
                intMsg = 1516
                If which = 1 Then
                    ' Recalling j gives the number of cash flows, not the stored J.
                    newValue = numCashFlow
                ElseIf which = 0 Then
                    J = newValue
                End If
            Case "beg"
                intMsg = 1518
                If which = 1 Then
                    newValue = FromDate(begindate)
                ElseIf which = 0 Then
                    ' Dates are stored by parsing the typed text strNewValue, not the numeric
                    ' newValue, and are recalled through FromDate.
                    begindate = GetDate(strNewValue)
                End If
            Case "end"
                intMsg = 1520
                If which = 1 Then
                    newValue = FromDate(enddate)
                ElseIf which = 0 Then
                    enddate = GetDate(strNewValue)
                End If
        End Select
        ' Both recall and store are tagged "fin", which is not one of the kinds that backspace
        ' accepts.
        strLast2OpType = strLastOpType
        strLastOpType = "fin"
        boolDecimal = False
        ' Recalled dates are shown as returned; other values use two decimals, so 1234.5 shows as
        ' "1234.50". The display is then spoken after the register name.
        If which = 1 Then
            strNewValue = newValue
            If strFin = "beg" Or strFin = "end" Then
                txtDisplay.Text = newValue
            Else
                txtDisplay.Text = VB.Format(newValue, "###0.00")
            End If
            SpeakMessage(modUtlApp.GetMsg(intMsg) & " " & txtDisplay.Text)
        ElseIf which = 0 Then
            ' Store mode speaks message 1562 with the register's name put in at its wildcard.
            SpeakMessage(InsertAtWildCard(modUtlApp.GetMsg(1562), modUtlApp.GetMsg(intMsg)))
        End If
        Exit Sub
' A runtime error in this routine resets the calculator and shows "E", which the check near the
' top clears on the next non-recall financial key.
ErrHandler:
        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
        SpeakMessage(modUtlApp.GetMsg(1202))
    End Sub
    ''' <summary>
    ''' F1 speaks whatever help number the last announcement stored; F7 announces this button again.
    ''' </summary>
    Private Sub cmdFinancialList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdFinancialList.IndexOf(CType(eventSender, System.Windows.Forms.Button))
        Dim sTmp As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            sTmp = modUtlApp.GetMsg(intHelpMsg)
            SpeakMessage(sTmp)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            AnnounceFinancial(Index)
        End If
    End Sub
End Class
