' Runs a spoken four-function calculator with memory keys and a running history. Buttons are kept
' in four lists by role, and each list shares one set of Click, Enter and KeyDown handlers. Click
' handlers update the shared entry state: the current entry, the left operand, the pending
' operator and the kind of the last action. Calculate applies an operator and appends a line to
' the history box. Focus and F7 speak a button's name, and F1 speaks help for the last button
' announced. The form's KeyDown maps keyboard keys onto the same click handlers, so mouse and
' keyboard input follow one path.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Friend Class frmStandard
	Inherits frmCalculatorBase

    ''' <summary>
    ''' Digit buttons in the order they are added, so a button's index equals its digit; the
    ''' keyboard handler relies on this when it computes KeyCode - D0.
    ''' </summary>
    Dim cmdDigitList As New List(Of Button)
    ''' <summary>
    ''' Binary operator buttons; the keyboard handler reaches them by position 0 to 3 for multiply,
    ''' divide, subtract and add, while AnnounceBiOp and Calculate go by each button's caption.
    ''' </summary>
    Dim cmdBiOpList As New List(Of Button)
    ''' <summary>
    ''' Memory buttons, reached from the keyboard by position 0 to 4 and told apart in code by
    ''' caption (MC, MR, MS, M+, C).
    ''' </summary>
    Dim cmdMemoryList As New List(Of Button)
    ''' <summary>
    ''' Unary operator buttons, reached from the keyboard by position and dispatched in Calculate by
    ''' caption.
    ''' </summary>
    Dim cmdUOpList As New List(Of Button)

    ''' <summary>
    ''' Left operand as text; it takes the current entry's value when a new number starts after an
    ''' operator.
    ''' </summary>
    Private strOldValue As String
    ''' <summary>
    ''' Text of the current entry as shown on the display; the value "E" marks an error state that
    ''' several handlers test for.
    ''' </summary>
    Private strNewValue As String
    ''' <summary>
    ''' Numeric form of the left operand, passed to Calculate as x.
    ''' </summary>
    Private oldValue As Double
    ''' <summary>
    ''' Numeric form of the current entry; Calculate also writes its result here, so after a
    ''' calculation it holds the result.
    ''' </summary>
    Private newValue As Double
    ''' <summary>
    ''' True once the current entry holds a decimal point, so a second point is refused; it is
    ''' cleared whenever a new number begins.
    ''' </summary>
    Private boolDecimal As Boolean
    ''' <summary>
    ''' Memory register kept as text, "0" after clearing; MR and M+ convert it with CDbl.
    ''' </summary>
    Private strMemory As String
    ''' <summary>
    ''' Operator waiting to be applied when the next operator or equals arrives; an empty string
    ''' means nothing is pending and Calculate does nothing.
    ''' </summary>
    Private strLastOp As String
    ''' <summary>
    ''' Kind of the last action ("num", "decimal", "biop", "uop", "equal", "memory", "CE",
    ''' "backspace", or empty after Reset_Renamed); digit, decimal and backspace handlers use it to
    ''' decide whether to extend the entry or start a new one.
    ''' </summary>
    Private strLastOpType As String
    ''' <summary>
    ''' Caption of the operator just pressed; for a binary operator it becomes strLastOp once the
    ''' previous pending operator has been applied.
    ''' </summary>
    Private strNowOp As String
    ''' <summary>
    ''' Message id of the spoken help for the button announced last; the F1 handlers read it, so F1
    ''' follows whichever Announce routine ran most recently.
    ''' </summary>
    Private intHelpMsg As Short
    ''' <summary>
    ''' Message id of the short spoken name set by the Announce routines.
    ''' </summary>
    Private intMsg As Short
	''' <summary>
	''' Set by the form KeyDown handler just before it moves focus to the equal button, so that the
	''' focus change does not say "=" over the key's own announcement; cleared after one use.
	''' </summary>
	Private boolSilentEqual As Boolean
	''' <summary>
	''' When True, Load speaks a greeting and AppActivated does not repeat the window title.
	''' </summary>
	Private boolFirstTime As Boolean

    'Declare variables to store the History and the Result
    Private strHistory As String
    ''' <summary>
    ''' Accumulated history, one line per calculation, copied into txtResult after each one.
    ''' </summary>
    Private strResult As String

    ''' <summary>
    ''' Wires a digit button to the shared digit handlers and appends it to the list; the order of
    ''' calls decides each button's index.
    ''' </summary>
    Private Sub AddToDigitListWithHandler(ByRef btn As Button)
        AddHandler btn.Click, AddressOf Me.cmdDigitList_Click
        AddHandler btn.Enter, AddressOf Me.cmdDigitList_Enter
        AddHandler btn.KeyDown, AddressOf Me.cmdDigitList_KeyDown
        cmdDigitList.Add(btn)
    End Sub
    ''' <summary>
    ''' Same wiring for a binary operator button; the order of calls sets the positions the keyboard
    ''' shortcuts use.
    ''' </summary>
    Private Sub AddToBiOpListWithHandler(ByRef btn As Button)
        AddHandler btn.Click, AddressOf Me.cmdBiOpList_Click
        AddHandler btn.Enter, AddressOf Me.cmdBiOpList_Enter
        AddHandler btn.KeyDown, AddressOf Me.cmdBiOpList_KeyDown
        cmdBiOpList.Add(btn)
    End Sub
    ''' <summary>
    ''' Same wiring for a memory button; positions 0 to 4 are the targets of Ctrl+L, Ctrl+R, Ctrl+M,
    ''' Ctrl+P and Escape.
    ''' </summary>
    Private Sub AddToMemoryListWithHandler(ByRef btn As Button)
        AddHandler btn.Click, AddressOf Me.cmdMemoryList_Click
        AddHandler btn.Enter, AddressOf Me.cmdMemoryList_Enter
        AddHandler btn.KeyDown, AddressOf Me.cmdMemoryList_KeyDown
        cmdMemoryList.Add(btn)
    End Sub
    ''' <summary>
    ''' Same wiring for a unary operator button; positions 0 to 3 are the targets of Shift+2, M, R
    ''' and Shift+5.
    ''' </summary>
    Private Sub AddToUOpListWithHandler(ByRef btn As Button)
        AddHandler btn.Click, AddressOf Me.cmdUOpList_Click
        AddHandler btn.Enter, AddressOf Me.cmdUOpList_Enter
        AddHandler btn.KeyDown, AddressOf Me.cmdUOpList_KeyDown
        cmdUOpList.Add(btn)
    End Sub
    Private Sub SetControlValues()
    End Sub
    ''' <summary>
    ''' Turns speech on or off to match the check box. It does nothing while IsInitializing is set,
    ''' so setting the box's initial state neither speaks nor creates a voice.
    ''' </summary>
    Private Sub cbSpeak_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpeak.CheckStateChanged
        If IsInitializing Then
            Return
        End If
        Dim strSpeak As String
        ' When speech is turned off, the "off" message is spoken before boolDontSpeak is set and
        ' the voice is destroyed, so it can still be heard.
        If cbSpeak.CheckState = CheckState.Unchecked Then
            strSpeak = GetMsg(1602) & " " & GetMsg(1135)
            SpeakMessage(strSpeak)
            boolDontSpeak = True
        Else
            strSpeak = GetMsg(1602) & " " & GetMsg(1134)
            boolDontSpeak = False
        End If
        ' When speech is turned on, the voice is set up again before speaking, because it may have
        ' been destroyed when speech was last turned off.
        If Not boolDontSpeak Then
            SetupVoice(strVoiceName, strVoiceManuf, strVoiceProduct, intVoiceLang)
            SpeakMessage(strSpeak)
        Else
            DestroyVoice()
        End If
    End Sub
    ''' <summary>
    ''' On focus, speaks the check box label with its current on or off state.
    ''' </summary>
    Private Sub cbSpeak_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpeak.Enter
        Dim strSpeak As String
        If cbSpeak.CheckState = CheckState.Unchecked Then
            strSpeak = GetMsg(1602) & " " & GetMsg(1135)
            SpeakMessage(strSpeak)
        Else
            strSpeak = GetMsg(1602) & " " & GetMsg(1134)
            SpeakMessage(strSpeak)
        End If
    End Sub
    ''' <summary>
    ''' F1 speaks help and F7 repeats the current state. Space is left alone because toggling the
    ''' box raises CheckStateChanged, which already speaks the new state.
    ''' </summary>
    Private Sub cbSpeak_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbSpeak.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim strSpeak As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(1603)) 'This is the check box for turning speech on and off.
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            If cbSpeak.CheckState = CheckState.Unchecked Then
                strSpeak = GetMsg(1602) & " " & GetMsg(1135)
                SpeakMessage(strSpeak)
            Else
                strSpeak = GetMsg(1602) & " " & GetMsg(1134)
                SpeakMessage(strSpeak)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the last character of the entry being typed, and only after typing, a backspace or a
    ''' decimal point (or while strNowOp is "+/-"); results, memory recalls and operators are never
    ''' edited.
    ''' </summary>
    Private Sub cmdBackspace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackspace.Click
        Dim intStrLen As Short
        Dim strLastChar As String
        Dim strSpeak As String

        If strLastOpType <> "backspace" And strLastOpType <> "num" And strLastOpType <> "decimal" And strNowOp <> "+/-" Then
            Return
        End If
        ' The character about to be removed is spoken first, with the decimal separator read out
        ' as a word.
        strLastChar = Microsoft.VisualBasic.Right(strNewValue, 1)
        Select Case strLastChar
            Case GetMsg(1081) '"."
                strSpeak = GetMsg(1073) 'decimal
            Case Else
                strSpeak = strLastChar
        End Select
        SpeakMessage(strSpeak)

        'only execute the code below when strLastOpType is "backspace", "num", or "decimal"
        If strLastOpType <> "backspace" And strLastOpType <> "num" And strLastOpType <> "decimal" And strNowOp <> "+/-" Then
            Return
        End If
        intStrLen = Len(strNewValue)
        ' A one-character entry, or a minus sign and one digit, becomes "0" rather than empty, so
        ' CDbl below always has a number: "7" and "-7" both become "0", and "125" becomes "12".
        If intStrLen <= 1 Or (intStrLen = 2 And Microsoft.VisualBasic.Left(strNewValue, 1) = "-") Then
            strNewValue = "0"
        Else
            ' Removing the decimal separator clears boolDecimal, so the decimal key works again
            ' for this entry.
            Select Case Microsoft.VisualBasic.Right(strNewValue, 1)
                Case GetMsg(1081) '"."
                    boolDecimal = False
            End Select
            strNewValue = Microsoft.VisualBasic.Left(strNewValue, intStrLen - 1)
        End If

        txtDisplay.Text = strNewValue
        ' Keeps the numeric value in step with the edited text, so a following operator uses what
        ' the user sees.
        newValue = CDbl(strNewValue)

        ' Marks the entry as still being edited, so a further backspace continues on it.
        strLastOpType = "backspace"
    End Sub
    Private Sub cmdBackspace_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackspace.Enter
        SpeakMessage(GetMsg(1082)) 'backspace button
    End Sub
    Private Sub cmdBackspace_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdBackspace.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(1076)) 'backspace
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            SpeakMessage(GetMsg(1082)) 'backspace button
        End If
    End Sub
    ''' <summary>
    ''' The index is found by looking up the sender in the list, so one handler serves all four
    ''' operator buttons.
    ''' </summary>
    Private Sub cmdBiOpList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdBiOpList.IndexOf(eventSender)
        AnnounceBiOp(Index)
    End Sub
    ''' <summary>
    ''' Chooses the spoken name and help ids from the button caption; a caption not listed keeps the
    ''' previous ids, and the old name is spoken again.
    ''' </summary>
    Private Sub AnnounceBiOp(ByVal Index As Short)
        Select Case cmdBiOpList.Item(Index).Text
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
        End Select
        SpeakMessage(GetMsg(intMsg))
    End Sub
    ''' <summary>
    ''' F1 speaks intHelpMsg as set by the last Announce call, which is normally this button's own
    ''' Enter.
    ''' </summary>
    Private Sub cmdBiOpList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdBiOpList.IndexOf(eventSender)
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(intHelpMsg))
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            AnnounceBiOp(Index)
        End If
    End Sub
    ''' <summary>
    ''' Focus on the clear-entry button speaks its name.
    ''' </summary>
    Private Sub cmdCE_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCE.Enter
        SpeakMessage(GetMsg(1077)) 'clear entry button
    End Sub
    ''' <summary>
    ''' F1 speaks the clear-entry help and F7 repeats the name.
    ''' </summary>
    Private Sub cmdCE_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdCE.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(1078)) 'clear entry
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            SpeakMessage(GetMsg(1077)) 'clear entry button
        End If
    End Sub
    ''' <summary>
    ''' F1 speaks the decimal point help and F7 repeats its name.
    ''' </summary>
    Private Sub cmdDecimal_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdDecimal.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(1074)) 'decimal point
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            SpeakMessage(GetMsg(1073)) 'decimal
        End If
    End Sub
    ''' <summary>
    ''' On focus, speaks the digit on the button.
    ''' </summary>
    Private Sub cmdDigitList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdDigitList.IndexOf(eventSender)
        With cmdDigitList.Item(Index)
            Dim strSpeak As String = .Text
            SpeakMessage(strSpeak)
            .Text = strSpeak
        End With
    End Sub
    ''' <summary>
    ''' F1 speaks general digit help; F7 repeats the digit on this button.
    ''' </summary>
    Private Sub cmdDigitList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdDigitList.IndexOf(eventSender)
        Dim strSpeak As String
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(1066)) 'digit button
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            With cmdDigitList.Item(Index)
                strSpeak = .Text
                SpeakMessage(strSpeak)
                .Text = strSpeak
            End With
        End If
    End Sub
    ''' <summary>
    ''' Speaks "=" on focus unless the keyboard handler set boolSilentEqual just before moving focus
    ''' here; the flag is then cleared, so later focus changes speak again.
    ''' </summary>
    Private Sub cmdEqual_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEqual.Enter
        If boolSilentEqual = False Then
            SpeakMessage(cmdEqual.Text)
        End If
        boolSilentEqual = False
    End Sub
    ''' <summary>
    ''' F1 speaks help for equals and F7 repeats the button caption.
    ''' </summary>
    Private Sub cmdEqual_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdEqual.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(1072)) 'equal
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            SpeakMessage(cmdEqual.Text)
        End If
    End Sub
    ''' <summary>
    ''' Carries out the memory or clear action named by the button caption, then speaks its name.
    ''' </summary>
    Private Sub cmdMemoryList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdMemoryList.IndexOf(eventSender)
        ' This local intHelpMsg hides the field, so the F1 help id is not changed here; the ids
        ' chosen are the same as the names AnnounceMemory speaks.
        Dim intHelpMsg As Short
        ' A failed conversion, for example M+ while the display shows "E", jumps to the error
        ' block, which resets the state and shows "E".
        On Error GoTo Error_Renamed
        If cmdMemoryList.Item(Index).Enabled = False Then
            Exit Sub
        End If
        cmdMemoryList.Item(Index).Focus()
        Select Case cmdMemoryList.Item(Index).Text
            Case "MC" 'Memory Clear
                intHelpMsg = 1054
                strMemory = "0"
                txtMemory.Text = ""
            Case "MR" 'Memory Recall
                ' After an operator, the current entry is first saved as the left operand, as
                ' digit entry does, so "5 + MR =" adds the memory to 5.
                If strLastOpType = "biop" Then
                    strOldValue = strNewValue
                    oldValue = newValue
                End If
                strNewValue = strMemory
                newValue = CDbl(strNewValue)
                txtDisplay.Text = strNewValue
                intHelpMsg = 1056
            Case "MS" 'Memory Store
                strMemory = txtDisplay.Text
                txtMemory.Text = "M"
                intHelpMsg = 1058
            Case "M+" 'Memory Add
                ' Adds the display to memory as numbers and stores the text of the sum: memory
                ' "2.5" with display "4" becomes "6.5".
                strMemory = CStr(CDbl(strMemory) + CDbl(txtDisplay.Text))
                txtMemory.Text = "M"
                intHelpMsg = 1060
            ' Full clear: resets operands and pending operator, then empties the history as well.
            Case "C" 'Clear
                intHelpMsg = 1062
                Reset_Renamed()
                txtDisplay.Text = "0"
                strResult = ""
                txtResult.Text = ""
        End Select
        SpeakMessage(GetMsg(intHelpMsg))
        ' Marking the action as "memory" makes the next digit or decimal point start a fresh entry
        ' rather than extend the recalled value.
        strLastOpType = "memory"
        boolDecimal = False
        Exit Sub
Error_Renamed:
        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub
    ''' <summary>
    ''' Speaks the name of the memory button that gained focus.
    ''' </summary>
    Private Sub cmdMemoryList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdMemoryList.IndexOf(eventSender)
        AnnounceMemory(Index)
    End Sub
    ''' <summary>
    ''' Chooses name and help ids for a memory button by its caption, the same way AnnounceBiOp
    ''' does.
    ''' </summary>
    Private Sub AnnounceMemory(ByVal Index As Short)
        Select Case cmdMemoryList.Item(Index).Text
            Case "MC" 'Memory Clear
                intMsg = 1054
                intHelpMsg = 1055
            Case "MR" 'Memory Recall
                intMsg = 1056
                intHelpMsg = 1057
            Case "MS" 'Memory Store
                intMsg = 1058
                intHelpMsg = 1059
            Case "M+" 'Memory Add
                intMsg = 1060
                intHelpMsg = 1061
            Case "C" 'Clear
                intMsg = 1062
                intHelpMsg = 1063
        End Select
        SpeakMessage(GetMsg(intMsg))
    End Sub
    ''' <summary>
    ''' F1 speaks the help id left by the last announcement; F7 repeats this button's name.
    ''' </summary>
    Private Sub cmdMemoryList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdMemoryList.IndexOf(eventSender)
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(intHelpMsg))
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            AnnounceMemory(Index)
        End If
    End Sub
    ''' <summary>
    ''' Speaks the name of the unary operator button that gained focus.
    ''' </summary>
    Private Sub cmdUOpList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdUOpList.IndexOf(eventSender)
        AnnounceUOp(Index)
    End Sub
    ''' <summary>
    ''' Chooses name and help ids for a unary operator by its caption.
    ''' </summary>
    Private Sub AnnounceUOp(ByVal Index As Short)
        Select Case cmdUOpList.Item(Index).Text
            Case "sqrt"
                intMsg = 1000
                intHelpMsg = 1001
            Case "+/-"
                intMsg = 1002
                intHelpMsg = 1003
            Case "1/x"
                intMsg = 1004
                intHelpMsg = 1005
            Case "%"
                intMsg = 1079
                intHelpMsg = 1080
        End Select
        SpeakMessage(GetMsg(intMsg))
    End Sub
    ''' <summary>
    ''' F1 speaks the stored help id; F7 repeats this button's name.
    ''' </summary>
    Private Sub cmdUOpList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = cmdUOpList.IndexOf(eventSender)
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(intHelpMsg))
        End If
        If KeyCode = System.Windows.Forms.Keys.F7 Then 'F7
            AnnounceUOp(Index)
        End If
    End Sub
    ''' <summary>
    ''' Turns keys pressed anywhere on the form into calculator actions. Shift is KeyData divided by
    ''' &amp;H10000, so Shift gives 1, Ctrl gives 2 and Alt gives 4; Ctrl+Shift would give 3.
    ''' </summary>
    Private Sub frmStandard_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' F2 repeats the last spoken message.
        If KeyCode = System.Windows.Forms.Keys.F2 And (Shift And 65536) = 0 Then
            'F2=113 code = SpeakCurrentStringData
            SpeakMessage(strLastMessage)
            Return
        End If
        ' The remaining function keys are left to each control's own KeyDown handler, which uses
        ' F1 and F7.
        If KeyCode >= System.Windows.Forms.Keys.F1 And KeyCode <= System.Windows.Forms.Keys.F9 Then
            Return
        End If
        ' Modifier-only presses, Space, navigation keys and Ctrl+C/Ctrl+A return early so they
        ' keep their normal effect on the focused control and do not pull focus to the equal
        ' button.
        If KeyCode = System.Windows.Forms.Keys.ShiftKey And Shift = 1 Then
            Return
        End If
        If KeyCode = System.Windows.Forms.Keys.Space Then
            'this key is responsible for taking action on the control so we should exit this sub
            'in order not to suppress it.
            Return
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Or KeyCode = System.Windows.Forms.Keys.Right Or KeyCode = System.Windows.Forms.Keys.Home Or KeyCode = System.Windows.Forms.Keys.End Or KeyCode = System.Windows.Forms.Keys.Up Or KeyCode = System.Windows.Forms.Keys.Down Then
            ' this is arrow navigation
            Return
        End If
        If KeyCode = System.Windows.Forms.Keys.ControlKey And Shift = 2 Then
            Return
        End If
        If (KeyCode = System.Windows.Forms.Keys.C) And Shift = 2 Then 'control-c
            Return
        End If
        If (KeyCode = System.Windows.Forms.Keys.A) And Shift = 2 Then 'control-a
            Return
        End If
        ' In a case such as "Keys.V And Shift = 2", the comparison is evaluated first to True (-1)
        ' or False (0) and then bitwise-Anded with the key code, so the case equals the key only
        ' when the modifiers match: Ctrl+V gives 86 And -1 = 86, while a plain V gives 0, which
        ' matches no key.
        Select Case KeyCode
            Case System.Windows.Forms.Keys.V And Shift = 2 'control-v
                txtDisplay.Focus() 'This will become the default control
            Case System.Windows.Forms.Keys.L And Shift = 2 'control-l
                cmdMemoryList_Click(cmdMemoryList.Item(0), New System.EventArgs())
            Case System.Windows.Forms.Keys.R And Shift = 2 'control-r
                cmdMemoryList_Click(cmdMemoryList.Item(1), New System.EventArgs())
            Case System.Windows.Forms.Keys.M And Shift = 2 'control-m
                cmdMemoryList_Click(cmdMemoryList.Item(2), New System.EventArgs())
            Case System.Windows.Forms.Keys.P And Shift = 2 'control-p
                cmdMemoryList_Click(cmdMemoryList.Item(3), New System.EventArgs())
            Case System.Windows.Forms.Keys.Escape 'escape key
                cmdMemoryList_Click(cmdMemoryList.Item(4), New System.EventArgs())
            ' The same rule makes the upper bound D9 only with no modifiers; with Shift held it
            ' becomes 0 and the range is empty, which lets Shift+2 and Shift+5 reach the unary
            ' cases further down.
            Case System.Windows.Forms.Keys.D0 To System.Windows.Forms.Keys.D9 And Shift = 0
                cmdDigitList_Click(cmdDigitList.Item(KeyCode - System.Windows.Forms.Keys.D0), New System.EventArgs())
            Case System.Windows.Forms.Keys.NumPad0 To System.Windows.Forms.Keys.NumPad9
                cmdDigitList_Click(cmdDigitList.Item(KeyCode - System.Windows.Forms.Keys.NumPad0), New System.EventArgs())
            ' 190 is the key code of the period key on the main keyboard (Keys.OemPeriod).
            Case System.Windows.Forms.Keys.Decimal, 190 'keypad decimal point or .
                cmdDecimal_Click(cmdDecimal, New System.EventArgs())
            ' Each second alternative matches when the key code and shift state equal what VKCode
            ' and ShiftState return for that character.
            Case System.Windows.Forms.Keys.Multiply, VKCode("*") And Shift = ShiftState("*")
                cmdBiOpList_Click(cmdBiOpList.Item(0), New System.EventArgs())
            Case System.Windows.Forms.Keys.Divide, VKCode("/") And Shift = ShiftState("/")
                cmdBiOpList_Click(cmdBiOpList.Item(1), New System.EventArgs())
            Case System.Windows.Forms.Keys.Subtract, VKCode("-") And Shift = ShiftState("-")
                cmdBiOpList_Click(cmdBiOpList.Item(2), New System.EventArgs())
            Case System.Windows.Forms.Keys.Add, VKCode("+") And Shift = ShiftState("+")
                cmdBiOpList_Click(cmdBiOpList.Item(3), New System.EventArgs())
            Case VKCode("=") And Shift = ShiftState("=")
                cmdEqual_Click(cmdEqual, New System.EventArgs())
                ' Equals returns here so focus stays where cmdEqual_Click left it, and
                ' boolSilentEqual stays unset.
                Return
            Case System.Windows.Forms.Keys.D2 And Shift = 1 'shift-2 for square root
                cmdUOpList_Click(cmdUOpList.Item(0), New System.EventArgs())
            Case System.Windows.Forms.Keys.D5 And Shift = 1 'shift-5 for percent
                cmdUOpList_Click(cmdUOpList.Item(3), New System.EventArgs())
            ' Plain M and R come after the Ctrl+M and Ctrl+R cases, so with Ctrl held the memory
            ' actions win.
            Case System.Windows.Forms.Keys.M
                cmdUOpList_Click(cmdUOpList.Item(1), New System.EventArgs())
            Case System.Windows.Forms.Keys.R
                cmdUOpList_Click(cmdUOpList.Item(2), New System.EventArgs())
            Case System.Windows.Forms.Keys.Delete 'delete runs CE
                cmdCE_Click(cmdCE, New System.EventArgs())
            Case System.Windows.Forms.Keys.Back 'backspace key
                cmdBackspace_Click(cmdBackspace, New System.EventArgs())
                ' Backspace returns before focus moves, so the spoken deleted character is not
                ' followed by a focus change.
                Return 'must return here not exit sub
        End Select
        ' Every other key, including keys that matched no case, ends with focus on the equal
        ' button, with the flag set so that moving focus speaks nothing.
        boolSilentEqual = True
        cmdEqual.Focus()
    End Sub
	''' <summary>
	''' Speaks the window title when the application becomes active again, except while
	''' boolFirstTime is set.
	''' </summary>
	Private Sub AppSpy_AppActivated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AppSpy.AppActivated
		If boolFirstTime = False Then
			SpeakMessage(Me.Text)
		End If
	End Sub
	''' <summary>
	''' Announces lock-key state changes on key release.
	''' </summary>
	Private Sub frmStandard_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.NumLock Or KeyCode = System.Windows.Forms.Keys.CapsLock Or KeyCode = System.Windows.Forms.Keys.Scroll Then
			AnnounceKeyState(KeyCode)
		End If
	End Sub
	''' <summary>
	''' Builds the four button lists; the order of these calls fixes every index used by the
	''' keyboard shortcuts.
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
		AddToMemoryListWithHandler(_cmdMemory_0)
		AddToMemoryListWithHandler(_cmdMemory_1)
		AddToMemoryListWithHandler(_cmdMemory_2)
		AddToMemoryListWithHandler(_cmdMemory_3)
		AddToMemoryListWithHandler(_cmdMemory_4)
		AddToUOpListWithHandler(_cmdUOp_0)
		AddToUOpListWithHandler(_cmdUOp_1)
		AddToUOpListWithHandler(_cmdUOp_2)
		AddToUOpListWithHandler(_cmdUOp_3)
	End Sub
	''' <summary>
	''' Prepares the form. The button lists are built before anything looks up buttons by index, and
	''' the voice is set up before anything is spoken.
	''' </summary>
	Private Sub frmStandard_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strSpeak As String
		frmCTLApp.babel.InjectBoundsIntoWinForm(Me)
		InitializeButtonList()
		boolSilentEqual = False
        LoadMenuCaptions()
        LoadControlCaptions()
        InitializeMenuHoverEventHandlers(Me)
        InitializeInvertKeypad()
		'if the user wishes to silence the speech engine we don't initialize it
		If boolDontSpeak = False Then 'not Silenced
			SetupVoice(strVoiceName, strVoiceManuf, strVoiceProduct, intVoiceLang)
		End If
		' Registers this form with frmCTLApp as the receiver of NotifyKeyDown calls; FormClosed
		' clears it again.
		frmCTLApp.NotifyOnKeyDown = Me
		If boolFirstTime Then
			strSpeak = GetMsg(101)
			SpeakMessage(strSpeak)
		End If
		txtDisplay.ReadOnly = True
		' Reset_Renamed empties the display, so "0" is written afterwards; memory starts at "0" so
		' MR and M+ can convert it.
		Reset_Renamed()
		txtDisplay.Text = "0"
		strMemory = "0"
		' The check box is set to match the saved speech setting.
		If boolDontSpeak Then
			cbSpeak.CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			cbSpeak.CheckState = System.Windows.Forms.CheckState.Checked
		End If
		' Records this form as view 2; the menu handlers below use 0, 1 and 3 for the other views.
		intCalcView = 2
		strSpeak = GetMsg(306)
		QueueMessage(strSpeak)
		' Cleared so that closing this form later restores the application unless a menu switch
		' sets it again.
		boolSwitchingView = False
	End Sub
    ''' <summary>
    ''' Fills the window title and menu captions from GetMsg.
    ''' </summary>
    Private Sub LoadMenuCaptions()
        Me.Text = GetMsg(100) & " " & GetMsg(306)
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
    ''' <summary>
    ''' Fills button and check box captions; the decimal button caption is the same GetMsg(1081)
    ''' text that the entry logic appends and compares.
    ''' </summary>
    Private Sub LoadControlCaptions()
        cmdBackspace.Text = GetMsg(1075) 'backspace
        cmdDecimal.Text = GetMsg(1081) 'Decimal .
        cbSpeak.Text = GetMsg(1604) 'speech
        Me.cbInvertKeypad.Text = GetMsg(3031) 'invert keypad
    End Sub
    ''' <summary>
    ''' On close: saves settings, unregisters the key callback, frees the voice and closes
    ''' frmCTLApp. RestoreApp runs only when the close was not caused by a switch to another view.
    ''' </summary>
    Private Sub frmStandard_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		SaveCalcSettings()
        frmCTLApp.NotifyOnKeyDown = Nothing
        DestroyVoice()
        frmCTLApp.Close()
		If boolSwitchingView = False Then
            Dim strParam As String = "Welnemex 3000 "
            RestoreApp(strParam)
		End If
    End Sub

    ''' <summary>
    ''' boolSuppress is only ever set to True here, never cleared, so a value the caller already set
    ''' is left as it was.
    ''' </summary>
    Public Sub NotifyKeyDown(ByRef KeyCode As Short, ByRef Shift As Short, ByRef boolSuppress As Boolean)

        'here we need to check if KeyCode is a space. If it is then we should stop propagation of
        'events. this is because pressing space causes a control to click. If the control in this
        'case is a check box and we're not intercepting the event we have to manually supress events
        'in code.

        If KeyCode = Keys.Space And TypeOf Me.ActiveControl Is CheckBox Then
            boolSuppress = True
        End If
    End Sub

    ''' <summary>
    ''' Clears only the current entry; the pending operator and left operand stay. Trace: 5, +, CE,
    ''' 3, = saves 5 as the left operand at CE, starts 3 fresh from the "0" display, and
    ''' Calculate(5, 3, "+") shows 8.
    ''' </summary>
    Private Sub cmdCE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCE.Click
        cmdCE.Focus()
        SpeakMessage(GetMsg(1077)) 'CE - clear entry button
        If strLastOpType = "biop" Then
            strOldValue = strNewValue
            oldValue = newValue
        End If
        strNewValue = "0"
        newValue = 0
        boolDecimal = False
        txtDisplay.Text = strNewValue
        strLastOpType = "CE"
    End Sub
    ''' <summary>
    ''' Starts or extends the entry with a decimal point. The name is spoken even when a second
    ''' point is refused by boolDecimal.
    ''' </summary>
    Private Sub cmdDecimal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDecimal.Click
        If cmdDecimal.Enabled = False Then Exit Sub
        cmdDecimal.Focus()
        SpeakMessage(GetMsg(1073)) 'decimal
        If boolDecimal Then Exit Sub
        If txtDisplay.Text = "0" Then
            strNewValue = "0"
        End If
        ' After equals, a unary operator, a memory action or an error, the point starts a new
        ' number, so 7 = . shows "0.".
        If strLastOpType = "equal" Or strLastOpType = "uop" Or strLastOpType = "memory" Or strNewValue = "E" Then
            Reset_Renamed()
            strNewValue = "0"
        End If
        ' Right after an operator, the entry becomes the left operand and a fresh "0." entry
        ' begins.
        If strLastOpType = "biop" Then
            strOldValue = strNewValue
            oldValue = newValue
            strNewValue = "0" & GetMsg(1081)
        ElseIf strLastOpType <> "decimal" Then
            strNewValue = strNewValue & GetMsg(1081)
        End If
        txtDisplay.Text = strNewValue
        boolDecimal = True
        strLastOpType = "decimal"
    End Sub
    Private Sub cmdDecimal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDecimal.Enter
        SpeakMessage(GetMsg(1073)) 'decimal button
    End Sub
    ''' <summary>
    ''' Appends the pressed digit to the entry, or starts a new entry. The digit comes from the
    ''' button caption.
    ''' </summary>
    Private Sub cmdDigitList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdDigitList.IndexOf(eventSender)

        If cmdDigitList.Item(Index).Enabled = False Then Exit Sub
        cmdDigitList.Item(Index).Focus()
        With cmdDigitList.Item(Index)
            Dim strSpeak As String = .Text
            SpeakMessage(strSpeak)
            .Text = strSpeak
        End With
        ' After a result, a memory action or an error, all state is reset and typing starts from
        ' empty, so 7 = 4 shows "4", not "74".
        If strLastOpType = "equal" Or strLastOpType = "uop" Or strLastOpType = "memory" Or txtDisplay.Text = "E" Then
            Reset_Renamed()
            strNewValue = ""
        End If
        ' After an operator, the current entry (possibly a result) moves to the left operand: 12 +
        ' 3 gives old 12 and new "3".
        If strLastOpType = "biop" Or txtDisplay.Text = "(" Then
            strOldValue = strNewValue
            oldValue = newValue
            strNewValue = cmdDigitList.Item(Index).Text
        Else
            ' And binds tighter than Or, so a leading zero is dropped when no point was typed and
            ' the display shows "0" (pressing 7 gives "7", not "07"); it is also dropped when the
            ' last action was "rparen".
            If boolDecimal = False And txtDisplay.Text = "0" Or strLastOpType = "rparen" Then
                strNewValue = ""
            End If
            strNewValue = strNewValue & cmdDigitList.Item(Index).Text
        End If

        txtDisplay.Text = strNewValue
        newValue = CDbl(strNewValue)
        strLastOpType = "num"
    End Sub
    ''' <summary>
    ''' Applies any pending operator, then makes this one pending. Chained input 2 + 3 * shows 5
    ''' when * is pressed; the next digit then moves 5 into the left operand.
    ''' </summary>
    Private Sub cmdBiOpList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdBiOpList.IndexOf(eventSender)

        ' After an error, state is reset so the operator starts from 0 rather than from "E".
        If strNewValue = "E" Then
            Reset_Renamed()
        End If

        cmdBiOpList.Item(Index).Focus()
        AnnounceBiOp(Index)
        boolDecimal = False
        strNowOp = cmdBiOpList.Item(Index).Text
        'Do not perform calculation if previous op is a binary op
        If strLastOpType <> "biop" Then
            Calculate(oldValue, newValue, strLastOp)
        End If
        strLastOp = strNowOp
        strLastOpType = "biop"
    End Sub
    ''' <summary>
    ''' Applies sqrt, +/-, 1/x or % right away to the current entry; x is passed but the unary cases
    ''' of Calculate use only y.
    ''' </summary>
    Private Sub cmdUOpList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = cmdUOpList.IndexOf(eventSender)
        Dim strSpeak As String

        If cmdUOpList.Item(Index).Enabled = False Then Exit Sub
        txtMemory.Focus()
        boolDecimal = False
        strNowOp = cmdUOpList.Item(Index).Text
        If strNewValue <> "E" Then
            Calculate(oldValue, newValue, strNowOp)
        End If
        ' An operator waiting for its right operand is dropped: 9 + sqrt shows 3 and leaves
        ' nothing pending, so a later = does not add.
        If strLastOpType = "biop" Then
            strLastOp = ""
        End If
        strLastOpType = "uop"

        ' The result is spoken after the calculation, or "E" when it failed.
        strSpeak = DisplaySpeech(strNewValue)
        If strNewValue = "E" Then
            SpeakMessage(GetMsg(1202)) 'E
        Else
            SpeakMessage(strSpeak)
        End If
    End Sub
    ''' <summary>
    ''' Applies the pending operator and speaks "=" followed by the result.
    ''' </summary>
    Private Sub cmdEqual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEqual.Click
        Dim strSpeak As String

        On Error GoTo Error_Renamed
        ' After an operator or a previous equals nothing is calculated; since strLastOp is cleared
        ' below, repeated = presses only read out the result again.
        If strLastOpType <> "biop" And strLastOpType <> "equal" Then
            Calculate(oldValue, newValue, strLastOp)
        End If
        strLastOp = ""

        strSpeak = DisplaySpeech(strNewValue)
        If strNewValue = "E" Then
            SpeakMessage(GetMsg(1202)) 'E
        Else
            strSpeak = cmdEqual.Text & " " & strSpeak
            SpeakMessage(strSpeak)
        End If
        strLastOpType = "equal"
        boolDecimal = False
        Exit Sub
Error_Renamed:
        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub
    ''' <summary>
    ''' Applies strOp to x and y, writes the result into newValue, strNewValue and the display, and
    ''' appends a history line. Every caller passes the newValue field as the ByRef y, so y and
    ''' newValue are the same storage.
    ''' </summary>
    Private Sub Calculate(ByVal x As Double, ByRef y As Double, ByVal strOp As String)

        On Error GoTo Error_Renamed
        ' With no operator, nothing is calculated and no history line is added.
        If strOp = "" Then
            Exit Sub
        End If

        'prepare history string with formatting
		strHistory = x & " " & strOp & " " & y & " = "

        Select Case strOp
            Case "+"
                newValue = x + y
            Case "-"
                newValue = x - y
            Case "*"
                newValue = x * y
            Case "/"
                ' Division uses Double rules, so a zero divisor gives infinity or NaN rather than
                ' jumping to the error block; only 1/x and sqrt check their input.
                newValue = x / y
            Case "+/-"
                newValue = -1 * y
				' For +/- and %, the history prefix is emptied, so the line added holds only the
				' result: 50 % appends "0.5".
				strHistory = ""
			Case "1/x"
				' 1/x of zero and the square root of a negative number go to the error block,
				' which shows "E".
				If y = 0 Then GoTo Error_Renamed
				strHistory = "1 / " & y & " = "
				newValue = 1 / y
			Case "%"
				newValue = y * 0.01
				strHistory = ""
			Case "sqrt"
				If y < 0 Then GoTo Error_Renamed
				strHistory = "Sqr(" & y & ") = "
				newValue = System.Math.Sqrt(y)
		End Select
		' The result text replaces the entry, so the next operator uses it as its operand.
		strNewValue = CStr(newValue)
		txtDisplay.Text = strNewValue
		strHistory = strHistory & strNewValue
		strResult = strResult & strHistory & vbCrLf
		txtResult.Text = strResult
		Exit Sub
Error_Renamed: 
		Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub
	''' <summary>
	''' Closes and disposes the form; FormClosed restores the application because boolSwitchingView
	''' is still False.
	''' </summary>
	Public Sub mnFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnFileExit.Click
		Me.Close()
		Me.Dispose()
	End Sub
	Public Sub mnHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnHelpAbout.Click
		frmAbout.Show()
	End Sub
	Public Sub mnHotKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnHotKey.Click
		frmHotKey.Show()
	End Sub
	''' <summary>
	''' Records the requested view number and sets boolSwitchingView before closing, so FormClosed
	''' skips RestoreApp.
	''' </summary>
	Public Sub mnSci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSci.Click
		boolSwitchingView = True
		intCalcView = 0
		Me.Close()
		Me.Dispose()
	End Sub
	Public Sub mnSta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSta.Click
		boolSwitchingView = True
		intCalcView = 1
		Me.Close()
		Me.Dispose()
	End Sub
	Public Sub mnBsn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnBsn.Click
		boolSwitchingView = True
		intCalcView = 3
		Me.Close()
		Me.Dispose()
	End Sub
	''' <summary>
	''' Standard view is already open, so the menu item only speaks its name.
	''' </summary>
	Public Sub mnStd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnStd.Click
		SpeakMessage(GetMsg(306))
	End Sub
    ''' <summary>
    ''' Selects the whole entry and speaks it through the GetMsg(1201) template, or the error
    ''' message when the entry is "E".
    ''' </summary>
    Private Sub txtDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Click
        Dim strNewString As String = DisplaySpeech(strNewValue)
        txtDisplay.SelectionStart = 0
        txtDisplay.SelectionLength = Len(strNewValue)
        Dim strTemp As String
        If strNewValue = "E" Then
            SpeakMessage(GetMsg(1202))
        Else
            strTemp = InsertAtWildCard(GetMsg(1201), strNewString)
            SpeakMessage(strTemp)
        End If
    End Sub
    ''' <summary>
    ''' Same as a click, except the text is queued with QueueMessage instead of being spoken through
    ''' SpeakMessage.
    ''' </summary>
    Private Sub txtDisplay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Enter
        Dim strNewString As String = DisplaySpeech(strNewValue)
        txtDisplay.SelectionStart = 0
        txtDisplay.SelectionLength = Len(strNewValue)
        Dim strTemp As String
        If strNewValue = "E" Then
            QueueMessage(GetMsg(1202))
        Else
            strTemp = InsertAtWildCard(GetMsg(1201), strNewString)
            QueueMessage(strTemp)
        End If
    End Sub
    ''' <summary>
    ''' F1 speaks help for the display; Ctrl+C speaks a fixed message while the copy itself goes
    ''' ahead.
    ''' </summary>
    Private Sub txtDisplay_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(1200)) 'display number
        ElseIf KeyCode = System.Windows.Forms.Keys.C And (Shift And 2) <> 0 Then 'C key
            SpeakMessage(GetMsg(50))
        End If
    End Sub
    ''' <summary>
    ''' Clears operands, operators, the decimal flag and the current history line. It leaves the
    ''' display empty, so callers set it afterwards, and it keeps memory and the accumulated
    ''' history.
    ''' </summary>
    Private Sub Reset_Renamed()
        strLastOp = ""
        strNowOp = ""
        strLastOpType = ""
        strOldValue = "0"
        strNewValue = "0"
        boolDecimal = False
        txtDisplay.Text = ""
        oldValue = 0
        newValue = 0
        strHistory = ""
    End Sub
    ''' <summary>
    ''' Passes key releases in the display to the shared TxtBoxKeyUp routine.
    ''' </summary>
    Private Sub txtDisplay_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        TxtBoxKeyUp(txtDisplay, KeyCode, Shift)
    End Sub
    ''' <summary>
    ''' Speaks the whole history through DisplaySpeech; focus does the same.
    ''' </summary>
    Private Sub txtResult_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResult.Click
        Dim strOutput As String

        strOutput = DisplaySpeech(txtResult.Text)
        SpeakMessage(strOutput)
    End Sub
    Private Sub txtResult_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResult.Enter
        txtResult_Click(txtResult, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' F1 speaks help, Ctrl+C speaks a fixed message, and Ctrl+A selects all the history text and
    ''' names the box.
    ''' </summary>
    Private Sub txtResult_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtResult.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F1 Then 'F1
            SpeakMessage(GetMsg(1601)) 'delimits the arithmetic strings
        ElseIf KeyCode = System.Windows.Forms.Keys.C And (Shift And 2) <> 0 Then 'C key
            SpeakMessage(GetMsg(50))
        ElseIf KeyCode = System.Windows.Forms.Keys.A And (Shift And 2) <> 0 Then 'A key
            txtResult.SelectionStart = 0
            txtResult.SelectionLength = Len(txtResult.Text)
            SpeakMessage(GetMsg(1600)) 'history text box
        End If
    End Sub
    ''' <summary>
    ''' Passes key releases in the history box to the shared TxtBoxKeyUp routine.
    ''' </summary>
    Private Sub txtResult_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtResult.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        TxtBoxKeyUp(txtResult, KeyCode, Shift)
    End Sub
End Class
