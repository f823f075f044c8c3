' Stores teacher bubble notes as one string and reads them back. EncodeBubbleNote writes a
' comma-separated header of flags and field lengths, then a semicolon, then the keyword, help
' text, choice captions, match right-hand captions and answer run together. DecodeBubbleNote
' parses that header and cuts the payload using the lengths, so both must keep the same field
' order and the same test for which question types carry choices. noteIsBubbleNote is a quick
' prefix test. BubbleNoteHasHyperlink decodes a note and passes its keyword to IsBubbleKeyWordURL.
' removeBblNoteAmpersands strips accelerator ampersands from captions.
Option Strict Off
Option Explicit On

Module modBubbleNote
	
	Public Enum SCORENOTETYPE As Short
		radioChoices = 0
		checkChoices
		matchChoices
		shortTextBubble
		longTextBubble
		textNote
		unknown
	End Enum
	
	''' <summary>
	''' First header field of every encoded note; DecodeBubbleNote fails when the text before the
	''' first comma differs, and noteIsBubbleNote looks for it followed by a comma.
	''' </summary>
	Private Const TEACHERNOTEMAGICNUMBER As String = "29830"
	''' <summary>
	''' Written as the second header field; DecodeBubbleNote only requires that field to convert to
	''' a Short.
	''' </summary>
	Private Const TEACHERNOTEVERSIONNUMBER As Short = 1
	Public Const bubbleFontSizeSmall As Short = 10 'was 12
	Public Const bubbleFontSizeLarge As Short = 14
	
	Public Class BubbleNote
		Public appearanceFlag As Short 'bubble or cloud shape
		Public fontSize As Short
		Public openFlag As Short
		Public readFlag As Short
		Public questFlag As Short
		Public nChoices As Short
		Public strKeyword As String
		Public strHelp As String
		Public strAnswer As String
		
		''' <summary>
		''' Only indexes 0 to 7 are reached, since decoding clamps nChoices to
		''' gTeacherNoteMaxChoices; unset entries are Nothing, which Len counts as 0 when encoding.
		''' </summary>
		Public strChoiceCaptions(8) As String
		Public strMatchRHSCaptions(8) As String
		''' <summary>
		''' Filled by DecodeBubbleNote from strAnswer, with -1 for slots the answer does not set.
		''' </summary>
		Public multiChoiceAnswers(8) As Short
		
		
		
		''' <summary>
		''' Same defaults that DecodeBubbleNote starts from: bubble shape, small font, opened after
		''' the unit, read on open, no question.
		''' </summary>
		Public Sub New()
			appearanceFlag = gTeacherNoteShapeBubble 'bubble not cloud
			fontSize = bubbleFontSizeSmall
			openFlag = gTeacherNoteOpenAfterUnit
			readFlag = gTeacherNoteReadOnOpen
			questFlag = gTeacherNoteNoQuestion
			nChoices = 0
			strKeyword = ""
			strAnswer = ""
			strHelp = ""
		End Sub
		
		''' <summary>
		''' Wraps plain text as the help body of an otherwise default note.
		''' </summary>
		Public Sub New(ByVal value As String)
			appearanceFlag = gTeacherNoteShapeBubble 'bubble not cloud
			fontSize = bubbleFontSizeSmall
			openFlag = gTeacherNoteOpenAfterUnit
			readFlag = gTeacherNoteReadOnOpen
			questFlag = gTeacherNoteNoQuestion
			nChoices = 0
			strKeyword = ""
			strAnswer = ""
			strHelp = value
		End Sub
	End Class
	
	' bubble note constants
	Public Const gTeacherNoteShapeBubble As Short = 1
	Public Const gTeacherNoteShapeCloud As Short = 2
	Public Const gTeacherNoteAnchorColor As Short = 5
	
	Public Const gTeacherNoteReadOnOpen As Short = 1
	Public Const gTeacherNoteSpellKeyword As Short = 2
	Public Const gTeacherNoteDontOpenWhenReading As Short = 0
	''' <summary>
	''' The open values are powers of two, so openFlag can hold more than one of them.
	''' </summary>
	Public Const gBubbleNoteOpenBeforeUnit As Short = 1 'new bit mask version
	Public Const gTeacherNoteOpenAfterWord As Short = 2
	Public Const gTeacherNoteOpenAfterUnit As Short = 4
	
	Public Const gTeacherNoteNoQuestion As Short = 0
	Public Const gTeacherNoteQuestionRadio As Short = 1
	Public Const gTeacherNoteQuestionCheckBox As Short = 2
	Public Const gTeacherNoteQuestionShortText As Short = 3
	Public Const gTeacherNoteQuestionLongText As Short = 4
	Public Const gTeacherNoteQuestionMatch As Short = 5
	''' <summary>
	''' Upper bound applied to nChoices while decoding; the caption and answer arrays have one slot
	''' more than this.
	''' </summary>
	Public Const gTeacherNoteMaxChoices As Short = 8
	
	
	
	''' <summary>
	''' Only the prefix and one following digit are checked, not the rest of the header. Example:
	''' "29830,1,..." gives True, while "29830,;x" or text shorter than the prefix gives False.
	''' </summary>
	Public Function noteIsBubbleNote(ByVal NoteStr As String) As Boolean
		Dim searchStr As String
		Dim tempStr As String
		Dim magicLen As Short
		
		noteIsBubbleNote = False
		searchStr = TEACHERNOTEMAGICNUMBER & ","
		magicLen = Len(searchStr)
		tempStr = Mid(NoteStr, 1, magicLen)
		If tempStr = searchStr Then
			'now check whether next character is a digit
			'digit => version number so is a modern bn not an old, unencoded bn
			tempStr = Mid(NoteStr, magicLen + 1, 1)
			' The guard is needed because Mid returns an empty string when NoteStr ends right
			' after the prefix, and Chars(0) would then fail.
			If tempStr <> "" AndAlso Char.IsDigit(tempStr.Chars(0)) Then
				noteIsBubbleNote = True
			End If
		End If
	End Function
	
	'inputs : NoteText = the string that is being decoded
	'
	'return parameters:  Failed => initialised Bubble note structure filled in as much as possible
	'  strFailure=string that caused problems = help if not bub note
	'else strFailure = NoteText and decoded Bub note structure
	Public Function DecodeBubbleNote(ByVal NoteText As String, ByRef strFailure As String) As BubbleNote
		Dim returnBubNote As New BubbleNote
		Dim startBubNotePos As Short
		Dim tempStr As String
		Dim currSearchPos As Short
		Dim nextSepPos As Short
		Dim CoordPrefix As String
		Dim choiceLen(8) As Short
		Dim matchRHSLen(8) As Short
		Dim i As Short
		Dim keywordlen, strhelplen As Short
		Dim strAnsLen, indx As Short
		Dim currAnswer As Short
		
		' Any conversion or Mid error, such as a non-numeric field or a negative length, jumps to
		' failed, which returns Nothing.
		On Error GoTo failed
		' overwrite defaults with arbitrary string
		
		' new (encoded) bubble note
		'defaults
		returnBubNote.appearanceFlag = gTeacherNoteShapeBubble
		returnBubNote.fontSize = bubbleFontSizeSmall
		returnBubNote.openFlag = gTeacherNoteOpenAfterUnit
		returnBubNote.readFlag = gTeacherNoteReadOnOpen
		returnBubNote.questFlag = gTeacherNoteNoQuestion
		returnBubNote.nChoices = 0
		returnBubNote.strKeyword = ""
		returnBubNote.strAnswer = ""
		returnBubNote.strHelp = NoteText
		
		strFailure = ""
		
		' The header holds only digits and commas, so the first semicolon ends it; payload text
		' after it may contain further semicolons.
		startBubNotePos = InStr(1, NoteText, ";")
		If startBubNotePos > 0 Then
			tempStr = Mid(NoteText, 1, startBubNotePos - 1)
			currSearchPos = 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			' InStr gives 0 when no comma follows and gives currSearchPos when the field is empty,
			' so either case fails the decode. The same check guards each comma-ended header field
			' below.
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			If Not (CoordPrefix = TEACHERNOTEMAGICNUMBER) Then
				GoTo failed
			End If
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			' The version field is only converted, which still rejects a non-numeric value.
			i = CShort(CoordPrefix)
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			returnBubNote.appearanceFlag = CShort(CoordPrefix)
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			returnBubNote.fontSize = CShort(CoordPrefix)
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			returnBubNote.openFlag = CShort(CoordPrefix)
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			returnBubNote.readFlag = CShort(CoordPrefix)
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			returnBubNote.questFlag = CShort(CoordPrefix)
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			returnBubNote.nChoices = CShort(CoordPrefix)
			'check no. of choices in range 8...only applicable to certain q types
			If returnBubNote.nChoices < 0 Then
				returnBubNote.nChoices = 0
			End If
			If returnBubNote.nChoices > gTeacherNoteMaxChoices Then
				returnBubNote.nChoices = gTeacherNoteMaxChoices
			End If
			
			' Only radio, check-box and match questions with at least one choice carry per-choice
			' lengths; other types go straight to the keyword length. Match questions add a second
			' run of lengths for the right-hand captions. EncodeBubbleNote uses the same
			' condition, so the two must change together.
			If ((returnBubNote.questFlag = gTeacherNoteQuestionRadio) Or _
				(returnBubNote.questFlag = gTeacherNoteQuestionCheckBox) Or _
				(returnBubNote.questFlag = gTeacherNoteQuestionMatch)) And (returnBubNote.nChoices > 0) Then
				For i = 0 To returnBubNote.nChoices - 1
					currSearchPos = nextSepPos + 1
					nextSepPos = InStr(currSearchPos, tempStr, ",")
					If nextSepPos <= currSearchPos Then
						GoTo failed
					End If
					CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
					choiceLen(i) = CShort(CoordPrefix)
				Next 
				If returnBubNote.questFlag = gTeacherNoteQuestionMatch Then
					For i = 0 To returnBubNote.nChoices - 1
						currSearchPos = nextSepPos + 1
						nextSepPos = InStr(currSearchPos, tempStr, ",")
						If nextSepPos <= currSearchPos Then
							GoTo failed
						End If
						CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
						matchRHSLen(i) = CShort(CoordPrefix)
					Next 
				End If
			End If
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			keywordlen = CShort(CoordPrefix)
			
			currSearchPos = nextSepPos + 1
			nextSepPos = InStr(currSearchPos, tempStr, ",")
			If nextSepPos <= currSearchPos Then
				GoTo failed
			End If
			CoordPrefix = Mid(tempStr, currSearchPos, nextSepPos - currSearchPos)
			strhelplen = CShort(CoordPrefix)
			
			currSearchPos = nextSepPos + 1
			' The answer length is the last header field and has no trailing comma, so it runs up
			' to the semicolon.
			CoordPrefix = Mid(tempStr, currSearchPos)
			strAnsLen = CShort(CoordPrefix)
			
			' With header lengths keyword 2 and help 4 and payload "hiRead", the keyword is "hi"
			' and the help is "Read". currSearchPos then moves past both to the first choice
			' caption.
			returnBubNote.strKeyword = Mid(NoteText, startBubNotePos + 1, keywordlen)
			returnBubNote.strHelp = Mid(NoteText, startBubNotePos + 1 + keywordlen, strhelplen)
			currSearchPos = startBubNotePos + 1 + keywordlen + strhelplen
			If ((returnBubNote.questFlag = gTeacherNoteQuestionRadio) Or _
				(returnBubNote.questFlag = gTeacherNoteQuestionCheckBox) Or _
				(returnBubNote.questFlag = gTeacherNoteQuestionMatch)) And (returnBubNote.nChoices > 0) Then
				For i = 0 To returnBubNote.nChoices - 1
					returnBubNote.strChoiceCaptions(i) = Mid(NoteText, currSearchPos, choiceLen(i))
					currSearchPos = currSearchPos + choiceLen(i)
				Next 
				If returnBubNote.questFlag = gTeacherNoteQuestionMatch Then
					For i = 0 To returnBubNote.nChoices - 1
						returnBubNote.strMatchRHSCaptions(i) = Mid(NoteText, currSearchPos, matchRHSLen(i))
						currSearchPos = currSearchPos + matchRHSLen(i)
					Next 
				End If
			End If
			
			' Mid returns a shorter string rather than failing if the payload ends early.
			returnBubNote.strAnswer = Mid(NoteText, currSearchPos, strAnsLen)
			If ((returnBubNote.questFlag = gTeacherNoteQuestionRadio) Or _
				(returnBubNote.questFlag = gTeacherNoteQuestionCheckBox) Or _
				(returnBubNote.questFlag = gTeacherNoteQuestionMatch)) And (returnBubNote.nChoices > 0) Then
				' Pre-fill so that choices absent from the answer read as -1.
				For i = 0 To returnBubNote.nChoices - 1
					returnBubNote.multiChoiceAnswers(i) = -1
				Next 
				i = 0
				indx = 1
				' strAnswer is a list of choice indexes, each ended by a comma; text after the
				' last comma is ignored, and indexes outside 0 to nChoices-1 are skipped. Match
				' notes store answers by position, other types by value. With three choices, a
				' check-box answer "0,2," gives 0,-1,2, while a match answer "2,0,1," gives 2,0,1.
				Do While True 'loop thru String of Answers
					nextSepPos = InStr(indx, returnBubNote.strAnswer, ",")
					If nextSepPos > 0 Then
						CoordPrefix = Mid(returnBubNote.strAnswer, indx, nextSepPos - indx)
						currAnswer = CShort(CoordPrefix)
						indx = nextSepPos + 1
						If currAnswer >= 0 And currAnswer < returnBubNote.nChoices Then
							If returnBubNote.questFlag = gTeacherNoteQuestionMatch Then
								returnBubNote.multiChoiceAnswers(i) = currAnswer
							Else
								returnBubNote.multiChoiceAnswers(currAnswer) = currAnswer
							End If
						End If
					Else
						Exit Do
					End If
					i = i + 1
				Loop 
			End If
		Else
			GoTo failed
		End If
		DecodeBubbleNote = returnBubNote
		Exit Function
failed: 
		' On failure the caller gets Nothing, with strFailure set to the payload after the
		' semicolon, or to the whole text when there is no semicolon.
		If startBubNotePos > 0 Then
			strFailure = Mid(NoteText, startBubNotePos + 1)
		Else
			strFailure = NoteText
		End If
		DecodeBubbleNote = Nothing
	End Function
	
	''' <summary>
	''' Produces the format that DecodeBubbleNote reads. Example: keyword "hi", help "Read", no
	''' question, an empty answer and default flags give "29830,1,1,10,4,1,0,0,2,4,0;hiRead". Each
	''' length is the Len of the text written for it, so captions and their lengths stay in step.
	''' </summary>
	Public Function EncodeBubbleNote(ByVal bblNote As BubbleNote) As String
		Dim returnStr As String
		Dim indx As Short
		
		returnStr = TEACHERNOTEMAGICNUMBER & "," & CStr(TEACHERNOTEVERSIONNUMBER) & "," & _
			CStr(bblNote.appearanceFlag) & "," & _
			CStr(bblNote.fontSize) & "," & _
			CStr(bblNote.openFlag) & "," & _
			CStr(bblNote.readFlag) & "," & _
			CStr(bblNote.questFlag) & "," & _
			CStr(bblNote.nChoices)
		If ((bblNote.questFlag = gTeacherNoteQuestionRadio) Or _
			(bblNote.questFlag = gTeacherNoteQuestionCheckBox) Or _
			(bblNote.questFlag = gTeacherNoteQuestionMatch)) And (bblNote.nChoices > 0) Then
			For indx = 0 To bblNote.nChoices - 1
				returnStr = returnStr & "," & CStr(Len(bblNote.strChoiceCaptions(indx)))
			Next 
			If bblNote.questFlag = gTeacherNoteQuestionMatch Then
				For indx = 0 To bblNote.nChoices - 1
					returnStr = returnStr & "," & CStr(Len(bblNote.strMatchRHSCaptions(indx)))
				Next 
			End If
		End If
		returnStr = returnStr & "," & CStr(Len(bblNote.strKeyword)) & _
			"," & CStr(Len(bblNote.strHelp)) & _
			"," & CStr(Len(bblNote.strAnswer))
		' Payload order is keyword, help, choice captions, match right-hand captions, answer; the
		' decoder cuts the payload in this same order.
		returnStr = returnStr & ";" & bblNote.strKeyword & bblNote.strHelp
		If ((bblNote.questFlag = gTeacherNoteQuestionRadio) Or _
			(bblNote.questFlag = gTeacherNoteQuestionCheckBox) Or _
			(bblNote.questFlag = gTeacherNoteQuestionMatch)) And (bblNote.nChoices > 0) Then
			For indx = 0 To bblNote.nChoices - 1
				returnStr = returnStr & bblNote.strChoiceCaptions(indx)
			Next 
			If bblNote.questFlag = gTeacherNoteQuestionMatch Then
				For indx = 0 To bblNote.nChoices - 1
					returnStr = returnStr & bblNote.strMatchRHSCaptions(indx)
				Next 
			End If
		End If
		returnStr = returnStr & bblNote.strAnswer
		EncodeBubbleNote = returnStr
	End Function
	
	' remove score question ampersands from string - helper function for
	' new clf to read in CLFnoUICS.EXE (LA phonics prog) and title downloads
	Public Function removeBblNoteAmpersands(ByRef inputStr As String, ByRef ampPosition As Short) As String
		Dim indx, lenSt As Short
		Dim onecharStr As String
		Dim retVal As String
		
		' "&&" becomes one "&". A single "&" is dropped, and ampPosition records where the next
		' character lands in the result, counting from 1. A later single "&" overwrites it, and 0
		' means there was none. Example: "Sa&ve && Exit" gives "Save & Exit" with ampPosition 3.
		lenSt = Len(inputStr)
		retVal = ""
		ampPosition = 0
		indx = 1
		Do While indx <= lenSt
			onecharStr = Mid(inputStr, indx, 1)
			If onecharStr = "&" Then
				' A lone "&" as the last character is dropped without setting ampPosition.
				If indx = lenSt Then
					Exit Do
				End If
				onecharStr = Mid(inputStr, indx + 1, 1)
				If onecharStr = "&" Then
					retVal = retVal & onecharStr
					' Steps past the second "&" of the pair so it is not read again.
					indx = indx + 1
				Else
					ampPosition = Len(retVal) + 1
				End If
			Else
				retVal = retVal & onecharStr
			End If
			indx = indx + 1
		Loop 
		removeBblNoteAmpersands = retVal
	End Function
	
	
	' check if bubble note has a hyperlink in it
	Public Function BubbleNoteHasHyperlink(ByVal notestr As String) As Boolean
		Dim decodedNote As BubbleNote
		Dim strFail, strUrl As String
		strFail = ""
		strUrl = ""
		' first grab
		decodedNote = DecodeBubbleNote(notestr, strFail)
		If decodedNote Is Nothing Then
			BubbleNoteHasHyperlink = False
		Else
			BubbleNoteHasHyperlink = IsBubbleKeyWordURL(decodedNote.strKeyword, strUrl)
		End If
	End Function
	
	
	'Given the input string of the Bubble note keyword, it finds out
	'whether it is a hyperlink or not.  The user can only have hyperlink
	'as the only thing in his keyword.
	'Returns True and also the address if it finds a hyperlink. Returns false
	'otherwise.
	Public Function IsBubbleKeyWordURL(ByVal strIn As String, ByRef strURL As String) As Boolean
		Dim strWork As String
		Dim lngurl As Short
		' True only when the trimmed keyword is exactly one anchor: for <a href="page">Go</a> it
		' returns True with strURL "page". The opening quote must sit right after "<a href=",
		' which is matched ignoring case, while the closing "</a>" must match case exactly.
		strWork = strIn.Trim
		If strWork.IndexOf(""""c) <> 8 Then Return False
		If String.Compare(strWork.Substring(0, 8), "<a href=", True) <> 0 Then Return False
		'Chop the string to after "<a href"
		strWork = strWork.Substring(9)
		lngurl = strWork.IndexOf(""""c)
		If lngurl < 0 Then Return False
		' strURL is set here, so it can hold a value even when a later check returns False.
		strURL = strWork.Substring(0, lngurl)
		If lngurl + 1 >= strWork.Length OrElse strWork.Chars(lngurl + 1) <> ">"c Then Return False
		'Chop the sting to just the ending tag
		If strWork.Length < 4 Then Return False
		strWork = strWork.Substring(strWork.Length - 4)
		If String.Compare(strWork, "</a>", False) <> 0 Then Return False
		Return True
	End Function
	
End Module
