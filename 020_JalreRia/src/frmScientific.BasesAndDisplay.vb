' Converts the calculator's value between hexadecimal, decimal, octal and binary, rewrites
' fixed-point strings in exponential form, and handles the scientific form's display box, base and
' trig lists, and menus. The base list's DrawItem handler drives conversion. It reads the new base
' and converts strNewValue from intOldBase with ConvertBWNumBases. It then stores the new base as
' intOldBase, so the string stays in the base last selected. Binary goes through hexadecimal in
' both directions via HexToBin and BinToHex. Display events speak or queue text built from
' strNewValue, and the view menu items set intCalcView before closing the form.
Option Strict Off
Option Explicit On

Partial Friend Class frmScientific
	Inherits JalreRia.frmCalculatorBase
    'All values are stored Here And sent to base
    'form for calculation

	'variable declarations
	'END variable declarations

	'Convert numbers according to the base that has been selected
	'intOldBase           0        1             2                 3
	'             Hexadecimal  Decimal   Octal            Binary
	Private Sub ConvertBWNumBases(ByVal intOldBase As Short, ByVal intNewBase As Short, ByRef strNewValue As String)
		' Each old/new pair is handled on its own; equal bases, or codes outside 0–3, match no
		' case and leave strNewValue unchanged.
		Select Case intOldBase
			Case 0 'hexadecimal
				Select Case intNewBase
					Case 1 'decimal
						' The "&H" prefix makes CDbl read the string as a hex literal, e.g. "1F"
						' becomes "&H1F" = 31.
						strNewValue = CStr(CDbl("&H" & strNewValue))
						
					Case 2 'octal
						strNewValue = CStr(CDbl("&H" & strNewValue))
						' Oct goes through CInt, so the value must fit a 32-bit integer; "1F"
						' gives 31, then "37".
						strNewValue = Oct(CInt(strNewValue))
						
					Case 3 'binary
						' Maps digit by digit, with no numeric conversion and so no range limit.
						strNewValue = HexToBin((strNewValue))
						
				End Select
				
			Case 1 'decimal
				Select Case intNewBase
					Case 0 'hexadecimal
						' Decimal input goes through CInt, as in the other bases' conversions, so it
						' must lie within the 32-bit range.
						strNewValue = Hex(Fix(CInt(strNewValue)))
						
					Case 2 'octal
						
						strNewValue = Oct(Fix(CInt(strNewValue)))
					Case 3 'binary
                        ' Decimal reaches binary through hexadecimal, e.g. 10 gives "A", then
                        ' "1010".
                        strNewValue = Hex(Fix(CInt(strNewValue)))
                        strNewValue = HexToBin(strNewValue)
				End Select
				
			Case 2 'octal
				Select Case intNewBase
					Case 0 'hexadecimal
						' The "&O" prefix reads the string as octal, e.g. "17" gives 15.
						strNewValue = CStr(CDbl("&O" & strNewValue))
						strNewValue = Hex(CInt(strNewValue))
						
					Case 1 'decimal
						strNewValue = CStr(CDbl("&O" & strNewValue))
                    Case 3 'binary
                        strNewValue = CStr(CDbl("&O" & strNewValue))
                        strNewValue = Hex(CInt(strNewValue))
                        strNewValue = HexToBin(strNewValue)
				End Select
				
			Case 3 'binary
				Select Case intNewBase
					Case 0 'hexadecimal
						' BinToHex pads to 32 bits, so the result has eight hex digits with
						' leading zeros, e.g. "1010" gives "0000000A".
						strNewValue = BinToHex(strNewValue)
						
					Case 1 'decimal
						strNewValue = BinToHex(strNewValue)
						strNewValue = CStr(CDbl("&H" & strNewValue))
						
						
					Case 2 'octal
						
						strNewValue = BinToHex(strNewValue)
						strNewValue = CStr(CDbl("&H" & strNewValue))
						strNewValue = Oct(CInt(strNewValue))
				End Select
		End Select
	End Sub
	
	''' <summary>
	''' Reads the form-level intNewBase rather than taking a base argument, so strNewValue is parsed
	''' in the currently selected base; a code outside 0–3 returns 0.
	''' </summary>
	Private Function ConvertToDouble(ByVal strNewValue As String) As Double
		Dim dblNewValue As Double
		Dim strAnswerToBin As String
		
		If intNewBase = 0 Then 'hexadecimal
			dblNewValue = CDbl("&H" & strNewValue)
		ElseIf intNewBase = 1 Then  'decimal
			dblNewValue = CDbl(strNewValue)
		ElseIf intNewBase = 2 Then  'octal
			dblNewValue = CDbl("&O" & strNewValue)
            'binary
        ElseIf intNewBase = 3 Then
            ' Binary is parsed through hexadecimal, as in ConvertBWNumBases.
            strAnswerToBin = BinToHex(strNewValue)
            dblNewValue = CDbl("&H" & strAnswerToBin)
		End If
		
		ConvertToDouble = dblNewValue
	End Function
	
	'convert hex to bin
	Private Function HexToBin(ByVal hexValue As String) As String
		' Each hex digit expands to four bits; any other character, including lowercase a–f, is
		' skipped.
		Dim x As Short
		Dim firstIndexOfOne As Short
		Dim binary As String = ""
		For x = 1 To Len(hexValue)
			Select Case Mid(hexValue, x, 1)
				Case "0"
					binary = binary & "0000"
				Case "1"
					binary = binary & "0001"
				Case "2"
					binary = binary & "0010"
				Case "3"
					binary = binary & "0011"
				Case "4"
					binary = binary & "0100"
				Case "5"
					binary = binary & "0101"
				Case "6"
					binary = binary & "0110"
				Case "7"
					binary = binary & "0111"
				Case "8"
					binary = binary & "1000"
				Case "9"
					binary = binary & "1001"
				Case "A"
					binary = binary & "1010"
				Case "B"
					binary = binary & "1011"
				Case "C"
					binary = binary & "1100"
				Case "D"
					binary = binary & "1101"
				Case "E"
					binary = binary & "1110"
				Case "F"
					binary = binary & "1111"
			End Select
		Next 
		' Leading zeros are trimmed, e.g. "0A" gives "00001010", then "1010"; an empty or all-zero
		' input gives "0".
		firstIndexOfOne = InStr(binary, "1")
		If firstIndexOfOne = 0 Then
			HexToBin = "0"
		Else
			HexToBin = Mid(binary, InStr(binary, "1"))
		End If
	End Function
	
	'convert bin to hex
	Private Function BinToHex(ByVal binary_value As String) As String
		Dim decimal_value As Short
		Dim temp As Short
		Dim hexvalue As String = ""
		
		' Left-pads to 32 characters; a longer input keeps only its rightmost 32.
		binary_value = VB.Right(New String("0", 32) & binary_value, 32)
		
		' Reads eight 4-bit groups from right to left, building the hex string from its low end.
		For temp = 7 To 0 Step -1 'for each group of 4 digits
			Dim i As Short
			Dim j As Short = 1
			
			decimal_value = 0
			For i = 3 To 0 Step -1 'for each digit in the group
				
				' Character 1 + temp*4 + i is read; with temp = 7 and i = 3 that is character 32,
				' the lowest bit. j doubles from 1 to 8 as i moves left. Any character other than
				' "1" counts as 0.
				If Mid(binary_value, 1 + (temp * 4) + i, 1) = "1" Then
					decimal_value = decimal_value + j
				End If
				
				j = j * 2
			Next i
			
			' Prepending puts the leftmost group, handled last, first in the result.
			hexvalue = Hex(decimal_value) & hexvalue
		Next temp
		BinToHex = hexvalue
	End Function
	''' <summary>
	''' Builds a Format pattern "0.&lt;n zeros&gt;e+0" where n counts the significant digits after
	''' the first, so the mantissa keeps every digit. Strings that already contain "E" are returned
	''' unchanged.
	''' </summary>
	Private Function FixToSci(ByVal strValue As String) As String
		Dim intStartPos As Short
		Dim intEndPos As Short
		Dim intRunPos As Short
		Dim strSingleChar As String
		Dim strInsertRepl As String = ""
		Dim intTrailingZeroCount As Short
		
		'already in exponential form
		If InStr(strValue, "E") <> 0 Then
			FixToSci = strValue
		Else
			'initialize variables
			intStartPos = 1
			'is value negative?
			If Math.Sign(CDbl(strValue)) < 0 Then intStartPos = 2
			intEndPos = Len(strValue)
			'find first nonzero digit
			For intRunPos = intStartPos To intEndPos
				strSingleChar = Mid(strValue, intRunPos, 1)
				If strSingleChar <> "0" And strSingleChar <> GetMsg(1081) Then Exit For
			Next intRunPos
			'if in fraction, temporarily reduce the length of the number by
			'1 so that the count for the zeros after the decimal point are removed
			If InStr(strValue, GetMsg(1081)) <> 0 And Fix(CDbl(strValue)) <> 0 Then intEndPos = intEndPos - 1
			'if an integer, remove its trailing zeros
			If InStr(strValue, GetMsg(1081)) = 0 And strValue <> "0" Then
				intTrailingZeroCount = 0
				For intStartPos = 1 To intEndPos
					strSingleChar = Mid(strValue, intEndPos - intStartPos + 1, 1)
					If strSingleChar <> "0" Then Exit For
					intTrailingZeroCount = intTrailingZeroCount + 1
				Next intStartPos
				intEndPos = intEndPos - intTrailingZeroCount
			End If
			'rewrite number in exponential form
			For intRunPos = intRunPos To intEndPos - 1
				strInsertRepl = strInsertRepl & "0"
			Next intRunPos
			strInsertRepl = "0." & strInsertRepl & "e+0"
			FixToSci = VB.Format(CDbl(strValue), strInsertRepl)
		End If
	End Function
	''' <summary>
	''' Drawing the base list also performs the base switch: the top item becomes the selection and
	''' the value is converted.
	''' </summary>
	Private Sub lltNumBase_DrawItem(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DrawItemEventArgs) Handles lltNumBase.DrawItem
        If IsInitializing Then
            Exit Sub 
        End If

		eventArgs.DrawBackground()
		eventArgs.DrawFocusRectangle()
		Dim b As New System.Drawing.SolidBrush(System.Drawing.Color.White)
		eventArgs.Graphics.DrawString(CStr(lltNumBase.Items(eventArgs.Index)), eventArgs.Font, b, New System.Drawing.RectangleF(eventArgs.Bounds.X, eventArgs.Bounds.Y, eventArgs.Bounds.Width, eventArgs.Bounds.Height))
		lltNumBase.SelectedIndex = lltNumBase.TopIndex
		intNewBase = lltNumBase.SelectedIndex
		
		ResetButtonStatus(intNewBase)
		' Conversion must run before intOldBase is overwritten, because it needs both the old and
		' the new base.
		ConvertBWNumBases(intOldBase, intNewBase, strNewValue)
		intOldBase = intNewBase
		
		txtDisplay.Text = strNewValue
		' The converted value replaces the display, so entry state is reset.
		strLastOpType = "uop"
		boolDecimal = False
	End Sub
	Public Sub mnFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnFileExit.Click
		' Closes the form and then disposes the base form.
		Me.Close()
		MyBase.Dispose()
	End Sub
	Public Sub mnHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnHelpAbout.Click
		frmAbout.Show()
	End Sub
	Public Sub mnHotKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnHotKey.Click
		frmHotKey.Show()
	End Sub
	Public Sub mnInv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnInv.Click
		frmInv.Show()
	End Sub
	Public Sub mnSci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSci.Click
		SpeakMessage(GetMsg(304))
	End Sub
	Public Sub mnSta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSta.Click
		' The flag and view code are set before Close so that code run while the form closes can
		' read them; 1, 2 and 3 come from the Sta, Std and Bsn menus.
		boolSwitchingView = True
		intCalcView = 1
		Me.Close()
		MyBase.Dispose()
	End Sub
	Public Sub mnStd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnStd.Click
		boolSwitchingView = True
		intCalcView = 2
		Me.Close()
		MyBase.Dispose()
	End Sub
	Public Sub mnBsn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnBsn.Click
		boolSwitchingView = True
		intCalcView = 3
		Me.Close()
		MyBase.Dispose()
	End Sub
	
	Private Sub txtDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Click
        Dim strSpeakMe As String
        Dim strOutput As String

        ' Selects the whole display and speaks it through message 1201. The value "E" gets message
        ' 1202 instead. Both boolSciNotation branches do the same thing.
        strSpeakMe = DisplaySpeech(strNewValue)

        txtDisplay.SelectionStart = 0
        txtDisplay.SelectionLength = Len(strNewValue)

        If strNewValue = "E" Then
            strOutput = (GetMsg(1202))
            SpeakMessage(strOutput)
        Else
            If boolSciNotation Then
                strOutput = (GetMsg(1201))
                strSpeakMe = InsertAtWildCard(strOutput, strSpeakMe)
                SpeakMessage(strSpeakMe)
            Else
                strOutput = (GetMsg(1201))
                strSpeakMe = InsertAtWildCard(strOutput, strSpeakMe)
                SpeakMessage(strSpeakMe)
            End If
        End If
    End Sub
	Private Sub txtDisplay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Enter
        Dim strSpeakMe As String
        Dim strOutput As String

        ' Same as the click handler, but queues the message instead of speaking it at once.
        strSpeakMe = DisplaySpeech(strNewValue)

        txtDisplay.SelectionStart = 0
        txtDisplay.SelectionLength = Len(strNewValue)

        If strNewValue = "E" Then
            strOutput = (GetMsg(1202))
            QueueMessage(strOutput)
        Else
            If boolSciNotation Then
                strOutput = (GetMsg(1201))
                strSpeakMe = InsertAtWildCard(strOutput, strSpeakMe)
                QueueMessage(strSpeakMe)
            Else
                strOutput = (GetMsg(1201))
                strSpeakMe = InsertAtWildCard(strOutput, strSpeakMe)
                QueueMessage(strSpeakMe)
            End If
        End If
    End Sub
	Private Sub txtDisplay_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the modifier flags down: 1 Shift, 2 Control, 4 Alt.
        ' Bit 2 detects Control+C.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim strOutput As String

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            strOutput = (GetMsg(1200))
            SpeakMessage(strOutput)
        ElseIf KeyCode = System.Windows.Forms.Keys.C And (Shift And 2) <> 0 Then
            'Copy  function
            strOutput = (GetMsg(50))
            SpeakMessage(strOutput)
        End If
    End Sub
	
	''' <summary>
	''' Returns all entry and parenthesis state to zero. The display is blanked while strNewValue
	''' becomes "0".
	''' </summary>
	Private Sub Reset_Renamed()
		strLastOp = ""
		strNowOp = ""
		strLastOpType = ""
		strOldValue = "0"
		strNewValue = "0"
		boolDecimal = False
		boolParen = False
		intNumParen = 0
		boolSciNotation = False
		boolExp = False
		txtDisplay.Text = ""
		oldValue = 0
		newValue = 0
    End Sub

    Private Sub txtDisplay_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Key release handling is passed to the shared TxtBoxKeyUp with the same split key code
        ' and modifiers.
        TxtBoxKeyUp(txtDisplay, KeyCode, Shift)
    End Sub
	''' <summary>
	''' Draws like the base list and syncs the selection to TopIndex, but runs no conversion.
	''' </summary>
	Private Sub lltTrigMode_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lltTrigMode.DrawItem
        If IsInitializing Then
            Exit Sub 
        End If

		e.DrawBackground()
		e.DrawFocusRectangle()
		Dim b As New System.Drawing.SolidBrush(System.Drawing.Color.White)
        e.Graphics.DrawString(CStr(lltTrigMode.Items(e.Index)), e.Font, b, New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        lltTrigMode.SelectedIndex = lltTrigMode.TopIndex
	End Sub
	
End Class
