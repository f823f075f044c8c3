' Speaks keyboard navigation in list views and text boxes. For a list, KeyDown announces the start
' or end of the list or sets boolSayItemOnUp, and KeyUp then speaks the newly focused item. For a
' text box, KeyUp speaks the character, word, whole text or selection change at the caret. The
' previous selection is kept in module fields so only the difference is spoken.
Option Strict Off
Option Explicit On
Imports TTSLib

Module modSpeech
	'modSpeech.bas
	'
	'Provides subroutines which allow the user to navigate
	'a control without having to learn specific keystrokes.
	
	Private boolShiftDown, boolSayItemOnUp As Boolean
	''' <summary>
	''' Selection as of the previous TxtBoxKeyUp, compared by SaySelDiff with the new one.
	''' </summary>
	Private intOldSelStart, intOldSelLength As Short
	
	Public Sub LvwKeyDown(ByRef lvw As System.Windows.Forms.ListView, ByRef KeyCode As Short, ByRef Shift As Short)
		Dim strMsg, strFocusedItem As String
		'
		If lvw.Items.Count = 0 Or lvw.FocusedItem Is Nothing Then Exit Sub
        strFocusedItem = DisplaySpeech(lvw.FocusedItem.Text)
		boolShiftDown = CBool(Shift And 1)
		boolSayItemOnUp = False
		'
		If KeyCode = 40 And (lvw.FocusedItem.Index = lvw.Items.Count - 1) Then
			' End of list
			strMsg = GetMsg(1413)
			' Down on the last item speaks the end-of-list message, if the table has text for it,
			' then queues the unchanged item.
			If Len(strMsg) Then SpeakMessage(strMsg)
            QueueMessage(strFocusedItem)
			
		ElseIf KeyCode = 38 And (lvw.FocusedItem.Index = 0) Then 
			' Start of list
			strMsg = GetMsg(1414)
			If Len(strMsg) Then SpeakMessage(strMsg)
            QueueMessage(strFocusedItem)
			
		Else
			' Windows virtual keys for arrows, Home, End, Space, Page Up/Down, letters and digits.
			' Focus moves only after KeyDown, so speaking waits for KeyUp.
			If KeyCode = 38 Or KeyCode = 40 Or KeyCode = 37 Or KeyCode = 39 Or KeyCode = 38 Or KeyCode = 36 Or KeyCode = 35 Or KeyCode = 32 Or KeyCode = 33 Or KeyCode = 34 Or (KeyCode >= 65 And KeyCode <= 90) Or (KeyCode >= 48 And KeyCode <= 57) Then
				boolSayItemOnUp = True
			ElseIf KeyCode = 118 Then  ' F7
				'Say current item in ListView
                LvwSpeakItem(lvw, lvw.FocusedItem)
			End If
		End If
	End Sub
	
	Public Sub LvwSpeakItem(ByRef lvw As System.Windows.Forms.ListView, ByRef Item As System.Windows.Forms.ListViewItem)
		Dim strItem As String
        strItem = ""
		If Not Item Is Nothing Then
			' Lists with checkboxes speak only checked items; other lists speak only selected
			' ones.
			If (lvw.CheckBoxes And Item.Checked) Or ((Not lvw.CheckBoxes) And Item.Selected) Then
                strItem = DisplaySpeech(Item.Text)
				SpeakMessage(strItem)
			Else
				QueueMessage(strItem)
			End If
		End If
	End Sub
	
	Public Sub LvwKeyUp(ByRef lvw As System.Windows.Forms.ListView, ByRef KeyCode As Short, ByRef Shift As Short)
		If boolSayItemOnUp Then
			boolSayItemOnUp = False
			LvwSpeakItem(lvw, lvw.FocusedItem)
		End If
	End Sub
	
	Public Sub TxtBoxKeyUp(ByRef tBox As System.Windows.Forms.TextBox, ByRef KeyCode As Short, ByRef Shift As Short)
		Dim strMsg, strText As String
		Dim idx, intSelLength As Short
		Dim newIdx, newIdxLen As Short
		
		If KeyCode = 37 Or KeyCode = 39 Or KeyCode = 36 Or KeyCode = 35 Or KeyCode = 38 Or KeyCode = 40 Then
			strText = tBox.Text
			idx = tBox.SelectionStart
			
			' Shift And 1 is Shift and Shift And 2 is Ctrl. Each branch saves the new selection
			' for the next call.
			If CBool(Shift And 1) Then
				SaySelDiff(strText, idx, CShort(tBox.SelectionLength), intOldSelStart, intOldSelLength, objVoice, objReferee)
				intOldSelStart = idx
				intOldSelLength = CShort(tBox.SelectionLength)
			ElseIf CBool(Shift And 2) Then 
				SayNextWord(strText, idx, objReferee)
				intOldSelStart = idx
				intOldSelLength = CShort(tBox.SelectionLength)
			Else
				intOldSelStart = idx
				intOldSelLength = CShort(tBox.SelectionLength)
				If KeyCode = 36 Or KeyCode = 35 Then 
					strMsg = tBox.Text
					SpeakMessage(strMsg)
				ElseIf idx + 1 <= Len(strText) Then 
					' SelectionStart is zero-based, so for "abc" with idx 1, Mid gives "b".
					' Nothing is spoken at the end of the text or on CR or LF.
					strText = Mid(strText, idx + 1, 1)
					Dim strLnFd As String
					
					strLnFd = ""
					If Asc(strText) = 13 Or Asc(strText) = 10 Then Exit Sub
					strMsg = strLnFd & AudibleChar(strText)
					SpeakMessage(strMsg)
				End If
			End If
			
		ElseIf KeyCode = 118 Then  ' F7
			'Say current item in Text Box
			strMsg = DisplaySpeech(tBox.Text)
			SpeakMessage(strMsg)
		End If
	End Sub
	
	Public Sub SayNextWord(ByRef strText As String, ByRef idx As Short, ByRef objReferee As TTSLib.RefereedVoice)
		Dim strWord As String
		Dim intPtr, intTextLen As Short
		
		'
		intTextLen = Len(strText)
		' For "foo bar" with idx 4, intPtr stops at 8 and Mid(5, 3) speaks "bar". A caret on a
		' space speaks nothing.
		intPtr = idx + 1
		While intPtr <= intTextLen
			strWord = Mid(strText, intPtr, 1)
			If strWord = " " Then Exit While
			intPtr = intPtr + 1
		End While
		If intPtr > idx + 1 Then
			strWord = Mid(strText, idx + 1, intPtr - (idx + 1))
			SpeakMessage(strWord)
		End If
	End Sub
	
	Public Sub SayLastWord(ByRef strText As String, ByRef idx As Short, ByRef objReferee As TTSLib.RefereedVoice)
		Dim strWord As String
		Dim intPtr, oldIntPtr As Short
		
		oldIntPtr = 0
		Do While True
			' For "foo bar" with idx 4, the space at 4 ends the loop with oldIntPtr 0, so Mid(1,
			' 3) speaks "foo".
			intPtr = InStr(oldIntPtr + 1, strText, " ")
			If intPtr = 0 Then Exit Do
			If intPtr >= idx Then Exit Do
			oldIntPtr = intPtr
		Loop 
		
		If idx - oldIntPtr > 1 Then
			strWord = Mid(strText, oldIntPtr + 1, idx - oldIntPtr - 1)
			SpeakMessage(strWord)
		End If
	End Sub
	
	
	Public Sub SaySelDiff(ByRef strText As String, ByRef idx As Short, ByRef sLen As Short, ByRef intOldSelStart As Short, ByRef intOldSelLength As Short, ByRef objVoice As TTSLib.voice, ByRef objReferee As TTSLib.RefereedVoice)
		Dim intLen As Short
		Dim intStart As Short
		Dim boolNotAddingText As Boolean
		Dim strAudibleText As String
		Dim strMsg As String
		
		' Cases are tried in this order: start moved left, end moved right, start moved right, end
		' moved back. A selection grown at both ends speaks only the left part.
		If idx < intOldSelStart Then
			intLen = intOldSelStart - idx
			strMsg = Mid(strText, idx + 1, intLen)
			boolNotAddingText = True
		ElseIf (idx + sLen) > (intOldSelStart + intOldSelLength) Then 
			' For "hello", old start 1 and length 2 and new length 3 give intStart 4 and intLen 1,
			' so "l" is spoken.
			intStart = (intOldSelStart + intOldSelLength) + 1
			intLen = (idx + sLen) - (intOldSelStart + intOldSelLength)
			strMsg = Mid(strText, intStart, intLen)
			boolNotAddingText = True
		ElseIf idx > intOldSelStart Then 
			intLen = idx - intOldSelStart
			strMsg = Mid(strText, intOldSelStart + 1, intLen)
			boolNotAddingText = False
		ElseIf sLen < intOldSelLength Then 
			intStart = (idx + sLen) + 1
			intLen = intOldSelLength - sLen
			strMsg = Mid(strText, intStart, intLen)
			boolNotAddingText = False
		Else
			Exit Sub
		End If
		If Len(strMsg) = 1 Then strMsg = AudibleChar(strMsg)
		
		SpeakMessage(strMsg)
		
	End Sub
End Module
