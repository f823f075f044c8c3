Option Strict Off
Option Explicit On

Imports System.Math
Imports BabelizeCS
Imports System.Runtime.InteropServices
Imports Constants = JalreRia.modConstApp
Partial Friend Class frmScientific
    Inherits JalreRia.frmCalculatorBase
    Private WithEvents AppSpy As AxAPPWMSPYLib.AxAppWMSpy
    'These list controls each of the digits, operators, etc., known as the
    'command buttons, and are used to deal with details of access and "switch
    'labels. They also provide a handy list to use to check for various
    'conditions.
    'these are declared at the form scope

    'in sciCalc
    ''' <summary>
    ''' Kept as a string so the display shows every digit. Arithmetic uses the rounded Double.
    ''' </summary>
    Private Const Pi As String = "3.1415926535897932384626433832795"

    Public WithEvents cbSpeak As System.Windows.Forms.CheckBox
    Public WithEvents txtMemory As System.Windows.Forms.TextBox
    Public WithEvents cbHyp As System.Windows.Forms.CheckBox
    Public WithEvents cbInv As System.Windows.Forms.CheckBox
    Public WithEvents lltTrigMode As LoudControls.LoudListBox
    Public WithEvents cmdRightParen As System.Windows.Forms.Button
    Public WithEvents cmdLeftParen As System.Windows.Forms.Button
    Public WithEvents cmdEqual As System.Windows.Forms.Button
    Public WithEvents txtDisplay As System.Windows.Forms.TextBox
    Public WithEvents lltNumBase As LoudControls.LoudListBox

    ''' <summary>
    ''' A button's position in cmdDigitList is the index the digit handlers get back from
    ''' IndexOf, so the order of calls here is significant.
    ''' </summary>
    Private Sub AddToDigitListWithHandler(ByRef btn As Button)

        AddHandler btn.Click, AddressOf cmdDigitList_Click
        AddHandler btn.Enter, AddressOf cmdDigitList_Enter
        AddHandler btn.KeyDown, AddressOf cmdDigitList_KeyDown
        cmdDigitList.Add(btn)
    End Sub
    ''' <summary>
    ''' Operator buttons are found again by IndexOf, and AnnounceBiOp picks their messages by
    ''' Text, not by position.
    ''' </summary>
    Private Sub AddToBiOpListWithHandler(ByRef btn As Button)
        AddHandler btn.Click, AddressOf cmdBiOpList_Click
        AddHandler btn.Enter, AddressOf cmdBiOpList_Enter
        AddHandler btn.KeyDown, AddressOf cmdBiOpList_KeyDown
        cmdBiOpList.Add(btn)
    End Sub
    ''' <summary>
    ''' Memory buttons are dispatched by their Text ("MC", "MR", "MS", "M+", "C", "Pi"). Other
    ''' text gets no action in the click handler.
    ''' </summary>
    Private Sub AddToMemoryListWithHandler(ByRef btn As Button)
        AddHandler btn.Click, AddressOf cmdMemoryList_Click
        AddHandler btn.Enter, AddressOf cmdMemoryList_Enter
        AddHandler btn.KeyDown, AddressOf cmdMemoryList_KeyDown
        cmdMemoryList.Add(btn)
    End Sub
    Private Sub AddToUOpListWithHandler(ByRef btn As Button)
        AddHandler btn.Click, AddressOf cmdUOpList_Click
        AddHandler btn.Enter, AddressOf cmdUOpList_Enter
        AddHandler btn.KeyDown, AddressOf cmdUOpList_KeyDown
        cmdUOpList.Add(btn)
    End Sub
    ''' <summary>
    ''' Initial list choices: the first trig mode and the second number base. M+ treats base
    ''' index 1 as the base needing no conversion.
    ''' </summary>
    Private Sub SetControlValues()
        lltTrigMode.SelectedIndex = 0
        lltNumBase.SelectedIndex = 1
    End Sub

    'UPGRADE_WARNING: Event cbHyp.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbHyp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbHyp.CheckStateChanged
        Dim buf As String
        Dim lngMsg As Short

        ' Keeps the checkbox silent while the form is still being set up. Because Enter reuses
        ' this handler, focus during setup is silent too.
        If IsInitializing Then Exit Sub

        If cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            lngMsg = 1133

            ' All three checkboxes speak their own label followed by message 1134 when checked
            ' or 1135 when unchecked.
            buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1135)
        Else
            lngMsg = 1133
            buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1134)
        End If
        modTTSApp.SpeakMessage(buf)
    End Sub

    'UPGRADE_WARNING: Event cbHyp.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbHyp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbHyp.Enter
        ' Focus speaks the current state using the same text as a change.
        cbHyp_CheckStateChanged(cbHyp, New System.EventArgs())
    End Sub

    'UPGRADE_WARNING: Event cbHyp.KeyUp may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbHyp_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbHyp.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Keys modifier flags sit above bit 16, so this gives Shift=1, Control=2, Alt=4. For
        ' example, Shift+F1 has KeyData &H10070, and &H10070 \ &H10000 = 1.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1137))
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then 'change state
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            ' F7 repeats the label and state without changing it.
            cbHyp_CheckStateChanged(cbHyp, New System.EventArgs())
        End If
    End Sub

    'UPGRADE_WARNING: Event cbInv.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbInv_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbInv.CheckStateChanged
        Dim buf As String
        Dim lngMsg As Short

        If IsInitializing Then Exit Sub

        If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            lngMsg = 1132
            buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1135)
        Else
            lngMsg = 1132
            buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1134)
        End If
        modTTSApp.SpeakMessage(buf)
    End Sub

    'UPGRADE_WARNING: Event cbInv.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbInv_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbInv.Enter
        ' Focus speaks the current state using the same text as a change.
        cbInv_CheckStateChanged(cbInv, New System.EventArgs())
    End Sub

    'UPGRADE_WARNING: Event cbInv.KeyUp may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbInv_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbInv.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            modTTSApp.SpeakMessage(modUtlApp.GetMsg(1136))
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then
            'change state
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            cbInv_CheckStateChanged(cbInv, New System.EventArgs())
        End If
    End Sub

    'UPGRADE_WARNING: Event cbSpeak.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbSpeak_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpeak.CheckStateChanged
        Dim buf As String
        Dim lngMsg As Short

        If IsInitializing Then Exit Sub

        If cbSpeak.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ' The state is spoken before boolDontSpeak is set, so turning speech off is still
            ' announced.
            lngMsg = 1602
            buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1135)
            modTTSApp.SpeakMessage(buf)
            modVarApp.boolDontSpeak = True
        Else
            lngMsg = 1602
            buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1134)
            modVarApp.boolDontSpeak = False
        End If

        ' When speech is turned on, the voice is set up before the controls are voiced. When
        ' it is turned off, the controls are silenced before the voice is destroyed.
        If modVarApp.boolDontSpeak = False Then
            modTTSApp.SetupVoice(modVarApp.strVoiceName, modVarApp.strVoiceManuf, modVarApp.strVoiceProduct, modVarApp.intVoiceLang)
            VoiceControls()
            modTTSApp.SpeakMessage(buf)
        Else
            SilenceControls()
            modTTSApp.DestroyVoice()
        End If
    End Sub

    'UPGRADE_WARNING: Event cbSpeak.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbSpeak_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpeak.Enter
        Dim buf As String
        Dim lngMsg As Short

        ' This handler does not check IsInitializing, so it speaks whenever the checkbox gets
        ' focus.
        If cbSpeak.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            lngMsg = 1602
            buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1135)
            modTTSApp.SpeakMessage(buf)
        Else
            lngMsg = 1602
            buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1134)
            modTTSApp.SpeakMessage(buf)
        End If
    End Sub

    'UPGRADE_WARNING: Event cbSpeak.KeyUp may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cbSpeak_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbSpeak.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim buf As String
        Dim lngMsg As Short

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            lngMsg = 1603
            buf = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buf)
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then
            'change state
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            If cbSpeak.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                lngMsg = 1602
                buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1135)
                modTTSApp.SpeakMessage(buf)
            Else
                lngMsg = 1602
                buf = modUtlApp.GetMsg(lngMsg) & " " & modUtlApp.GetMsg(1134)
                modTTSApp.SpeakMessage(buf)
            End If
        End If
    End Sub

    'UPGRADE_WARNING: Event cmdBackspace.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdBackspace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackspace.Click
        Dim strTemp As String
        Dim intL As Short
        ' Backspace only edits a number being typed: right after a digit, a decimal point or
        ' another backspace, or while the current operator is "+/-". After an operator, a
        ' result or a memory key it does nothing.
        If strLastOpType <> "backspace" And strLastOpType <> "num" And strLastOpType <> "decimal" And strNowOp <> "+/-" Then
            'compare to "RC"?
            Exit Sub
        End If

        'speak an indication of what we're deleting
        If (CStr(Strings.Right(strNewValue, 1)) = CStr(modUtlApp.GetMsg(1081))) Then
            strTemp = modUtlApp.GetMsg(1073)
        Else
            strTemp = Strings.Right(strNewValue, 1)
        End If
        modTTSApp.SpeakMessage(strTemp)
        If boolExp = False Then
            intL = Len(strNewValue)
            ' A single character, or a minus sign plus one digit such as "-5", falls back to
            ' "0" rather than leaving an empty string or a lone "-".
            If intL <= 1 Or (intL = 2 And Strings.Left(strNewValue, 1) = "-") Then
                strNewValue = "0"
            Else
                ' Deleting the decimal character clears boolDecimal, so the decimal point can
                ' be entered again.
                If CStr(Strings.Right(strNewValue, 1)) = CStr(modUtlApp.GetMsg(1081)) Then boolDecimal = False
                strNewValue = Strings.Left(strNewValue, intL - 1)
            End If
        Else 'in exponent
            ' An exponent that already reads zero has nothing left to delete, so the display
            ' and value stay as they are.
            If CDbl(strExp) = 0 Then Exit Sub
            intL = Len(strExp)
            If intL <= 1 Then
                strExp = "0"
            Else
                strExp = Strings.Left(strExp, intL - 1)
            End If
            ' Rebuilds the display from its parts. For example, base "1.5", sign "-" and
            ' exponent "12" after one backspace gives exponent "1" and "1.5e-1". String.Format
            ' returns a digits-only format string unchanged.
            strNewValue = strBase & "e" & strSign & String.Format(strExp, "000")
        End If
        txtDisplay.Text = strNewValue
        ' newValue must follow every change to strNewValue, because Calculate works on the
        ' Double values and not on the display text.
        newValue = ConvertToDouble(strNewValue)
        strLastOpType = "backspace"
    End Sub

    'UPGRADE_WARNING: Event cmdBackspace.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdBackspace_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackspace.Enter
        Dim buff As String
        Dim lngMsg As Short

        lngMsg = 1082
        buff = modUtlApp.GetMsg(lngMsg)
        modTTSApp.SpeakMessage(buff)
    End Sub

    'UPGRADE_WARNING: Event cmdBackspace.KeyDown may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdBackspace_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdBackspace.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim buff As String
        Dim lngMsg As Short

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            lngMsg = 1076
            buff = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buff)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            lngMsg = 1082
            buff = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buff)
        End If
    End Sub

    'UPGRADE_WARNING: Event2 cmdBiOpList.ClickEvent occurs when the control is clicked or its value changes, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    'UPGRADE_WARNING: Event cmdBiOpList.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdBiOpList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdBiOpList.IndexOf(eventSender)
        AnnounceBiOp(Index)
    End Sub

    ''' <summary>
    ''' Sets both the spoken name and the F1 help message for the button. Text not listed here
    ''' leaves the values from the previously announced button in place.
    ''' </summary>
    Private Sub AnnounceBiOp(ByVal Index As Short)
        'UPGRADE_WARNING: Couldn't resolve default property of object cmdBiOpList().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Select Case CStr(cmdBiOpList.Item(Index).Text)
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
            Case "And"
                intMsg = 1042
                intHelpMsg = 1043
            Case "Or"
                intMsg = 1044
                intHelpMsg = 1045
            Case "Xor"
                intMsg = 1046
                intHelpMsg = 1047
            Case "Mod"
                intMsg = 1048
                intHelpMsg = 1049
            Case "x^y"
                intMsg = 1050
                intHelpMsg = 1051
            Case "Lsh"
                intMsg = 1052
                intHelpMsg = 1053
        End Select
        Dim buff As String
        buff = modUtlApp.GetMsg(intMsg)
        modTTSApp.SpeakMessage(buff)
    End Sub

    'UPGRADE_WARNING: Event2 cmdBiOpList.KeyDown occurs when a key is pressed while an object has the focus, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    Private Sub cmdBiOpList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdBiOpList.IndexOf(eventSender)

        ' F1 speaks intHelpMsg as set by the last announcement, from either the operator or
        ' the memory buttons, not the message for Index.
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            Dim msg As String
            msg = modUtlApp.GetMsg(intHelpMsg)
            modTTSApp.SpeakMessage(msg)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then AnnounceBiOp(Index)
    End Sub

    'UPGRADE_WARNING: Event2 cmdCE.ClickEvent occurs when the control is clicked or its value changes, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    'UPGRADE_WARNING: Event cmdCE.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdCE_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCE.Enter
        Dim buf As String
        Dim lngMsg As Short

        lngMsg = 1077
        buf = modUtlApp.GetMsg(lngMsg)
        modTTSApp.SpeakMessage(buf)
    End Sub

    'UPGRADE_WARNING: Event2 cmdCE.KeyDown occurs when a key is pressed while an object has the focus, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    Private Sub cmdCE_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdCE.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim buff As String
        Dim lngMsg As Short

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            lngMsg = 1078
            buff = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buff)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            lngMsg = 1077
            buff = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buff)
        End If
    End Sub

    'UPGRADE_WARNING: Event cmdDecimal.KeyDown may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdDecimal_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdDecimal.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim buf As String
        Dim lngMsg As Short

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            lngMsg = 1074
            buf = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buf)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            lngMsg = 1073
            buf = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buf)
        End If
    End Sub

    'UPGRADE_WARNING: Event2 cmdDigitList.ClickEvent occurs when the control is clicked or its value changes, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    'UPGRADE_WARNING: Event cmdDigitList.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdDigitList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The index comes from the sender's place in cmdDigitList. The button's own Text is
        ' spoken.
        Dim index As Short = cmdDigitList.IndexOf(eventSender)
        Dim strToSpeak As String
        With cmdDigitList.Item(index)
            'UPGRADE_WARNING: Couldn't resolve default property of object cmdDigitList().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            strToSpeak = .Text
            modTTSApp.SpeakMessage(strToSpeak)
            'UPGRADE_WARNING: Couldn't resolve default property of object cmdDigitList().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            .Text = strToSpeak
        End With
    End Sub

    'UPGRADE_WARNING: Event2 cmdDigitList.KeyDown occurs when a key is pressed while an object has the focus, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    Private Sub cmdDigitList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim index As Short = cmdDigitList.IndexOf(eventSender)
        Dim strToSpeak As String
        Dim lngMsg As Short

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            ' Help depends on list position: the first ten buttons added to cmdDigitList get
            ' message 1066, and all later ones get 1067.
            If index < 10 Then
                lngMsg = 1066
                strToSpeak = modUtlApp.GetMsg(lngMsg)
                modTTSApp.SpeakMessage(strToSpeak)
            Else
                lngMsg = 1067
                strToSpeak = modUtlApp.GetMsg(lngMsg)
                modTTSApp.SpeakMessage(strToSpeak)
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            With cmdDigitList.Item(index)
                'UPGRADE_WARNING: Couldn't resolve default property of object cmdDigitList().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                strToSpeak = .Text
                modTTSApp.SpeakMessage(strToSpeak)
                'UPGRADE_WARNING: Couldn't resolve default property of object cmdDigitList().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                .Text = strToSpeak
            End With
        End If
    End Sub

    'UPGRADE_WARNING: Event cmdEqual.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event cmdEqual.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdEqual_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEqual.Enter
        Dim buf As String
        ' boolSilentEqual skips one announcement only. It is cleared after every focus, so the
        ' next focus speaks again.
        If boolSilentEqual = False Then
            'UPGRADE_WARNING: Couldn't resolve default property of object cmdEqual.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            buf = cmdEqual.Text
            Call modTTSApp.SpeakMessage(buf)
        End If
        boolSilentEqual = False
    End Sub

    'UPGRADE_WARNING: Event cmdEqual.KeyDown may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdEqual_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdEqual.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim buf As String
        Dim lngMsg As Short

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            lngMsg = 1072
            buf = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buf)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object cmdEqual.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            buf = cmdEqual.Text
            modTTSApp.SpeakMessage(buf)
        End If
    End Sub

    'UPGRADE_WARNING: Event cmdLeftParen.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdLeftParen_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLeftParen.Enter
        Dim buf As String
        Dim lngMsg As Short

        lngMsg = 1068
        buf = modUtlApp.GetMsg(lngMsg)
        modTTSApp.SpeakMessage(buf)
    End Sub

    'UPGRADE_WARNING: Event cmdLeftParen.KeyDown may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdLeftParen_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdLeftParen.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim buf As String
        Dim lngMsg As Short

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            lngMsg = 1070
            buf = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buf)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            lngMsg = 1068
            buf = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buf)
        End If
    End Sub

    'UPGRADE_WARNING: Event2 cmdMemoryList.ClickEvent occurs when the control is clicked or its value changes, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    Private Sub cmdMemoryList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdMemoryList.IndexOf(eventSender)

        On Error GoTo ErrorHandler

        ' A disabled button ignores the click, so no state changes and nothing is spoken.
        If Not cmdMemoryList.Item(Index).Enabled Then Exit Sub
        ' Moving focus here runs the Enter handler when focus was elsewhere. That handler sets
        ' intHelpMsg, so F1 then gives help for this button.
        cmdMemoryList.Item(Index).Focus()

        'UPGRADE_WARNING: Couldn't resolve default property of object cmdMemoryList().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Select Case CStr(cmdMemoryList.Item(Index).Text)
            Case "MC" 'clear button
                intMsg = 1054
                'To clear added, you need the default value
                strMemory = "0"
                txtMemory.Text = ""
            Case "MR"
                ' When an operator was just pressed, the value on display becomes the left
                ' operand before memory replaces it. So "5 + MR" keeps the 5.
                If strLastOpType = "biop" Then
                    strOldValue = strNewValue
                    oldValue = newValue
                End If
                strNewValue = strMemory
                newValue = ConvertToDouble(strNewValue)
                txtDisplay.Text = strNewValue
                intMsg = 1056
            Case "MS"
                ' Stores the displayed text as it is, not newValue.
                strMemory = txtDisplay.Text
                txtMemory.Text = "M"
                intMsg = 1058
            Case "M+"
                strMemory = CStr(ConvertToDouble(strMemory) + ConvertToDouble(txtDisplay.Text))
                ' The sum is built with CStr of a Double. When the base list is not at index
                ' 1, it is passed to ConvertBWNumBases from index 1 to the current base.
                If intNewBase <> 1 Then ConvertBWNumBases(1, intNewBase, strMemory)
                txtMemory.Text = "M" 'memory string
                intMsg = 1060
            Case "C"
                intMsg = 1062
                'clear all
                Reset_Renamed()
                txtDisplay.Text = "0"
            Case "Pi"
                ' Same rule as MR: after an operator, the current value becomes the left
                ' operand before Pi replaces it.
                If strLastOpType = "biop" Then
                    strOldValue = strNewValue
                    oldValue = newValue
                End If
                strNewValue = Pi
                ' The Pi string has more digits than a Double can hold. Parsing rounds it, while
                ' the display keeps the full string.
                newValue = Double.Parse(strNewValue, System.Globalization.CultureInfo.InvariantCulture)
                txtDisplay.Text = strNewValue
                intMsg = 1064
        End Select
        Dim buff As String
        buff = modUtlApp.GetMsg(intMsg)
        modTTSApp.SpeakMessage(buff)
        ' Marking the last step as "memory" makes a following backspace do nothing until a
        ' digit or decimal point is typed.
        strLastOpType = "memory"
        boolDecimal = False
        Exit Sub
' Any error in a memory key clears all state and shows "E".
ErrorHandler:
        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub

    'UPGRADE_WARNING: Event2 cmdMemoryList.ClickEvent occurs when the control is clicked or its value changes, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    'UPGRADE_WARNING: Event cmdMemoryList.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdMemoryList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdMemoryList.IndexOf(eventSender)
        AnnounceMemory(Index)
    End Sub

    ''' <summary>
    ''' Sets intMsg and intHelpMsg at form level. Memory F1 and the click handler depend on
    ''' these values.
    ''' </summary>
    Private Sub AnnounceMemory(ByVal Index As Short)
        'UPGRADE_WARNING: Couldn't resolve default property of object cmdMemoryList().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Select Case CStr(cmdMemoryList.Item(Index).Text)
            Case "MC" 'clear button
                intMsg = 1054
                intHelpMsg = 1055
            Case "MR"
                intMsg = 1056
                intHelpMsg = 1057
            Case "MS"
                intMsg = 1058
                intHelpMsg = 1059
            Case "M+"
                intMsg = 1060
                intHelpMsg = 1061
            Case "C"
                intMsg = 1062
                intHelpMsg = 1063
            Case "Pi"
                intMsg = 1064
                intHelpMsg = 1065
        End Select
        Dim buff As String
        buff = modUtlApp.GetMsg(intMsg)
        modTTSApp.SpeakMessage(buff)
    End Sub

    'UPGRADE_WARNING: Event2 cmdMemoryList.KeyDown occurs when a key is pressed while an object has the focus, and may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="37548E6A-8C0A-4A91-A6FD-FB302B78C2B6"'
    Private Sub cmdMemoryList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdMemoryList.IndexOf(eventSender)

        ' Like the operator keys, help comes from the shared intHelpMsg set when this button
        ' was last announced.
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            Dim msg As String
            msg = modUtlApp.GetMsg(intHelpMsg)
            modTTSApp.SpeakMessage(msg)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then AnnounceMemory(Index)
    End Sub

    'UPGRADE_WARNING: Event cmdLeftParen.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdLeftParen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLeftParen.Click
        Dim buf As String
        Dim lngMsg As Short

        cmdLeftParen.Focus()
        lngMsg = 1068
        buf = modUtlApp.GetMsg(lngMsg)
        modTTSApp.SpeakMessage(buf)
        ' A parenthesis typed after a finished result (equal, unary operator or closing
        ' parenthesis) starts a new expression, so all earlier state is cleared first.
        If strLastOpType = "equal" Or strLastOpType = "uop" Or strLastOpType = "rparen" Then Reset_Renamed()
        strLastOpType = "lparen"

        ' An open parenthesis inside another one pushes a left operand of "0" with "+".
        ' Closing the inner group then leaves 0 + (inner result) as the pending operation.
        If boolParen Then
            'just add to the display
            strNewValue = "0"
            newValue = 0#
            strNowOp = "+"
            strLastOpType = "biop"
            txtDisplay.Text = txtDisplay.Text & "("
        Else
            txtDisplay.Text = "("
        End If
        boolParen = True
        intNumParen = intNumParen + 1
        ' Each open parenthesis grows both stacks by one and uses slots 1 to intNumParen. Slot
        ' 0 is never written here.
        ReDim Preserve strLeft(intNumParen)
        ReDim Preserve strOp(intNumParen)
        ' Saves the outer left operand and its operator, so the matching right parenthesis can
        ' restore them.
        strLeft(intNumParen) = strNewValue
        strOp(intNumParen) = strNowOp
    End Sub

    'UPGRADE_WARNING: Event cmdRightParen.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdRightParen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRightParen.Click
        Dim buf As String
        Dim lngMsg As Short

        cmdRightParen.Focus()
        lngMsg = 1069
        buf = modUtlApp.GetMsg(lngMsg)
        modTTSApp.SpeakMessage(buf)

        ' Without an open parenthesis or a pending operator there is nothing to close. The
        ' name has already been spoken above, so even an ignored press is voiced.
        If intNumParen < 1 Or strLastOp = "" Then Exit Sub
        ' Calculate has to run before oldValue and strLastOp are replaced below, because it
        ' works on the inner expression's operands.
        Call Calculate(oldValue, newValue, strLastOp)
        ' Pops the saved outer operand and operator. They become the left side and pending
        ' operator for whatever follows the closing parenthesis.
        strOldValue = strLeft(intNumParen)
        oldValue = ConvertToDouble(strOldValue)
        strLastOp = strOp(intNumParen)
        ' The arrays are not shrunk. The next open parenthesis overwrites the old slot when it
        ' grows them again.
        intNumParen = intNumParen - 1
        strLastOpType = "rparen"
    End Sub

    'UPGRADE_WARNING: Event cmdRightParen.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdRightParen_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRightParen.Enter
        Dim buf As String
        Dim lngMsg As Short

        lngMsg = 1069
        buf = modUtlApp.GetMsg(lngMsg)
        modTTSApp.SpeakMessage(buf)
    End Sub

    'UPGRADE_WARNING: Event cmdRightParen.KeyDown may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdRightParen_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdRightParen.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim buf As String
        Dim lngMsg As Short

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            lngMsg = 1071
            buf = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buf)
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then
            lngMsg = 1069
            buf = modUtlApp.GetMsg(lngMsg)
            modTTSApp.SpeakMessage(buf)
        End If
    End Sub

    Private Sub cmdUOpList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdUOpList.IndexOf(eventSender)
        AnnounceUOp(Index)
    End Sub

End Class
