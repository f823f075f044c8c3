' Runs the memory keys, the store, recall and exchange keys, and the keyboard shortcuts of the
' business calculator form, and speaks a message for each key. A memory click changes the memory
' string, the display or both, then speaks a message by ID. Each action moves strLastOpType into
' strLast2OpType before recording its own type, so the last two operation types are always on
' hand. Focus and F1/F7 handlers speak a key's name or help; the Announce routines store the help
' ID in the shared intHelpMsg. The form KeyDown handler turns keystrokes into direct calls on the
' click handlers by array index, then moves focus to the equals button.
Option Strict Off
Option Explicit On
Partial Friend Class frmBusiness
	Inherits JalreRia.frmCalculatorBase
	
	''' <summary>
	''' The button is chosen by its caption, not its index. frmBusiness_KeyDown also calls this
	''' directly with a button taken from the array. Any runtime error, such as CDbl on non-numeric
	''' text, jumps to the handler at the end.
	''' </summary>
	Private Sub cmdMemoryList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Short = cmdMemoryList.IndexOf(eventSender)
		On Error GoTo err_cmdMemoryList_Click
		' Disabled buttons ignore the call, even when it comes from a keyboard shortcut.
		If Not cmdMemoryList.Item(Index).Enabled Then Exit Sub
		cmdMemoryList.Item(Index).Focus()
		Select Case cmdMemoryList.Item(Index).Text
			Case "MC"
				intMsg = 1054
				' Memory is set to "0" rather than emptied so that the CDbl calls in MR and M+
				' still succeed after a clear.
				strMemory = "0"
				txtMemory.Text = ""
			Case "MR"
				' When the last action was "biop", the current operand is copied into the old
				' slots first so it is kept when the recalled value replaces it.
				If strLastOpType = "biop" Then
					strOldValue = strNewValue
					oldValue = newValue
				End If
				strNewValue = strMemory
				newValue = CDbl(strNewValue)
				txtDisplay.Text = strNewValue
				intMsg = 1056
			Case "MS"
				' The display text is stored as shown, as a string.
				strMemory = txtDisplay.Text
				txtMemory.Text = "M"
				intMsg = 1058
			Case "M+"
				' Worked case: memory "2.5" and display "4" give memory "6.5". A non-numeric
				' display raises an error and takes the "E" path.
				strMemory = CStr(CDbl(strMemory) + CDbl(txtDisplay.Text))
				txtMemory.Text = "M"
				intMsg = 1060
			Case "C"
				intMsg = 1062
				Reset_Renamed()
				txtDisplay.Text = "0"
			Case "CF"
				intMsg = 1552
				ResetFinancial()
		End Select
		' If no caption matched, intMsg keeps its previous value and that message is spoken again.
		SpeakMessage(GetMsg(intMsg))
		strLast2OpType = strLastOpType
		strLastOpType = "memory"
		' boolDecimal is cleared after every completed memory action.
		boolDecimal = False
		Exit Sub
		
		
' On error all state is reset and "E" is shown. No message is spoken and strLastOpType is not
' updated on this path.
err_cmdMemoryList_Click: 
		Reset_Renamed()
		strNewValue = "E"
		txtDisplay.Text = strNewValue
		Exit Sub
	End Sub
	
	Private Sub cmdMemoryList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Short = cmdMemoryList.IndexOf(eventSender)
		AnnounceMemory(Index)
	End Sub
	''' <summary>
	''' Maps a memory key's caption to a name and help message pair, speaks the name and keeps the
	''' help ID for a later F1. An unknown caption leaves both IDs unchanged.
	''' </summary>
	Private Sub AnnounceMemory(ByVal Index As Short)
		Select Case cmdMemoryList.Item(Index).Text
			Case "MC"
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
			Case "CF"
				intMsg = 1552
				intHelpMsg = 1553
		End Select
		SpeakMessage(GetMsg(intMsg))
	End Sub
	
	Private Sub cmdMemoryList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		' Dividing KeyData by &H10000 moves the modifier bits down, so Shift gives 1, Control 2
		' and Alt 4.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim Index As Short = cmdMemoryList.IndexOf(eventSender)
		' F1 speaks the help text last set by AnnounceMemory. F7 repeats the key name.
		If KeyCode = System.Windows.Forms.Keys.F1 Then
			SpeakMessage(GetMsg(intHelpMsg))
		End If
		If KeyCode = System.Windows.Forms.Keys.F7 Then
			AnnounceMemory(Index)
		End If
	End Sub
	
	''' <summary>
	''' Only focuses the key and records "rcl" as the last operation type; no value changes here.
	''' </summary>
	Private Sub cmdRecall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecall.Click
		cmdRecall.Focus()
		strLast2OpType = strLastOpType
		strLastOpType = "rcl"
	End Sub
	
	Private Sub cmdRecall_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecall.Enter
		
		' Message 1556 names the key on focus and again on F7; F1 speaks 1557.
		SpeakMessage(GetMsg(1556))
	End Sub
	
	Private Sub cmdRecall_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdRecall.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.F1 Then SpeakMessage(GetMsg(1557))
		If KeyCode = System.Windows.Forms.Keys.F7 Then SpeakMessage(GetMsg(1556))
	End Sub
	
	''' <summary>
	''' Only focuses the key and records "sto" as the last operation type; no value changes here.
	''' </summary>
	Private Sub cmdSTO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSTO.Click
		cmdSTO.Focus()
		strLast2OpType = strLastOpType
		strLastOpType = "sto"
	End Sub
	
	Private Sub cmdSTO_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSTO.Enter
		
		SpeakMessage(GetMsg(1554))
	End Sub
	
	Private Sub cmdSTO_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdSTO.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.F1 Then SpeakMessage(GetMsg(1555))
		If KeyCode = System.Windows.Forms.Keys.F7 Then SpeakMessage(GetMsg(1554))
	End Sub
	
	
	Private Sub cmdUOpList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Short = cmdUOpList.IndexOf(eventSender)
		AnnounceUOp(Index)
	End Sub
	''' <summary>
	''' Same scheme as AnnounceMemory for the unary and financial function keys. Most pairs are
	''' consecutive IDs; "%" uses 1079/1080.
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
				
				
			Case "INT"
				intMsg = 1522
				intHelpMsg = 1523
			Case "x12"
				intMsg = 1524
				intHelpMsg = 1525
			Case "/12"
				intMsg = 1526
				intHelpMsg = 1527
			Case "NPV"
				intMsg = 1528
				intHelpMsg = 1529
			Case "IRR"
				intMsg = 1530
				intHelpMsg = 1531
			Case "DB"
				intMsg = 1532
				intHelpMsg = 1533
			Case "SL"
				intMsg = 1534
				intHelpMsg = 1535
			Case "SY"
				intMsg = 1536
				intHelpMsg = 1537
			Case "AMT"
				intMsg = 1538
				intHelpMsg = 1539
			Case "Price"
				intMsg = 1540
				intHelpMsg = 1541
			Case "YTM"
				intMsg = 1542
				intHelpMsg = 1543
			Case "DYS"
				intMsg = 1544
				intHelpMsg = 1545
		End Select
		SpeakMessage(GetMsg(intMsg))
	End Sub
	Private Sub cmdUOpList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim Index As Short = cmdUOpList.IndexOf(eventSender)
		If KeyCode = System.Windows.Forms.Keys.F1 Then
			SpeakMessage(GetMsg(intHelpMsg))
		End If
		If KeyCode = System.Windows.Forms.Keys.F7 Then
			AnnounceUOp(Index)
		End If
	End Sub
	''' <summary>
	''' Each press alternates between two results of the current AMT or Price operation, because
	''' boolOddEx flips at the end. With AMT, a press with boolOddEx False shows totaliPayment and
	''' the next press shows totalpPayment. For any other strNowOp, newValue is unchanged and
	''' SStatus stays empty, so the current value is reformatted and spoken with no label, but the
	''' flag still flips.
	''' </summary>
	Private Sub cmdXchange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdXchange.Click
		Dim SStatus As String = ""
		If strNowOp = "AMT" Then
			If boolOddEx Then
				newValue = totalpPayment
				SStatus = GetMsg(1576)
			Else
				newValue = totaliPayment
				SStatus = GetMsg(1577)
			End If
		ElseIf strNowOp = "Price" Then 
			If boolOddEx Then
				newValue = ai
				SStatus = GetMsg(1578)
			Else
				newValue = price
				SStatus = GetMsg(1540)
			End If
		End If
		' The Double is converted to a string implicitly, which Option Strict Off allows. The
		' format rounds the display to two decimals; for example, 1234.567 shows as "1234.57"
		' while newValue keeps full precision.
		strNewValue = newValue
		txtDisplay.Text = Format(CDbl(strNewValue), "###0.00")
		SpeakMessage(SStatus & txtDisplay.Text)
		strLast2OpType = strLastOpType
		strLastOpType = "ex"
		boolOddEx = Not boolOddEx
	End Sub
	
	Private Sub cmdXchange_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdXchange.Enter
		
		SpeakMessage(GetMsg(1560))
	End Sub
	
	Private Sub cmdXchange_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdXchange.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.F1 Then SpeakMessage(GetMsg(1561))
		If KeyCode = System.Windows.Forms.Keys.F7 Then SpeakMessage(GetMsg(1560))
	End Sub
	Private Sub frmBusiness_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' F2 repeats the last spoken message.
		If KeyCode = System.Windows.Forms.Keys.F2 And (Shift And 16) = 0 Then
			SpeakMessage(strLastMessage)
			Exit Sub
		End If
		' The remaining function keys stop here so they neither reach the mapping below nor move
		' focus to the equals button.
		If KeyCode >= System.Windows.Forms.Keys.F1 And KeyCode <= System.Windows.Forms.Keys.F9 Then
			Exit Sub
		End If
		
		' Lone modifier presses, Space and the arrow, Home and End keys leave early for the same
		' reason.
		If KeyCode = System.Windows.Forms.Keys.ShiftKey And Shift = 1 Then Exit Sub
		
		If KeyCode = System.Windows.Forms.Keys.Space Then
			Exit Sub
		End If
		
		If KeyCode = System.Windows.Forms.Keys.Left Or KeyCode = System.Windows.Forms.Keys.Right Or KeyCode = System.Windows.Forms.Keys.Home Or KeyCode = System.Windows.Forms.Keys.End Or KeyCode = System.Windows.Forms.Keys.Up Or KeyCode = System.Windows.Forms.Keys.Down Then
			Exit Sub
		End If
		
		If KeyCode = System.Windows.Forms.Keys.ControlKey And Shift = 2 Then Exit Sub
		
		
		' The first matching case wins, so the Ctrl shortcuts placed above share letters with
		' later plain cases; for example, Ctrl+L clears memory while plain L calls recall.
		Select Case KeyCode
			' "Keys.V And Shift = 2" is evaluated as Keys.V And (Shift = 2). The comparison is
			' True (-1) or False (0), so the case value is Keys.V when only Ctrl is held and 0
			' otherwise, and a 0 case never matches a real key code.
			Case Keys.V And Shift = 2
				' Exit Sub keeps focus on the chosen control instead of moving it to the equals
				' button.
				txtDisplay.Focus()
				Exit Sub
			Case Keys.B And Shift = 2
				lltINTBase.Focus()
				Exit Sub
			Case Keys.T And Shift = 2
				lltPMTMode.Focus()
				Exit Sub
			Case Keys.D And Shift = 2
				lltOddPeriod.Focus()
				Exit Sub
			Case Keys.L And Shift = 2
				' Ctrl+L, R, M, P, F and Escape press memory buttons 0 to 5 by array position, so
				' the buttons' order in the array matters.
				cmdMemoryList_Click(cmdMemoryList.Item(0), New System.EventArgs())
			Case Keys.R And Shift = 2
				cmdMemoryList_Click(cmdMemoryList.Item(1), New System.EventArgs())
			Case Keys.M And Shift = 2
				cmdMemoryList_Click(cmdMemoryList.Item(2), New System.EventArgs())
			Case Keys.P And Shift = 2
				cmdMemoryList_Click(cmdMemoryList.Item(3), New System.EventArgs())
			Case Keys.Escape
				cmdMemoryList_Click(cmdMemoryList.Item(4), New System.EventArgs())
			Case Keys.F And Shift = 2
				cmdMemoryList_Click(cmdMemoryList.Item(5), New System.EventArgs())
			
			Case Keys.N And Shift = 2
				cmdUOpList_Click(cmdUOpList.Item(5), New System.EventArgs())
			Case Keys.I And Shift = 2
				cmdUOpList_Click(cmdUOpList.Item(6), New System.EventArgs())
			Case Keys.O And Shift = 2
				cmdSTO_Click(cmdSTO, New System.EventArgs())
			Case Keys.L
				cmdRecall_Click(cmdRecall, New System.EventArgs())
			Case Keys.K
				cmdCal_Click(cmdCal, New System.EventArgs())
			Case Keys.X
				cmdXchange_Click(cmdXchange, New System.EventArgs())
				
			' The upper bound is Keys.D9 only with no modifiers; otherwise it is 0 and the range
			' is empty. Shift+5 therefore skips this case and reaches the later Keys.D5 And Shift
			' = 1 case, which calls unary item 3.
			Case Keys.D0 To Keys.D9 And Shift = 0
				' Subtracting D0 gives the digit. For example, D7 (55) minus D0 (48) gives button
				' 7.
				cmdDigitList_Click(cmdDigitList.Item(KeyCode - Keys.D0), New System.EventArgs())
			Case Keys.NumPad0 To Keys.NumPad9
				cmdDigitList_Click(cmdDigitList.Item(KeyCode - Keys.NumPad0), New System.EventArgs())
				
				
			Case Keys.Decimal, Keys.OemPeriod
				cmdDecimal_Click(cmdDecimal, New System.EventArgs())
			' The second case value is VKCode("*") only when Shift equals ShiftState("*"), and 0
			' otherwise. This lets a layout-dependent key with its required modifiers act like the
			' numeric-pad key.
			Case Keys.Multiply, VKCode("*") And Shift = ShiftState("*")
				cmdBiOpList_Click(cmdBiOpList.Item(0), New System.EventArgs())
			Case Keys.Divide, VKCode("/") And Shift = ShiftState("/")
				cmdBiOpList_Click(cmdBiOpList.Item(1), New System.EventArgs())
			Case Keys.Subtract, VKCode("-") And Shift = ShiftState("-")
				cmdBiOpList_Click(cmdBiOpList.Item(2), New System.EventArgs())
			Case Keys.Add, VKCode("+") And Shift = ShiftState("+")
				cmdBiOpList_Click(cmdBiOpList.Item(3), New System.EventArgs())
			' Equals leaves early so boolSilentEqual is not set and focus is not moved again.
			Case VKCode("=") And Shift = ShiftState("=")
				cmdEqual_Click(cmdEqual, New System.EventArgs())
				Exit Sub
			Case Keys.D
				cmdBiOpList_Click(cmdBiOpList.Item(4), New System.EventArgs())
				
			Case Keys.D1 And Shift = 1
				cmdBiOpList_Click(cmdBiOpList.Item(5), New System.EventArgs())
			Case Keys.D3 And Shift = 1
				cmdBiOpList_Click(cmdBiOpList.Item(6), New System.EventArgs())
			Case Keys.D2 And Shift = 1
				cmdUOpList_Click(cmdUOpList.Item(0), New System.EventArgs())
			Case Keys.D5 And Shift = 1
				cmdUOpList_Click(cmdUOpList.Item(3), New System.EventArgs())
			Case Keys.M
				cmdUOpList_Click(cmdUOpList.Item(1), New System.EventArgs())
			Case Keys.R
				cmdUOpList_Click(cmdUOpList.Item(2), New System.EventArgs())
			Case Keys.S
				cmdUOpList_Click(cmdUOpList.Item(4), New System.EventArgs())
			Case Keys.V
				cmdUOpList_Click(cmdUOpList.Item(7), New System.EventArgs())
			Case Keys.U
				cmdUOpList_Click(cmdUOpList.Item(8), New System.EventArgs())
			Case Keys.B
				cmdUOpList_Click(cmdUOpList.Item(9), New System.EventArgs())
				
			Case Keys.C And Shift = 0
				cmdUOpList_Click(cmdUOpList.Item(10), New System.EventArgs())
			Case Keys.A
				cmdUOpList_Click(cmdUOpList.Item(11), New System.EventArgs())
			Case Keys.Z
				cmdUOpList_Click(cmdUOpList.Item(12), New System.EventArgs())
			Case Keys.D4 And Shift = 1
				cmdUOpList_Click(cmdUOpList.Item(13), New System.EventArgs())
			Case Keys.Y
				cmdUOpList_Click(cmdUOpList.Item(14), New System.EventArgs())
			Case Keys.W
				cmdUOpList_Click(cmdUOpList.Item(15), New System.EventArgs())
				
			' Delete clears the entry; Backspace below exits early like equals.
			Case Keys.Delete
				cmdCE_Click(cmdCE, New System.EventArgs())
			Case Keys.Back
				cmdBackspace_Click(cmdBackspace, New System.EventArgs())
				Exit Sub
			' The remaining plain letters press financial buttons 0 to 10 in order.
			Case Keys.N
				cmdFinancialList_Click(cmdFinancialList.Item(0), New System.EventArgs())
			Case Keys.I
				cmdFinancialList_Click(cmdFinancialList.Item(1), New System.EventArgs())
			Case Keys.P
				cmdFinancialList_Click(cmdFinancialList.Item(2), New System.EventArgs())
			Case Keys.T
				cmdFinancialList_Click(cmdFinancialList.Item(3), New System.EventArgs())
			Case Keys.F
				cmdFinancialList_Click(cmdFinancialList.Item(4), New System.EventArgs())
			Case Keys.O
				cmdFinancialList_Click(cmdFinancialList.Item(5), New System.EventArgs())
			Case Keys.H
				cmdFinancialList_Click(cmdFinancialList.Item(6), New System.EventArgs())
			Case Keys.Q
				cmdFinancialList_Click(cmdFinancialList.Item(7), New System.EventArgs())
			Case Keys.J
				cmdFinancialList_Click(cmdFinancialList.Item(8), New System.EventArgs())
			Case Keys.G
				cmdFinancialList_Click(cmdFinancialList.Item(9), New System.EventArgs())
			Case Keys.E
				cmdFinancialList_Click(cmdFinancialList.Item(10), New System.EventArgs())
		End Select
		
		' Every mapped key that did not exit early, and any key matched by no case, ends here.
		' boolSilentEqual is set before focus moves to the equals button.
		boolSilentEqual = True
		cmdEqual.Focus()
	End Sub
	
	''' <summary>
	''' The form title is spoken each time the application is activated, except while boolFirstTime
	''' is set.
	''' </summary>
	Private Sub AppSpy_AppActivated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AppSpy.AppActivated
		If Not boolFirstTime Then
			SpeakMessage(Me.Text)
		End If
	End Sub
	
	Private Sub frmBusiness_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Num Lock, Caps Lock and Scroll Lock are announced on key release.
		If KeyCode = System.Windows.Forms.Keys.NumLock Or KeyCode = System.Windows.Forms.Keys.CapsLock Or KeyCode = System.Windows.Forms.Keys.Scroll Then
			AnnounceKeyState(KeyCode)
		End If
	End Sub
End Class
