Imports BabelizeCS
Imports System.Runtime.InteropServices

''' <summary>
''' Shared speech state for the whole application: one active voice and two referees on it, number 2
''' for normal messages and number 1 for priority messages.
''' </summary>
Module modTTSApp

    ''' <summary>
    ''' Returns milliseconds as a 32-bit count that wraps after about 49.7 days. All timeouts below
    ''' compare against it.
    ''' </summary>
    Declare Function GetTickCount Lib "kernel32" () As Integer
    ' Get the number of milliseconds since window's up
    ' e.g. in 95, since last reboot

    Public objReferee As TTSLib.RefereedVoice
    Public objPriReferee As TTSLib.RefereedVoice    'priority queue
    Public objVoice As TTSLib.Voice
    Public strLastMessage As String
    Public Const IMPNorm As Short = 1
    Public Const IMPHigh As Short = 2


#Region "Speech"
    ''' <summary>
    ''' Guards DestroyVoice against re-entry. Its wait loops call Application.DoEvents, which can
    ''' dispatch events that call it again.
    ''' </summary>
    Private destroyingVoice As Boolean = False
    ''' <summary>
    ''' Returns False instead of raising on any COM error, including an empty voice collection. If a
    ''' later step fails, objVoice may already have been replaced.
    ''' </summary>
    Public Function SetupVoice(ByRef strVoice As String, _
                                ByRef strManuf As String, _
                                ByRef strProduct As String, _
                                ByRef intLang As Short) As Boolean
        On Error GoTo ERR_SetupVoice

        Dim intIndex As Integer

        'find user's most recent voice choice 
        intIndex = GotVoice(strVoice, strManuf, strProduct, intLang)

        ' Second choice is the first voice in the requested language. An intLang of 0 accepts any
        ' language.
        If intIndex = -1 Then
            'not there; take the first TTS voice avail
            intIndex = GotVoice(String.Empty, String.Empty, String.Empty, intLang)
        End If
        If intIndex = -1 Then
            'for now try any loaded voice
            intIndex = 1
        End If

        ' The collection is indexed from 1, matching the loop in GotVoice.
        objVoice = frmCTLApp.tts.Voices(intIndex)
        objVoice.Activate()
        'now set the voice parms
        SetVoiceParms(objVoice)
        objReferee = objVoice.Referee(2)
        objPriReferee = objVoice.Referee(1)
        Return True
ERR_SetupVoice:
        Return False
    End Function

    ''' <summary>
    ''' Stops all speech, then waits for each object to go quiet before dropping it. The 3000 ms
    ''' budget starts once, before the first wait, so all three waits share it rather than each
    ''' getting its own.
    ''' </summary>
    Public Function DestroyVoice()
        If destroyingVoice Then
            Exit Function
        End If
        destroyingVoice = True

        ShutUp()

        ' Wait for the voice to stop speaking
        Dim count As Integer = GetTickCount()
        If objReferee IsNot Nothing Then
            ' Wait for the referee to stop speaking
            While objReferee.IsSpeaking
                ' Pumping messages keeps the speech engine and the UI running while IsSpeaking is
                ' polled.
                Application.DoEvents()
                If GetTickCount() > count + 3000 Then
                    Exit While
                End If
            End While
            objReferee = Nothing
        End If

        If objPriReferee IsNot Nothing Then
            ' Wait for the referee to stop speaking
            While objPriReferee IsNot Nothing And objPriReferee.IsSpeaking
                Application.DoEvents()
                If GetTickCount() > count + 3000 Then
                    Exit While
                End If
            End While
            objPriReferee = Nothing
        End If

        If objVoice IsNot Nothing Then
            ' Wait for the voice to stop speaking
            While objVoice IsNot Nothing And objVoice.IsSpeaking
                Application.DoEvents()
                If GetTickCount() > count + 3000 Then
                    Exit While
                End If
            End While
            objVoice = Nothing
        End If

        destroyingVoice = False
    End Function


    ''' <summary>
    ''' Returns the 1-based index of the first voice that matches every non-empty part, or -1.
    ''' </summary>
    Private Function GotVoice(ByRef strVoice As String, _
                            ByRef strManuf As String, _
                            ByRef strProduct As String, _
                            ByRef intLang As Short) As Short

        Dim v As TTSLib.VoiceCollection
        Dim intIndex As Short
        Dim intCount As Short
        Dim intLcv As Short
        Dim objV As TTSLib.Voice

        '***  Purpose: To return the index of a given voice within the
        '***           VB TTS standard voice collection and return it
        '***           (any of its parts - speaker name, manufacturer,
        '***           product and language number - may be left empty
        '***           or 0 to allow any value for that part)
        '***           Returns -1 if voice not loaded

        'Use the vb tts object that's already set up
        v = frmCTLApp.tts.Voices
        intIndex = -1
        'count the voices
        intCount = v.Count
        For intLcv = 1 To intCount
            objV = v.Item(intLcv)
            ' Language And 1023 keeps the primary language of the Windows language ID, so regional
            ' variants match. For example, 1033 (&H409) and 2057 (&H809) both give 9.
            If (strVoice = "" Or strVoice = objV.SpeakerName) And
                    (strManuf = "" Or strManuf = objV.Manufacturer) And
                    (strProduct = "" Or strProduct = objV.ProductName) And
                    (intLang = 0 Or intLang = (objV.Language And 1023)) Then
                intIndex = intLcv
                Exit For
            End If
        Next intLcv
        GotVoice = intIndex
    End Function

    ''' <summary>
    ''' Reads intRate, lngVolume and intPitch. An intPitch of -1 leaves the voice's own pitch
    ''' untouched.
    ''' </summary>
    Private Sub SetVoiceParms(ByRef objV As TTSLib.Voice)
        objV.Speed = intRate
        objV.Volume = lngVolume

        ' Map the 1-20 pitch setting onto the range between the
        ' min and max pitches of the voice.
        If intPitch <> -1 Then
            Dim max As Integer = objV.MaxPitch
            Dim min As Integer = objV.MinPitch
            Dim pitchVal As Integer
            ' Setting 1 gives MinPitch and 20 gives MaxPitch. With min 50 and max 240 the step is
            ' 10, so setting 11 gives 150. The division is floating point, and the result is
            ' rounded when stored in an Integer.
            pitchVal = min + ((intPitch - 1) * ((max - min) / 19))
            objV.Pitch = pitchVal
        End If
    End Sub


    ''' <summary>
    ''' Without a referee the message is dropped and strLastMessage keeps its old value.
    ''' QueueMessage and SpeakPriMessage behave the same way.
    ''' </summary>
    Public Sub SpeakMessage(ByRef strMsg As String)

        If objReferee IsNot Nothing Then
            objReferee.Speak(strMsg)
            strLastMessage = strMsg
        End If
    End Sub

    Public Sub QueueMessage(ByRef strMsg As String)

        If objReferee IsNot Nothing Then
            objReferee.Queue(strMsg)
            strLastMessage = strMsg
        End If
    End Sub

    ''' <summary>
    ''' With no voice the text is returned unchanged.
    ''' </summary>
    Public Function GetDigitsForSpeech(ByRef strIn As String) As String
        If objVoice IsNot Nothing Then
            GetDigitsForSpeech = objVoice.ConvertPunctuation(strIn, 1, 0)
        Else
            GetDigitsForSpeech = strIn
        End If

    End Function

    Public Sub SpeakPriMessage(ByRef strMsg As String)

        If objPriReferee IsNot Nothing Then
            objPriReferee.Speak(strMsg)
            strLastMessage = strMsg
        End If

    End Sub

    ''' <summary>
    ''' objPriReferee must be set, since it is not checked for Nothing. Waits up to 50 ms for speech
    ''' to start, then until it stops. Both limits are measured from the same start, so the total is
    ''' 30 s.
    ''' </summary>
    Public Sub WaitForPriSpeech()
        Dim count = GetTickCount()
        While Not objPriReferee.IsSpeaking
            Application.DoEvents()
            If GetTickCount() > count + 50 Then
                Exit While
            End If
        End While
        While objPriReferee.IsSpeaking
            Application.DoEvents()
            If GetTickCount() > count + 30000 Then
                Exit While
            End If
        End While
    End Sub

    ''' <summary>
    ''' Only the first character decides. Enter (13) and code 11 speak message 402 followed by a
    ''' space. Empty input gives an empty string.
    ''' </summary>
    Public Function AudibleChar(ByRef KeyChar As String) As String
        If KeyChar = "" Then
            AudibleChar = ""
            Exit Function
        End If
        If Asc(KeyChar) = System.Windows.Forms.Keys.Enter Or Asc(KeyChar) = 11 Then
            AudibleChar = GetMsg(402S) + " "
        ElseIf objVoice Is Nothing Then
            AudibleChar = KeyChar
        Else
            AudibleChar = objVoice.Spelling(KeyChar)
        End If
    End Function


    Sub ShutUp()
        'kill all speech in the referees
        If objReferee IsNot Nothing Then objReferee.ShutUpAll()
        If objPriReferee IsNot Nothing Then objPriReferee.ShutUpAll()
    End Sub

    ''' <summary>
    ''' Each value replaces the next "%%" from the left. Surplus values are ignored and unused "%%"
    ''' stay. "%% of %%" with "3" and "5" gives "3 of 5". A value that itself contains "%%" gets
    ''' filled by the next value.
    ''' </summary>
    Public Function InsertAtWildCard(ByRef strMsg As String, _
                                        ParamArray strVals() As String) As String
        'finds first '%%' in string after [maybe] concatenated with pri msg, and
        'replaces it one by one with values provided
        Dim strTmp As String

        strTmp = strMsg
        For Each oItem As Object In strVals
            strTmp = Replace(strTmp, "%%", oItem, 1, 1)
        Next
        InsertAtWildCard = strTmp
    End Function

    ''' <summary>
    ''' Reads boolReadAsDigits. When the prefix message 1081 is found, the spaced result is built
    ''' from strIn.
    ''' </summary>
    Public Function DisplaySpeech(strIn As String) As String
        Dim str As String

        If boolReadAsDigits Then
            ' Convert the punctuation so the number is read as digits
            str = GetDigitsForSpeech(strIn)
        Else
            ' As is
            str = strIn
        End If

        ' Space out the digits that follow the prefix message
        Dim strDecimalPoint As String = GetMsg(1081S) ' The string mapped as the prefix
        Dim idxOfStringToStart As Integer = strIn.IndexOf(strDecimalPoint)
        If idxOfStringToStart <> -1 Then
            Dim strFirstPart As String = strIn.Substring(0, idxOfStringToStart)
            Dim strSecondPart As String = strIn.Substring(idxOfStringToStart + strDecimalPoint.Length)
            Dim strResult As String = "" ' The final result

            Dim boolInDigits As Boolean = True
            Dim str_Digits As String = "0123456789" ' Should be language independent
            For Each ch As Char In strSecondPart
                Dim schar As String = ch
                ' Every character up to and including the first non-digit gets a leading space,
                ' and the rest is copied as is. For example, "12.5" becomes " 1 2 .5".
                If boolInDigits Then
                    strResult += " " + schar

                    If Not str_Digits.IndexOf(schar) <> -1 Then
                        ' We are no longer in digits, just copy the rest...
                        boolInDigits = False
                    End If
                Else
                    ' We are no longer in digits, just copy the rest...
                    strResult += schar
                End If
            Next

            str = strFirstPart + strDecimalPoint + strResult
        End If

        ' Clean up weird things in the string:
        str = Replace(str, strDecimalPoint, GetMsg(1073S))
        ' The prefix is replaced only after spacing, because the spacing step finds it by its
        ' text. Dashes and asterisks are then given spoken words.
        str = Replace(str, "-", GetMsg(1204S))
        str = Replace(str, "*", GetMsg(1208S))

        DisplaySpeech = str
    End Function

    Public Function StripAmper(ByRef strIn As String) As String

        StripAmper = Replace(strIn, "&", "")

    End Function

    Public Function ReplaceSubString(ByRef strSource As String, _
                                ByRef strChgFrm As String, _
                                ByRef strChgTo As String) As String

        Dim strBuild As String
        Dim strNext As String
        Dim intInstr As Integer
        Dim intPtr As Integer

        '***  Purpose: To search through a string and change any occurence of
        '***           a given substring, regardless if it resides in a larger
        '***           string.  For instance, you may want to replace any
        '***           occurence of "a" with "1234", which would otherwise
        '***           too often be buried within other text, like "taxi".
        '***           Returns:  "t1234xi"

        strBuild = ""
        intPtr = 1
        Do
            ' Binary compare, so matching is case-sensitive. Matches do not overlap.
            intInstr = InStr(intPtr, strSource, strChgFrm, vbBinaryCompare)
            If intInstr > 0 Then
                strNext = Mid(strSource, intPtr, intInstr - intPtr) & strChgTo
                strBuild = strBuild & strNext
                intPtr = intInstr + Len(strChgFrm)
            Else
                strBuild = strBuild & Right(strSource, Len(strSource) - intPtr + 1)
                Exit Do
            End If
        Loop Until intPtr = 0
        ReplaceSubString = strBuild
    End Function

    ''' <summary>
    ''' Reads boolDontSpeak and speaks on the priority referee. objVoice must be set.
    ''' </summary>
    Public Sub SpellString(ByRef strGWord As String, ByRef boolUseAcronyms As Boolean)

        'speaks the given name in upper case char by char
        'if asked to, and if the word has at least two letters
        Dim strC As String
        Dim strMsg As String
        Dim strWord As String
        Dim strText As String
        Dim intPos As Short
        Dim intLen As Short
        Dim boolSlash As Boolean
        Dim boolIsWord As Boolean
        Dim boolIsAcro As Boolean

        If boolDontSpeak Then
            Exit Sub
        End If

        ' Some letters are named after words in special.dic, e.g. "b" is "bravo".
        ' But replace any returns with spaces first
        strText = Replace(strGWord, vbCrLf, " ")
        intLen = Len(strText)
        strMsg = ""
        boolSlash = False
        boolIsWord = True
        boolIsAcro = False
        ' Any ASCII letter sets boolIsAcro, and any lowercase letter clears boolIsWord. Runs of
        ' backslashes collapse to one in strMsg, so "a\\\b" becomes "a\b".
        For intPos = 1 To intLen
            strC = Mid(strText, intPos, 1)
            If Asc(strC) >= 97 And Asc(strC) <= 122 Then
                boolIsAcro = True
                boolIsWord = False
            ElseIf Asc(strC) >= 65 And Asc(strC) <= 90 Then
                boolIsAcro = True
            End If
            If strC <> "\" Then boolSlash = False
            If Not boolSlash Then
                strMsg = strMsg & strC
                If strC = "\" Then boolSlash = True
            End If
        Next intPos
        ' All-capital text longer than one character, such as "ABC", is spelled whole after
        ' message 67. Any other text with letters is spelled character by character.
        If boolIsAcro And boolIsWord And intLen <> 1 Then
            strWord = GetMsg(67S) & " " '"cap"
        Else
            strWord = ""
            boolIsWord = False
        End If

        intLen = Len(strMsg)
        ' Each capital is preceded by message 68. Text without letters, such as "123", is spelled
        ' whole.
        If Not boolIsWord And boolIsAcro Then
            For intPos = 1 To intLen
                strC = Mid(strMsg, intPos, 1)
                If Asc(strC) >= 65 And Asc(strC) <= 90 Then
                    strWord = strWord & GetMsg(68S) & " " '"Mayus"
                End If
                If boolUseAcronyms Then
                    strWord = strWord & objVoice.PhoneticSpelling(strC)
                Else
                    strWord = strWord & objVoice.Spelling(strC)
                End If
                strWord = strWord & " "
            Next intPos
        Else
            If boolUseAcronyms Then
                strWord = strWord & objVoice.PhoneticSpelling(strMsg)
            Else
                strWord = strWord & objVoice.Spelling(strMsg)
            End If
        End If
        ' A single character is spoken only as its spelling. Longer text is read first, then
        ' spelled.
        If Len(strText) = 1 Then
            SpeakPriMessage(strWord)
        Else
            SpeakPriMessage(strText & " " & strWord)
        End If
    End Sub

    ''' <summary>
    ''' Empty input comes back empty. After a letter or digit, strSep and a space are added;
    ''' otherwise just a space. "Total" gives "Total, " and "Total." gives "Total. ".
    ''' </summary>
    Public Function AddSeparator(ByRef strMsg As String, _
                                 Optional ByRef strSep As String = ",") As String
        Dim strLastChar As String

        If Len(strMsg) = 0 Then
            AddSeparator = strMsg
        Else
            strLastChar = Right(strMsg, 1)
            If Not isAlpha(strLastChar) And Not isDigit(strLastChar) Then
                AddSeparator = strMsg & " "
            Else
                AddSeparator = strMsg & strSep & " "
            End If
        End If
    End Function
#End Region

End Module
