' Key entry and arithmetic for the scientific calculator form: digit, decimal, clear-entry,
' binary-operator, unary-operator and equals handlers build and evaluate expressions through
' shared fields. strNewValue/newValue hold the entry being typed, strOldValue/oldValue the left
' operand, strLastOp the pending binary operator, and strLastOpType the kind of the previous key
' ("num", "decimal", "biop", "uop", "equal", "CE", "memory", "rparen"). Binary operators are
' deferred: each operator key first evaluates the previously pending one through Calculate, and
' equals evaluates the last. Calculate writes its result back to newValue, strNewValue and
' txtDisplay, and on any error calls Reset_Renamed and shows "E", which the entry handlers test
' for. Exponent entry is built from strBase, strSign and strExp while boolExp is set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmScientific
	Inherits JalreRia.frmCalculatorBase

    ''' <summary>
    ''' Only direct children in Me.Controls are visited, so a LoudListBox nested inside a container
    ''' control is not reached; each one found gets its voice and referee cleared and is set
    ''' Quiescent.
    ''' </summary>
    Private Sub SilenceControls()
        Dim objControl As Control

        'turn off the tts for all the controls in this form
        For Each objControl In Me.Controls
            If TypeOf objControl Is LoudControls.LoudListBox Then
                DirectCast(objControl, LoudControls.LoudListBox).SetVoice(Nothing)
                DirectCast(objControl, LoudControls.LoudListBox).SetReferee(Nothing)
                DirectCast(objControl, LoudControls.LoudListBox).Quiescent = True
            End If
        Next

    End Sub


    ''' <summary>
    ''' The key hook on frmCTLApp is cleared before that form is closed, so no key notification
    ''' reaches this closing form; RestoreApp runs only when the close is not part of a view switch.
    ''' </summary>
    Private Sub frmScientific_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaveCalcSettings()
        frmCTLApp.NotifyOnKeyDown = Nothing

        ''turn off the tts for all the controls in this form
        SilenceControls()
        DestroyVoice()

        frmCTLApp.Close()
        If boolSwitchingView = False Then
            Call RestoreApp("Welnemex 3000 ")
        End If
    End Sub
    ''' <summary>
    ''' boolSuppress is only ever set to True here, never reset, so for every other key the caller's
    ''' value is left as it was.
    ''' </summary>
    Public Sub NotifyKeyDown(ByRef KeyCode As Short, ByRef Shift As Short, ByRef boolSuppress As Boolean)
        'KeyCode is the numeric value of the key pressed
        'In forms, form_keydown, Key is the ascii character
        'shift is: 1 if shift key down
        '          2 if ctrl key down
        '          4 if alt key down

		If KeyCode = System.Windows.Forms.Keys.Space And TypeOf Me.ActiveControl Is CheckBox Then
            ' Space is suppressed on a focused check box; the box still toggles when the key is released.
            boolSuppress = True
        End If

    End Sub


    Private Sub cmdCE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCE.Click
        cmdCE.Focus()
        SpeakMessage(GetMsg(1077))
        ' After an operator key the operand still sits in newValue, so it is moved to oldValue
        ' before clearing; e.g. "5 +" then CE gives oldValue 5, newValue 0, then typing 3 and "="
        ' yields 8.
        If strLastOpType = "biop" Then
            strOldValue = strNewValue
            oldValue = newValue
        End If
        strNewValue = "0"
        newValue = 0
        boolDecimal = False
        txtDisplay.Text = strNewValue

        ' Marking the last key as "CE" makes the next digit replace the displayed "0" rather than
        ' start a new operand.
        strLastOpType = "CE"
        boolExp = False
    End Sub

    Private Sub cmdDecimal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDecimal.Click
        ' The button is disabled by ResetButtonStatus in every base except base 1, so the key path
        ' is also refused here.
        If Not cmdDecimal.Enabled Then
            Exit Sub
        End If
        cmdDecimal.Focus()
        SpeakMessage(GetMsg(1073))

        ' A second point, or a point typed while an exponent is being entered, is ignored.
        If boolDecimal = True Then Exit Sub
        If boolExp = True Then Exit Sub

        If txtDisplay.Text = "0" Then strNewValue = "0"
        ' After a result, a unary operation, a memory key or an error, the point starts a fresh
        ' number "0" plus the GetMsg(1081) text.
        If strLastOpType = "equal" Or strLastOpType = "uop" Or _
            strLastOpType = "memory" Or strNewValue = "E" Then

            Reset_Renamed()
            strNewValue = "0"
        End If

        ' Right after an operator the typed point opens the right operand, so the current entry is
        ' first saved as the left operand.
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
        SpeakMessage(GetMsg(1073))
    End Sub
    Private Sub cmdDigitList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The pressed digit is found by the sender's position in cmdDigitList, and the button's
        ' own text is the digit that is appended.
        Dim item As Short = cmdDigitList.IndexOf(CType(eventSender, Button))

        If Not cmdDigitList.Item(item).Enabled Then Exit Sub
        cmdDigitList.Item(item).Focus()
		SpeakMessage(cmdDigitList.Item(item).Text)


        ' While in exponent entry, digits extend strExp only while its value is below 100, so at
        ' most three digits are kept: "12" accepts one more digit to become "123", then further
        ' digits are dropped.
        If boolExp = True Then
            If Val(strExp) < 100 Then
                strExp = strExp & cmdDigitList.Item(item).Text
            End If
            ' strExp is passed as the format string, so the exponent appears as typed; e.g. base
            ' "2.5", sign "+", strExp "12" gives "2.5e+12", which CDbl reads as 2.5E12.
            strNewValue = strBase & "e" & strSign & String.Format(strExp, "000")
            txtDisplay.Text = strNewValue

            newValue = CDbl(strNewValue)

            strLastOpType = "num"
            Exit Sub
        End If

        ' After a result, unary operation, memory key or error display, the digit starts a new
        ' number instead of extending the old text.
        If strLastOpType = "equal" Or strLastOpType = "uop" Or _
            strLastOpType = "memory" Or txtDisplay.Text = "E" Then

            Reset_Renamed()
            strNewValue = ""
        End If

        ' After an operator, or when the display shows "(", the digit begins the right operand and
        ' the previous entry becomes the left operand.
        If strLastOpType = "biop" Or txtDisplay.Text = "(" Then
            strOldValue = strNewValue
            oldValue = newValue
            strNewValue = cmdDigitList.Item(item).Text
        Else
            ' And binds tighter than Or: the text is cleared when a lone "0" is shown without a
            ' point, or after a right parenthesis, so "0" then "7" shows "7" while "0." then "7"
            ' shows "0.7".
            If boolDecimal = False And txtDisplay.Text = "0" Or strLastOpType = "rparen" Then
                strNewValue = ""
            End If
            strNewValue = strNewValue & cmdDigitList.Item(item).Text

        End If

        txtDisplay.Text = strNewValue
        newValue = ConvertToDouble(strNewValue)

        strLastOpType = "num"
    End Sub

    Private Sub cmdBiOpList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim item As Short = cmdBiOpList.IndexOf(CType(eventSender, Button))

        ' An error display is cleared before the operator is taken, so the operator applies to a
        ' fresh state.
        If strNewValue = "E" Then
            Reset_Renamed()
        End If

        cmdBiOpList.Item(item).Focus()

        AnnounceBiOp(item)

        boolDecimal = False
        strNowOp = cmdBiOpList.Item(item).Text

        ' Evaluation is skipped when the previous key was also an operator, so "+" then "*" just
        ' replaces the pending operator; boolParen suppresses it once. Evaluation is strictly left
        ' to right: 2 + 3 * 4 gives 5 at "*" and 20 at "=".
        If strLastOpType <> "biop" And boolParen = False Then
            Calculate(oldValue, newValue, strLastOp)
        End If

        strLastOp = strNowOp
        strLastOpType = "biop"
        boolParen = False
        boolExp = False
    End Sub

    Private Sub cmdUOpList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim item As Short = cmdUOpList.IndexOf(CType(eventSender, Button))

        If Not cmdUOpList.Item(item).Enabled Then Exit Sub
        ' Focus goes to txtMemory rather than the pressed button.
        txtMemory.Focus()

        boolDecimal = False

        strNowOp = cmdUOpList.Item(item).Text


        ' Every unary operator except "Exp" and "+/-" ends exponent entry; "+/-" keeps it so the
        ' exponent sign can be flipped.
        If strNowOp <> "Exp" And strNowOp <> "+/-" Then boolExp = False

        ' The operation acts on the current entry (y is newValue); an error display is left
        ' unchanged.
        If strNewValue <> "E" Then Calculate(oldValue, newValue, strNowOp)

        ' A unary operator right after a binary one discards the pending binary operator: "9 +
        ' sqrt" shows 3 and a following "=" does nothing.
        If strLastOpType = "biop" Then
            strLastOp = ""
        End If


        strLastOpType = "uop"
        Dim sp As String
        sp = DisplaySpeech(strNewValue)
        If strNewValue = "E" Then
            SpeakMessage(GetMsg(1202))
        ElseIf boolSciNotation = True Then
            SpeakMessage(GetMsg(1207) & sp)
        Else
            SpeakMessage(sp)
        End If

    End Sub

    Private Sub cmdEqual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEqual.Click
        On Error GoTo ErrorHandler

        ' An exponent typed with no pending operator is normalized through CDbl; e.g. "2.5e+12"
        ' becomes "2500000000000".
        If boolExp = True And strLastOp = "" Then
            strNewValue = CDbl(strNewValue)
            txtDisplay.Text = strNewValue
        Else
            ' Nothing is evaluated right after an operator or another equals; since strLastOp is
            ' cleared below, a repeated "=" only re-announces the value.
            If strLastOpType <> "biop" And strLastOpType <> "equal" Then
                Calculate(oldValue, newValue, strLastOp)
            End If
        End If

        strLastOp = ""

        Dim sp As String
        sp = DisplaySpeech(strNewValue)
        If strNewValue = "E" Then
            SpeakMessage(GetMsg(1202))
        Else
            If boolSciNotation = True Then
                SpeakMessage(cmdEqual.Text & " " & sp)
            Else
                SpeakMessage(cmdEqual.Text & " " & sp)
            End If

        End If

        strLastOpType = "equal"
        boolDecimal = False
        boolExp = False
        Exit Sub

        ' Reached when CDbl or Calculate raises an error; the "E" display is what the other
        ' handlers check for.
        ErrorHandler:

        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub

    ''' <summary>
    ''' x is the left operand and y the current entry; callers pass the newValue field as y by
    ''' reference, so writing newValue also changes y. The result goes to newValue, strNewValue and
    ''' txtDisplay; an empty operator leaves all state as is, and any error ends in the "E" display.
    ''' </summary>
    Private Sub Calculate(ByVal x As Double, ByRef y As Double, ByVal strOp As String)
        On Error GoTo ErrorHandler

        If strOp = "" Then Exit Sub

        Dim n As Short
        Dim fact As Double

        Select Case strOp
            Case "+"
                newValue = x + y

            Case "-"
                newValue = x - y

            Case "*"
                newValue = x * y

            Case "/"
                newValue = x / y

            Case "+/-"
                If boolExp = False Then
                    newValue = -1 * y
                Else
                    ' Flips only the exponent sign and rebuilds the entry text, then returns early
                    ' so the general formatting below does not rewrite the display.
                    If strSign = "+" Then
                        strSign = "-"
                    ElseIf strSign = "-" Then
                        strSign = "+"
                    End If
                    strNewValue = strBase & "e" & strSign & Format(CStr(CDbl(strExp)), "000")
                    newValue = CDbl(strNewValue)

                    txtDisplay.Text = strNewValue
                    Exit Sub
                End If

            Case "1/x"
                If y = 0 Then GoTo ErrorHandler

                newValue = 1 / y

            ' Inv and Hyp are cleared after each trig call so they apply to one operation only;
            ' magnitudes above 1e15, such as a tangent at 90 degrees, are sent to the error
            ' display.
            Case "sin"
                TrigFunction(strOp)

                cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked
                If Math.Abs(newValue) > 1000000000000000.0# Then GoTo ErrorHandler

            Case "cos"
                TrigFunction(strOp)
                cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked
                If Math.Abs(newValue) > 1000000000000000.0# Then GoTo ErrorHandler

            Case "tan"
                TrigFunction(strOp)
                cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked
                If Math.Abs(newValue) > 1000000000000000.0# Then GoTo ErrorHandler

            ' CInt rounds to an Integer (halves to even) before the bitwise operation, e.g. 6 And
            ' 3 = 2; values beyond the Integer range raise an error and show "E".
            Case "And"
                newValue = CInt(x) And CInt(y)

            Case "Or"
                newValue = CInt(x) Or CInt(y)

            Case "Xor"
                newValue = CInt(x) Xor CInt(y)

            Case "Not"
                newValue = Not CInt(y)

            Case "Mod"
                ' The Double remainder keeps the sign of x, e.g. 7.5 Mod 2 = 1.5 and -7 Mod 2 =
                ' -1.
                newValue = x Mod y

            ' The fraction is dropped, so 5.7! = 120, and 0! = 1 because the loop does not run;
            ' the counter is a Short, so a limit above 32767 raises the error path.
            Case "n!"
                If y < 0 Then GoTo ErrorHandler

                fact = 1

                For n = 1 To Fix(y)
                    fact = fact * n
                Next n
                newValue = fact

            ' With Inv checked sqrt squares and x^2 takes the root; each pair clears Inv after
            ' use.
            Case "sqrt"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    If y < 0 Then GoTo ErrorHandler
                    newValue = Math.Sqrt(y)
                Else
                    newValue = y ^ 2
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If


            Case "x^2"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = y ^ 2
                Else
                    If y < 0 Then GoTo ErrorHandler
                    newValue = Math.Sqrt(y)
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            ' Inv turns x^y into the y-th root: 27 Inv x^y 3 gives 27^(1/3) = 3.
            Case "x^y"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = x ^ y
                Else
                    If y = 0 Then GoTo ErrorHandler
                    newValue = x ^ (1 / y)
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            Case "x^3"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = y ^ 3
                Else
                    ' The sign is taken out before the fractional power, because a negative base
                    ' with a fractional exponent gives NaN: -8 yields -2.
                    newValue = Math.Sign(y) * Math.Abs(y) ^ (1 / 3)
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            Case "ln"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = Math.Log(y)
                Else
                    newValue = Math.Exp(y)
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If


            Case "e^x"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = Math.Exp(y)
                Else
                    newValue = Math.Log(y)
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            Case "log"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = Math.Log(y) / Math.Log(10)
                Else
                    newValue = 10 ^ y
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            ' Shifting multiplies by a power of two: 3 Lsh 2 = 12, and Inv divides back, 12 Inv
            ' Lsh 2 = 3.
            Case "Lsh"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = x * 2 ^ y
                Else
                    newValue = x / 2 ^ y
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If


            ' Fix truncates toward zero: -3.7 gives -3, and Inv gives the fraction -0.7.
            Case "Int"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = Fix(y)
                Else
                    newValue = y - Fix(y)
                    cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            ' Toggles between plain and scientific display of the same value and returns early,
            ' bypassing the formatting below.
            Case "F-E"
                If boolSciNotation Then
                    strNewValue = Format(strNewValue, "General Number")
                    boolSciNotation = False
                Else
                    strNewValue = FixToSci(CStr(newValue))
                    boolSciNotation = True
                End If

                newValue = CDbl(strNewValue)
                txtDisplay.Text = strNewValue

                Exit Sub

            Case "Exp"
                ' Exponent entry starts only once, and not when the text already contains "E" from
                ' an earlier result such as "1E+20"; the current text becomes strBase and the
                ' display shows base plus "e+000".
                If boolExp = False And InStr(strNewValue, "E") = 0 Then
                    If boolSciNotation Then
                        strNewValue = Format(strNewValue, "General Number")
                        boolSciNotation = False
                    End If

                    strBase = strNewValue
                    strSign = "+"
                    strExp = ""

                    strNewValue = strBase & "e+000"
                    boolExp = True
                End If

                txtDisplay.Text = strNewValue

                Exit Sub

            Case "Rnd"
                ' Rnd returns a value from 0 up to but not including 1.
                newValue = Rnd()

        End Select

        ' While exponent entry is still active (an operator pressed right after typing an
        ' exponent), the result is written with plain CStr; otherwise the notation flag chooses
        ' FixToSci or CStr.
        If strOp <> "F-E" And boolExp = False And strOp <> "" Then
            If boolSciNotation Then
                strNewValue = FixToSci(CStr(newValue))
            Else
                strNewValue = CStr(newValue)
            End If
        Else
            strNewValue = CStr(newValue)
        End If

        ' Results are computed in base 1 and converted to the selected base, after which newValue
        ' is re-derived from the converted text.
        If intNewBase <> 1 Then
            Call ConvertBWNumBases(1, intNewBase, strNewValue)
            newValue = ConvertToDouble(strNewValue)
        End If

        txtDisplay.Text = strNewValue

        Exit Sub

        ErrorHandler:

        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub
    ''' <summary>
    ''' newValue is copied to dblTemp first because ConvertToRadians reads newValue directly; Inv
    ''' and Hyp select among the four forms, and hyperbolic forms work on the raw value, not the
    ''' angle mode.
    ''' </summary>
    Private Sub TrigFunction(ByVal strFunction As String)
        Dim rAngle As Double

        Dim dblTemp As Double

        dblTemp = newValue

        Select Case strFunction
            Case "sin"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked And cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked Then 'Calculates sine
                    newValue = Math.Sin(ConvertToRadians)
                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Checked And cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked Then 'Calculates inverse sine
                    ' At ±1 the arcsine formula would divide by zero, so those angles are set
                    ' directly.
                    If dblTemp = 1 Then
                        rAngle = Pi / 2
                    ElseIf dblTemp = -1 Then
                        rAngle = -Pi / 2
                    Else
                        ' Arcsine via arctangent: 0.5 gives atan(0.5/0.866) = pi/6, shown as 30 in
                        ' degree mode.
                        rAngle = Math.Atan(dblTemp / Math.Sqrt(-dblTemp * dblTemp + 1))
                    End If

                    Call ConvertFromRadians(rAngle)
                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked And cbHyp.CheckState = System.Windows.Forms.CheckState.Checked Then 'Calculates hyperbolic sine
                    newValue = (Math.Exp(dblTemp) - Math.Exp(-dblTemp)) / 2

                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Checked And cbHyp.CheckState = System.Windows.Forms.CheckState.Checked Then 'Calculates inverse hyperbolic sine
                    newValue = Math.Log(dblTemp + Math.Sqrt(dblTemp * dblTemp + 1))
                End If

            Case "cos"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked And cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = Math.Cos(ConvertToRadians) 'Calculates cosine

                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Checked And cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked Then 'Calculates inverse cosine
                    If dblTemp = 1 Then
                        rAngle = 0
                    ElseIf dblTemp = -1 Then
                        rAngle = Pi
                    Else
                        ' 2*atan(1) is pi/2, so this is pi/2 minus the arcsine: 0.5 gives -pi/6 +
                        ' pi/2 = pi/3, shown as 60 in degree mode.
                        rAngle = Math.Atan(-dblTemp / Math.Sqrt(-dblTemp * dblTemp + 1)) + 2 * Math.Atan(1)
                    End If

                    Call ConvertFromRadians(rAngle)
                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked And cbHyp.CheckState = System.Windows.Forms.CheckState.Checked Then 'Calculates hyperbolic cosine
                    newValue = (Math.Exp(dblTemp) + Math.Exp(-dblTemp)) / 2

                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Checked And cbHyp.CheckState = System.Windows.Forms.CheckState.Checked Then 'Calculates inverse hyperbolic cosine
                    newValue = Math.Log(dblTemp + Math.Sqrt(dblTemp * dblTemp - 1))
                End If

            Case "tan"
                If cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked And cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    newValue = Math.Tan(ConvertToRadians) 'Calculates tangent

                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Checked And cbHyp.CheckState = System.Windows.Forms.CheckState.Unchecked Then 'Calculates inverse tangent
                    ConvertFromRadians((Math.Atan(dblTemp)))

                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Unchecked And cbHyp.CheckState = System.Windows.Forms.CheckState.Checked Then 'Calculates hyperbolic tangent
                    newValue = (Math.Exp(dblTemp) - Math.Exp(-dblTemp)) / (Math.Exp(dblTemp) + Math.Exp(-dblTemp))

                ElseIf cbInv.CheckState = System.Windows.Forms.CheckState.Checked And cbHyp.CheckState = System.Windows.Forms.CheckState.Checked Then 'Calculates inverse hyperbolic tangent
                    ' Inverse hyperbolic tangent as half the log ratio: 0.5 gives ln(3)/2, about
                    ' 0.549.
                    newValue = Math.Log((1 + dblTemp) / (1 - dblTemp)) / 2
                End If
        End Select

        ' Snaps a value whose excess over its truncated integer is below 1e-15, e.g. sin(180
        ' degrees), about 1.2e-16, becomes 0.
        If Math.Abs(newValue - Fix(newValue)) < 0.000000000000001 Then 'Rounds off small errors to zero
            newValue = Fix(newValue)
        End If
    End Sub
    ''' <summary>
    ''' Index 0 is degrees (90 gives pi/2), 1 radians and 2 gradians (100 gives pi/2); any other
    ''' index returns the default 0.
    ''' </summary>
    Private Function ConvertToRadians() As Double

        Select Case lltTrigMode.SelectedIndex
            Case 0
                'Convert Degrees to Radian
                Return newValue * Pi / 180 'Deg to rad
            Case 1
                'Radians do not have to be converted
                Return newValue 'Radians
            Case 2
                'Gradians to Radians
                Return newValue * Pi / 200 'Gradians to rad
        End Select

    End Function
    ''' <summary>
    ''' Writes the converted angle to newValue; for any index other than 0, 1 or 2, newValue is left
    ''' unchanged.
    ''' </summary>
    Private Sub ConvertFromRadians(ByVal value As Double)
        Select Case lltTrigMode.SelectedIndex
            Case 0
                newValue = value * 180 / Pi  'Rad to Deg

            Case 1
                'Leave Radians alone
                newValue = value  'Radians

            Case 2
                newValue = value * 200 / Pi 'Rad to Grad

        End Select

    End Sub


    ''' <summary>
    ''' The parameter shadows the field of the same name. Everything base-dependent is disabled
    ''' first and then re-enabled: base 0 adds digit indices 10 to 15, base 1 adds the point, trig
    ''' ops 4 to 6, memory 5 and unary ops 13 to 16, base 2 leaves digits 0 to 7, base 3 leaves
    ''' digits 0 and 1.
    ''' </summary>
    Private Sub ResetButtonStatus(ByVal intNewBase As Short)
		Dim item As Short
		For item = 10 To 15
            Me.cmdDigitList.Item(item).Enabled = False
		Next item

		'reset number buttons
		For item = 2 To 9
            Me.cmdDigitList.Item(item).Enabled = True
		Next item

		'reset trig ops
		For item = 4 To 6
            Me.cmdUOpList.Item(item).Enabled = False
		Next item

        Me.cmdDecimal.Enabled = False
        Me.cmdMemoryList.Item(5).Enabled = False

        Me.cmdUOpList.Item(13).Enabled = False
        Me.cmdUOpList.Item(14).Enabled = False
        Me.cmdUOpList.Item(15).Enabled = False
        Me.cmdUOpList.Item(16).Enabled = False

		If intNewBase = 0 Then
			For item = 10 To 15
                Me.cmdDigitList.Item(item).Enabled = True
			Next item
		End If

		If intNewBase = 1 Then
			For item = 4 To 6
                Me.cmdUOpList.Item(item).Enabled = True
			Next item

            Me.cmdDecimal.Enabled = True
            Me.cmdMemoryList.Item(5).Enabled = True

            Me.cmdUOpList.Item(13).Enabled = True
            Me.cmdUOpList.Item(14).Enabled = True
            Me.cmdUOpList.Item(15).Enabled = True
            Me.cmdUOpList.Item(16).Enabled = True
        End If

		If intNewBase = 2 Then
			For item = 8 To 9
                Me.cmdDigitList.Item(item).Enabled = False
			Next item
		ElseIf intNewBase = 3 Then
			For item = 2 To 9
                Me.cmdDigitList.Item(item).Enabled = False
			Next item
		End If

	End Sub


End Class
