Imports System.Windows.Forms

''' <summary>
''' Base form for the calculator views; it owns the invert-keypad checkbox and moves the digit
''' buttons when phone order is chosen.
''' </summary>
Friend Class frmCalculatorBase
    Inherits System.Windows.Forms.Form


    'When keypad view is set to inverted, we must
    '  reposition keypad controls in order to get
    '  the tab order to work corrently.
    Private boolKeypadHasBeenInverted As Boolean = False

    ''' <summary>
    ''' Preset initial values onto the input device
    ''' </summary>
    ''' <remarks>  Not all calculator types have invert keypad.  Check this.cbInvertKeypad for null, before
    '''   using it.  Otherwise, in those cases, a null reference error will be thrown </remarks>
	Public Sub InitializeInvertKeypad()
        ' Setting CheckState below raises CheckStateChanged only when the state actually changes,
        ' and that handler runs in full unless IsInitializing is set.
        cbInvertKeypad.Text = GetMsg(3031)
		'Set invert checkbox to on  if required.
		If modVarApp.boolInvertKeypad = True Then
			cbInvertKeypad.CheckState = CheckState.Checked
		Else
			cbInvertKeypad.CheckState = CheckState.Unchecked
		End If
	End Sub

    Private Sub cbInvertKeypad_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInvertKeypad.CheckStateChanged
        ' During initialization the saved setting is only mirrored into the checkbox, so nothing
        ' is spoken or moved.
        If IsInitializing Then Return
        If Me.cbInvertKeypad.CheckState = CheckState.Unchecked Then
            modVarApp.boolInvertKeypad = False
        Else
            modVarApp.boolInvertKeypad = True
        End If
        SpeakInvertKeypadState(Me.cbInvertKeypad.CheckState)
        ' RepositionKeypadControls reads modVarApp.boolInvertKeypad, so the global must be updated
        ' above before this call.
        Me.RepositionKeypadControls()
        ' tell windows to repaint this form
        Me.Refresh()
    End Sub

    Private Sub cbInvertKeypad_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbInvertKeypad.Enter
        SpeakInvertKeypadState(Me.cbInvertKeypad.CheckState)
    End Sub

    Private Sub cbInvertKeypad_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbInvertKeypad.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier flags sit above bit 16 of KeyData, so dividing by &H10000 gives Shift = 1,
        ' Control = 2, Alt = 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            SpeakMessage(GetMsg(3030))
        ElseIf KeyCode = System.Windows.Forms.Keys.Space Then
            ' The checkbox toggles itself on Space and CheckStateChanged announces it.
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            SpeakInvertKeypadState(Me.cbInvertKeypad.CheckState)
        End If
    End Sub

    Private Sub SpeakInvertKeypadState(ByVal state As System.Windows.Forms.CheckState)
        If state = CheckState.Unchecked Then
            SpeakMessage(GetMsg(3029) & " " & GetMsg(1135))   'not selected
        Else
            SpeakMessage(GetMsg(3029) & " " & GetMsg(1134))   'selected
        End If
    End Sub

    ''' <summary>
    '''   Repositions keypad buttons.  This is much more efficient than 
    '''   ordering objects via VB since the .NET designer does not properly
    '''   update the Z-Order when there are forms that are inheriting from 
    '''   a parent form.  Thus, the parent class should reorder the controls
    '''   during initialization
    ''' </summary>
    ''' <remarks>  This function is AutoCalc specific </remarks>
    Public Sub RepositionKeypadControls()
        ' The 1-2-3 row trades places with the 7-8-9 row; the flag records that the buttons
        ' currently sit swapped, so the unchecked branch moves them back only after a swap was
        ' made.
        If modVarApp.boolInvertKeypad = True Then
            SwapButtonPositions(Me._cmdDigit_1, Me._cmdDigit_7)
            SwapButtonPositions(Me._cmdDigit_2, Me._cmdDigit_8)
            SwapButtonPositions(Me._cmdDigit_3, Me._cmdDigit_9)
            boolKeypadHasBeenInverted = True
        ElseIf boolKeypadHasBeenInverted Then
            ' order layout as well
            SwapButtonPositions(Me._cmdDigit_7, Me._cmdDigit_1)
            SwapButtonPositions(Me._cmdDigit_8, Me._cmdDigit_2)
            SwapButtonPositions(Me._cmdDigit_9, Me._cmdDigit_3)
            boolKeypadHasBeenInverted = False
        End If
    End Sub

    Private Sub SwapButtonPositions(ByRef firstButton As System.Windows.Forms.Button, ByRef secondButton As System.Windows.Forms.Button)
        ' A view without one of these digit buttons leaves both buttons where they are.
        If firstButton Is Nothing Or secondButton Is Nothing Then Return

        Dim firstLocation As System.Drawing.Point = firstButton.Location
        Dim secondLocation As System.Drawing.Point = secondButton.Location

        ' Point is a structure, so the two saved locations keep their values while the buttons
        ' move.
        firstButton.Location = secondLocation
        secondButton.Location = firstLocation
    End Sub
End Class
