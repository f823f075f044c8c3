' Text box that speaks its own editing through a speech referee: typed, deleted and navigated
' characters, words, selections and help text become phrases sent to objReferee, with spelling
' supplied by objVoice. KeyDown runs the help keys, takes a snapshot of the selection and sets
' flags that tell the following TextChanged which character to echo. KeyUp then speaks the
' character at the caret, the next word, the whole text or the selection change measured against
' that snapshot. KeyPress handles the spell and say-selection keys and swallows them. Spoken
' wording comes from resource strings chosen by message ID plus intMsgBase, and Quiescent
' suppresses change echo, the Change event and the Enter announcement.
Imports TTSLib

Public Class LoudTextBox
    Inherits TextBox

    ''' <summary>
    ''' Every phrase is spoken through this object; while it is Nothing, SpeakMessage, QueueMessage
    ''' and ShutUp do nothing at all.
    ''' </summary>
    Public objReferee As RefereedVoice
    ''' <summary>
    ''' Supplies Spelling and PhoneticSpelling; without it AudibleChar returns the raw character and
    ''' SpellString speaks nothing.
    ''' </summary>
    Public objVoice As TTSLib.voice
    ''' <summary>
    ''' Set by a first F1 so that an immediately following F1 speaks the extended help; any other
    ''' key, or entering the box, clears it.
    ''' </summary>
    Public boolMoreHelp As Boolean
    ''' <summary>
    ''' Added to every message ID in GetMessage, so several sets of messages can sit in one resource
    ''' table at different offsets.
    ''' </summary>
    Public intMsgBase As Short

    ''' <summary>
    ''' Updated only when a referee exists; Shift+F2 (or F2 with any modifier) repeats it.
    ''' </summary>
    Public strLastMessage As String

    ''' <summary>
    ''' Spoken on Enter when the box has text, with each %% replaced by that text; strAnnounceNil is
    ''' queued instead when the box is empty.
    ''' </summary>
    Private strAnnouncement As String
    Private strAnnounceNil As String
    Private strHelp As String
    Private strMnemonic As String
    ''' <summary>
    ''' Key characters compared in KeyPress to trigger spelling of the whole text and speaking of
    ''' the selected text.
    ''' </summary>
    Private intAscSpell As Short
    Private intAscSaySelection As Short
    Private boolEchoChars As Boolean
    Private boolEchoWords As Boolean
    ''' <summary>
    ''' Backs Quiescent; while True, TextChanged neither speaks nor raises Change, and Enter queues
    ''' no announcement.
    ''' </summary>
    Private boolIgnoreChanges As Boolean
    ''' <summary>
    ''' Set by KeyDown for the next TextChanged: the previous-character flag is the default, Delete
    ''' switches to the next character, and Up, Down and ShiftKey clear both so the whole text is
    ''' spoken.
    ''' </summary>
    Private boolChangePrevChar As Boolean
    Private boolChangeNextChar As Boolean
    Private boolEchoPrevChar As Boolean
    ''' <summary>
    ''' Shift state from the last KeyDown, used by KeyPress to choose phonetic spelling.
    ''' </summary>
    Private boolShiftDown As Boolean
    ''' <summary>
    ''' Selection at KeyDown, compared with the selection at KeyUp by SaySelDiff so only the changed
    ''' part is spoken.
    ''' </summary>
    Private intOldSelStart As Short
    Private intOldSelLength As Short
    ''' <summary>
    ''' Character captured by KeyDown just before Backspace removes it, since after the change it is
    ''' no longer in Text.
    ''' </summary>
    Private strEchoChar As String

    Public Event AnnouncementChange()
    Public Event AnnounceNilChange()
    Public Event EchoCharsChange()
    Public Event EchoWordsChange()
    Public Event MsgBaseChange()
    Public Event QuiescentChange()

    Public Event MnemonicChange()
    Public Event HelpStringChange()

    ''' <summary>
    ''' Raised from TextChanged only when changes are not ignored; the sender is this box and e is
    ''' Nothing.
    ''' </summary>
    Public Event Change(ByVal Sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Raised from the base key handlers with numeric arguments: KeyCode as a number and Shift as
    ''' modifier bits.
    ''' </summary>
    Public Event KeyDown(ByVal Sender As Object, ByVal e As KeyDownEventArgs)
    Public Event KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs)
    Public Event KeyUp(ByVal Sender As Object, ByVal e As KeyUpEventArgs)

    ''' <summary>
    ''' Carries a released key's code and modifier bits; the constructor copies its ByRef arguments
    ''' into the public fields.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("KeyUpEventArgs_NET.KeyUpEventArgs")> _
    Public NotInheritable Class KeyUpEventArgs
        Inherits EventArgs
        Public KeyCode As Short
        Public Shift As Short

        Public Sub New(ByRef KeyCode As Short, ByRef Shift As Short)
            MyBase.New()
            Me.KeyCode = KeyCode
            Me.Shift = Shift
        End Sub
    End Class
    <System.Runtime.InteropServices.ProgId("KeyPressEventArgs_NET.KeyPressEventArgs")> _
    Public NotInheritable Class KeyPressEventArgs
        Inherits EventArgs
        Public KeyAscii As Short

        Public Sub New(ByRef KeyAscii As Short)
            MyBase.New()
            Me.KeyAscii = KeyAscii
        End Sub
    End Class
    <System.Runtime.InteropServices.ProgId("KeyDownEventArgs_NET.KeyDownEventArgs")> _
    Public NotInheritable Class KeyDownEventArgs
        Inherits EventArgs
        Public KeyCode As Short
        Public Shift As Short

        Public Sub New(ByRef KeyCode As Short, ByRef Shift As Short)
            MyBase.New()
            Me.KeyCode = KeyCode
            Me.Shift = Shift
        End Sub
    End Class

    Public Property Mnemonic() As String
        Get
            Mnemonic = Me.strMnemonic
        End Get
        Set(ByVal Value As String)
            Me.strMnemonic = Value
            ' Raised on every assignment, even when the value is unchanged; the other property
            ' setters behave the same way.
            RaiseEvent MnemonicChange()
        End Set
    End Property
    Public Property HelpString() As String
        Get
            HelpString = Me.strHelp
        End Get
        Set(ByVal Value As String)
            Me.strHelp = Value
            RaiseEvent HelpStringChange()
        End Set
    End Property

    ''' <summary>
    ''' Must be called, or objReferee assigned, before the box can produce any speech.
    ''' </summary>
    Public Sub SetReferee(ByRef objRef As RefereedVoice)
        objReferee = objRef
    End Sub
    Public Sub SetVoice(ByRef objV As voice)
        objVoice = objV
    End Sub

    Private Sub loudTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = CInt(e.KeyCode)
        ' Modifier flags in Keys sit above the low 16 bits, so dividing KeyData by &H10000 yields
        ' Shift 1, Control 2 and Alt 4; Ctrl+Right gives 2.
        Dim Shift As Short = CInt(e.KeyData) \ &H10000
        RaiseEvent KeyUp(Me, New KeyUpEventArgs(KeyCode, Shift))
        Dim intMsgID As Short

        If KeyCode = Keys.Left Or KeyCode = Keys.Right Or KeyCode = Keys.Home Or KeyCode = Keys.End Or _
            KeyCode = Keys.Up Or KeyCode = Keys.Down Then
            Dim strLine As String
            Dim idx As Short
            strLine = Me.Text
            idx = Me.SelectionStart
            ' Shift held: speak only the part of the selection that changed since KeyDown.
            If (Shift And 1) Then
                Dim sLen As Short
                sLen = Me.SelectionLength
                SaySelDiff(strLine, idx, sLen, intOldSelStart, intOldSelLength)
            ElseIf Shift And 2 Then
                SayNextWord(strLine, idx)
            ElseIf (KeyCode = Keys.Home Or KeyCode = Keys.End) Then
                SpeakMessage(Me.Text)
            ElseIf idx + 1 <= Len(strLine) Then
                strLine = Mid(strLine, idx + 1, 1)
                Dim strPref As String
                ' An uppercase letter gets message 41 spoken before it.
                If (strLine >= "A" And strLine <= "Z") Then
                    intMsgID = 41
                    strPref = GetMessage(intMsgID) + " "
                Else
                    strPref = ""
                End If
                SpeakMessage(strPref + AudibleChar(strLine))
            End If
        ElseIf KeyCode = Keys.F7 Then
            SpeakMessage(Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Speak and Queue differ only in which referee method they call; both record the phrase for
    ''' the repeat key.
    ''' </summary>
    Public Sub SpeakMessage(ByRef strMsg As String)
        If Not (objReferee Is Nothing) Then
            objReferee.Speak(strMsg)
            strLastMessage = strMsg
        End If
    End Sub
    Public Sub QueueMessage(ByRef strMsg As String)
        If Not (objReferee Is Nothing) Then
            objReferee.Queue(strMsg)
            strLastMessage = strMsg
        End If
    End Sub

    Private Sub loudTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        If Not boolIgnoreChanges Then
            Dim strLine As String, idx As Short
            strLine = Me.Text
            Dim strMsg As String

            ' After typing, the caret sits just right of the new character, so Mid(text,
            ' SelectionStart, 1) is that character; "ab" with the caret at 2 gives "b".
            If boolChangePrevChar Then
                ' Backspace case: the character saved by KeyDown is echoed, because it has already
                ' left Text.
                If Len(strEchoChar) Then
                    strMsg = AudibleCharWCase(strEchoChar)
                    SpeakMessage(strMsg)
                Else
                    idx = Me.SelectionStart
                    ' An empty text or a caret at position 0 has no character to its left, so
                    ' nothing is spoken.
                    If Len(strLine) > 0 And idx > 0 Then
                        strLine = Mid(strLine, idx, 1)
                        If boolEchoPrevChar Then
                            strMsg = AudibleCharWCase(strLine)
                            SpeakMessage(strMsg)
                        Else
                            If boolEchoChars Then
                                strMsg = AudibleCharWCase(strLine)
                                SpeakMessage(strMsg)
                            End If
                            ' A typed space completes a word, so with word echo on, the word
                            ' before it is spoken.
                            If (boolEchoWords AndAlso strLine = " ") Then
                                strMsg = Me.Text
                                SayLastWord(strMsg, idx)
                            End If
                        End If
                    End If
                End If
            ElseIf boolChangeNextChar Then
                idx = Me.SelectionStart
                If idx + 1 <= Len(strLine) Then
                    strLine = Mid(strLine, idx + 1, 1)
                    strMsg = AudibleCharWCase(strLine)
                    SpeakMessage(strMsg)
                End If
            Else
                strMsg = AudibleCharWCase(strLine)
                SpeakMessage(strMsg)
            End If

            RaiseEvent Change(Me, Nothing)
        End If
    End Sub

    Public Sub ShutUp()
        If Not (objReferee Is Nothing) Then
            objReferee.ShutUp()
        End If
    End Sub

    ''' <summary>
    ''' Removes every ampersand, so "Save &amp;As" becomes "Save As".
    ''' </summary>
    Public Function StripAmper(ByRef strIn As String) As String
        StripAmper = Replace(strIn, "&", "")
    End Function

    ''' <summary>
    ''' Returns the character after the first ampersand, or the first character when there is none:
    ''' "&amp;File" gives "F", "Open" gives "O", and a trailing ampersand gives an empty string.
    ''' </summary>
    Private Function SetMnemonic(ByRef strIn As String) As String
        Dim MnemPlus As Short

        MnemPlus = InStr(strIn, "&")
        If MnemPlus = 0 Then
            SetMnemonic = Strings.Left(strIn, 1)
        Else
            SetMnemonic = Mid(strIn, MnemPlus + 1, 1)
        End If
    End Function

    Public Function GetMessage(ByRef intMsgID As Short) As String
        ' Reads resource "str" plus the sum, so ID 41 with base 100 reads "str141"; a key absent
        ' from the resources yields Nothing.
        Return My.Resources.ResourceManager.GetString("str" + CStr(intMsgID + intMsgBase))
    End Function

    ''' <summary>
    ''' strHelp and strMnemonic here shadow the fields of the same names; KeyDown passes those
    ''' fields with 4 as the extended-help ID.
    ''' </summary>
    Public Sub HandleHelpKeyDown(ByRef KeyCode As Short, ByRef Shift As Short, _
              ByRef strHelp As String, ByRef strMnemonic As String, ByRef intMoreID As Short)
        If KeyCode = Keys.F1 Then
            ' A second consecutive F1 speaks message intMoreID and resets, so a third F1 starts
            ' over with the short help.
            If boolMoreHelp Then
                SpeakMessage(GetMessage(intMoreID))
                boolMoreHelp = False
            Else
                Dim strMsg As String
                strMsg = ""
                ' Message 20 is a template whose every %% is replaced, case-sensitively, by the
                ' mnemonic character.
                If Len(strMnemonic) Then
                    strMsg = _
                        Replace(GetMessage(20), "%%", SetMnemonic(strMnemonic), 1, -1, vbBinaryCompare) + _
                        " "
                End If
                strMsg = strMsg + strHelp + " " + GetMessage(21)
                SpeakMessage(strMsg)
                boolMoreHelp = True
            End If
        Else
            ' Any key other than F1 clears the flag, so extended help needs two F1 presses with
            ' nothing between them.
            boolMoreHelp = False
        End If
        If KeyCode = Keys.F2 Then
            ' F2 alone speaks message 1; with any modifier it repeats the last spoken phrase.
            If Shift = 0 Then
                SpeakMessage(GetMessage(1))
            Else
                SpeakMessage(strLastMessage)
            End If
        End If
        If KeyCode = Keys.F7 Then
            SpeakMessage(StripAmper(strMnemonic))
        End If
    End Sub

    ''' <summary>
    ''' Speaks the word followed by its spelled form, using PhoneticSpelling when boolUseMnemonic is
    ''' True and Spelling otherwise.
    ''' </summary>
    Public Sub SpellString(ByRef strWord As String, ByRef boolUseMnemonic As Boolean)
        If Not objVoice Is Nothing Then
            Dim p As Short, strChar As String, strW As String
            Dim strWdPref As String
            Dim boolBS As Boolean
            Dim boolObvLower As Boolean, boolObvUpper As Boolean
            Dim intMsgID As Short

            p = Len(strWord)
            strW = ""
            boolBS = False
            ' After the loop: any lowercase letter leaves ObvLower False and ObvUpper True; only
            ' uppercase letters leave both True; no letters leave ObvLower True and ObvUpper
            ' False.
            boolObvLower = True
            boolObvUpper = False
            For idx As Short = 1 To p
                strChar = Mid(strWord, idx, 1)
                If Asc(strChar) >= Asc("a") And Asc(strChar) <= Asc("z") Then
                    boolObvUpper = True
                    boolObvLower = False
                ElseIf Asc(strChar) >= Asc("A") And Asc(strChar) <= Asc("Z") Then
                    boolObvUpper = True
                End If
                ' A run of backslashes collapses to one in strW: the first is kept and the rest
                ' skipped until another character appears, so "a\\b" is spelled as "a\b" while
                ' strWord is spoken unchanged.
                If strChar <> "\" Then boolBS = False
                If Not boolBS Then
                    strW = strW + strChar
                    If strChar = "\" Then boolBS = True
                End If
            Next idx
            ' Letters present but none lowercase: message 40 leads the spelling, and the whole
            ' string is spelled in one call below.
            If (boolObvUpper And boolObvLower) Then
                intMsgID = 40
                strWdPref = GetMessage(intMsgID) + " "
            Else
                strWdPref = ""
            End If
            p = Len(strW)
            ' Text with a lowercase letter is spelled one character at a time so that each
            ' uppercase letter can be preceded by message 41.
            If (Not (boolObvLower) And boolObvUpper) Then
                For idx As Short = 1 To p
                    strChar = Mid(strW, idx, 1)
                    If Asc(strChar) >= Asc("A") And Asc(strChar) <= Asc("Z") Then
                        intMsgID = 41
                        strWdPref = strWdPref + GetMessage(intMsgID) + " "
                    End If
                    If boolUseMnemonic Then
                        strWdPref = strWdPref & objVoice.PhoneticSpelling(strChar)
                    Else
                        strWdPref = strWdPref & objVoice.Spelling(strChar)
                    End If
                    strWdPref = strWdPref + " "
                Next idx
            ElseIf boolUseMnemonic Then
                strWdPref = strWdPref & objVoice.PhoneticSpelling(strW)
            Else
                strWdPref = strWdPref & objVoice.Spelling(strW)
            End If
            SpeakMessage(strWord + " " + strWdPref)
        End If
    End Sub

    ''' <summary>
    ''' idx is the zero-based caret; the scan stops at the first space or runs past the end, leaving
    ''' idxEnd at num + 1. "ab cd" with idx 0 speaks "ab"; with idx 2, on the space, nothing is
    ''' spoken.
    ''' </summary>
    Public Sub SayNextWord(ByRef strText As String, ByRef idx As Short)
        Dim num As Short, strChar As String, strSayIt As String
        Dim idxEnd As Short

        num = Len(strText)
        For idxEnd = idx + 1 To num
            strChar = Mid(strText, idxEnd, 1)
            If strChar = " " Then
                Exit For
            End If
        Next idxEnd
        If idxEnd > idx + 1 Then
            strSayIt = Mid(strText, idx + 1, idxEnd - (idx + 1))
            SpeakMessage(strSayIt)
        End If
    End Sub

    ''' <summary>
    ''' idx is the caret just after a typed space, so one-based position idx holds that space. For
    ''' "hi yo " with idx 6, spaces are found at 3 then 6, which ends the loop, so Mid(4, 2) speaks
    ''' "yo"; two spaces in a row speak nothing.
    ''' </summary>
    Public Sub SayLastWord(ByRef strText As String, ByRef idx As Short)
        Dim idxLastWd As Short = 0, idxCur As Short
        Dim strWord As String

        While 1
            idxCur = InStr(idxLastWd + 1, strText, " ")
            If idxCur = 0 OrElse idxCur >= idx Then Exit While
            idxLastWd = idxCur
        End While

        If idx - idxLastWd > 1 Then
            strWord = Mid(strText, idxLastWd + 1, (idx - idxLastWd) - 1)
            SpeakMessage(strWord)
        End If
    End Sub

    Public Function AudibleChar(ByRef KeyChar As String) As String
        ' Empty input returns before Asc, which throws on an empty string.
        If (KeyChar = "") Then
            AudibleChar = ""
        ElseIf Asc(KeyChar) = 13 Or Asc(KeyChar) = 11 Or Asc(KeyChar) = 10 Then
            Dim intMsgID As Short

            intMsgID = 42
            AudibleChar = GetMessage(intMsgID) + " "
        ElseIf objVoice Is Nothing Then
            AudibleChar = KeyChar
        Else
            AudibleChar = objVoice.Spelling(KeyChar)
        End If
    End Function
    Public Function AudibleCharWCase(ByRef strChar As String) As String
        Dim strPref As String
        If (strChar >= "A" And strChar <= "Z") Then
            Dim intMsgID As Short

            intMsgID = 41
            strPref = GetMessage(intMsgID) + " "
        Else
            strPref = ""
        End If
        AudibleCharWCase = strPref + AudibleChar(strChar)
    End Function

    ''' <summary>
    ''' The last two parameters shadow the snapshot fields, and KeyUp passes those fields. Cases are
    ''' tried in order: grew left, grew right, shrank from the left, shrank from the right;
    ''' otherwise nothing is spoken.
    ''' </summary>
    Public Sub SaySelDiff(ByRef strText As String, ByRef idx As Short, ByRef sLen As Short, _
                    ByRef intOldSelStart As Short, ByRef intOldSelLength As Short)
        Dim strSayIt As String, idxStart As Short, cntToSay As Short

        ' Old start 3, length 2, new start 1: characters at zero-based 1 and 2, read as Mid(text,
        ' 2, 2).
        If (idx < intOldSelStart) Then
            idxStart = idx
            cntToSay = intOldSelStart - idx
            strSayIt = Mid(strText, idxStart + 1, cntToSay)
        ElseIf (idx + sLen > intOldSelStart + intOldSelLength) Then
            idxStart = intOldSelStart + intOldSelLength
            cntToSay = idx + sLen - idxStart
            idxStart += 1
            strSayIt = Mid(strText, idxStart, cntToSay)
        ElseIf idx > intOldSelStart Then
            idxStart = intOldSelStart
            cntToSay = idx - idxStart
            idxStart += 1
            strSayIt = Mid(strText, idxStart, cntToSay)
        ElseIf sLen < intOldSelLength Then
            idxStart = idx + sLen
            cntToSay = (intOldSelLength - sLen)
            idxStart += 1
            strSayIt = Mid(strText, idxStart, cntToSay)
        Else
            Exit Sub
        End If
        ' A single character is spelled through AudibleChar; longer runs are spoken as text.
        If Len(strSayIt) = 1 Then
            strSayIt = AudibleChar(strSayIt)
        End If
        SpeakMessage(strSayIt)
    End Sub
    ''' <summary>
    ''' Each value fills the next %% once, left to right: "%% of %%" with "3" and "5" gives "3 of
    ''' 5". A value containing %% is filled by the following value, and values beyond the markers
    ''' change nothing.
    ''' </summary>
    Public Function InsertAtWildCard(ByRef strMsg As String, ByVal ParamArray strVals() As String) As String
        Dim strText As String, oneVal As Object

        strText = strMsg
        For Each oneVal In strVals
            strText = Replace(strText, "%%", oneVal, 1, 1)
        Next
        Return strText
    End Function

    Public Function isDigit(ByRef strC As String) As Boolean
        Dim digit As Boolean
        digit = False
        If strC >= "0" And strC <= "9" Then
            digit = True
        End If
        Return digit
    End Function

    ''' <summary>
    ''' A–Z and a–z count as letters, empty does not, and any other character counts only when its
    ''' Asc value is 128–154 or 160–165.
    ''' </summary>
    Public Function isAlpha(ByRef strC As String) As Boolean
        Dim bAlpha As Boolean, bAsc As Short

        bAlpha = True
        If (strC >= "A" And strC <= "Z") Then
        ElseIf (strC >= "a" And strC <= "z") Then
        ElseIf Len(strC) = 0 Then
            bAlpha = False
        Else
            bAsc = Asc(strC)
            If bAsc < 128 Then
                bAlpha = False
            ElseIf bAsc >= 155 Then
                If bAsc < 160 Or bAsc > 165 Then
                    bAlpha = False
                End If
            End If
        End If
        Return bAlpha
    End Function

    ''' <summary>
    ''' A message ending in a letter or digit gets strSep and a space, otherwise only a space; empty
    ''' stays empty. "Name" gives "Name, " and "Name:" gives "Name: ".
    ''' </summary>
    Public Function AddSeparator(ByRef strMsg As String, Optional ByRef strSep As String = ",") As String

        Dim strRet As String
        If Len(strMsg) = 0 Then
            strRet = strMsg
        Else
            Dim bc As String
            bc = Strings.Right(strMsg, 1)
            If (Not isAlpha(bc) And Not isDigit(bc)) Then
                strRet = strMsg + " "
            Else
                strRet = strMsg + strSep + " "
            End If
        End If
        Return strRet
    End Function

    Private Sub loudTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' The spell key spells the whole text, phonetically when Shift was down at the last
        ' KeyDown.
        If KeyAscii = intAscSpell Then
            SpellString(Me.Text, boolShiftDown)
            ' Zero marks the key as consumed; e.Handled is set below so the character never
            ' reaches the text.
            KeyAscii = 0
        ElseIf KeyAscii = intAscSaySelection Then
            Dim strSelection As String = Me.SelectedText
            SpeakMessage(strSelection)
            KeyAscii = 0
        End If
        RaiseEvent KeyPress(Me, New KeyPressEventArgs(KeyAscii))
        ' When KeyAscii differs from the pressed character, it is written back into e.KeyChar
        ' before the base box uses it.
        If KeyAscii <> Asc(e.KeyChar) Then e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub loudTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = CInt(e.KeyCode)
        Dim Shift As Short = CInt(e.KeyData) \ &H10000
        Dim idx As Short

        ' Help keys are handled first, with 4 as the extended-help message ID.
        Call HandleHelpKeyDown(KeyCode, Shift, strHelp, strMnemonic, 4)
        RaiseEvent KeyDown(Me, New KeyDownEventArgs(KeyCode, Shift))
        ' Default: the next TextChanged echoes the character left of the caret, the one just
        ' typed.
        boolChangePrevChar = True
        boolChangeNextChar = False
        boolEchoPrevChar = False
        strEchoChar = ""
        boolShiftDown = ((Shift And 1) <> 0)

        If KeyCode = Keys.Delete Then
            boolChangePrevChar = False
            boolChangeNextChar = True
        ElseIf KeyCode = Keys.Down Or KeyCode = Keys.Up Or KeyCode = Keys.ShiftKey Then
            boolChangePrevChar = False
        ElseIf KeyCode = Keys.Back Then
            idx = Me.SelectionStart
            ' Captured before the base box deletes it; "abc" with the caret at 2 saves "b".
            If Len(Me.Text) <> 0 And idx <> 0 Then strEchoChar = Mid(Me.Text, idx, 1)
        End If
        ' Snapshot taken before the key moves the selection, so KeyUp can pass it to SaySelDiff.
        intOldSelStart = Me.SelectionStart
        intOldSelLength = Me.SelectionLength
    End Sub

    Public Property Announcement() As String
        Get
            Announcement = Me.strAnnouncement
        End Get
        Set(ByVal Value As String)
            Me.strAnnouncement = Value
            RaiseEvent AnnouncementChange()
        End Set
    End Property
    Public Property AnnounceNil() As String
        Get
            AnnounceNil = Me.strAnnounceNil
        End Get
        Set(ByVal Value As String)
            Me.strAnnounceNil = Value
            RaiseEvent AnnounceNilChange()
        End Set
    End Property
    Public Property EchoChars() As Boolean
        Get
            EchoChars = Me.boolEchoChars
        End Get
        Set(ByVal Value As Boolean)
            Me.boolEchoChars = Value
            RaiseEvent EchoCharsChange()
        End Set
    End Property
    Public Property EchoWords() As Boolean
        Get
            EchoWords = Me.boolEchoWords
        End Get
        Set(ByVal Value As Boolean)
            Me.boolEchoWords = Value
            RaiseEvent EchoWordsChange()
        End Set
    End Property
    Public Property MsgBase() As Short
        Get
            MsgBase = Me.intMsgBase
        End Get
        Set(ByVal Value As Short)
            Me.intMsgBase = Value
            RaiseEvent MsgBaseChange()
        End Set
    End Property
    ''' <summary>
    ''' True silences change echo, the Change event and the Enter announcement; navigation keys in
    ''' KeyUp still speak.
    ''' </summary>
    Public Property Quiescent() As Boolean
        Get
            Quiescent = Me.boolIgnoreChanges
        End Get
        Set(ByVal Value As Boolean)
            Me.boolIgnoreChanges = Value
            RaiseEvent QuiescentChange()
        End Set
    End Property

    Private Sub loudTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ' Leaving the box cuts off speech through the referee.
        ShutUp()
    End Sub
    Private Sub loudTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        boolMoreHelp = False
        ' All text is selected on entry, so typing replaces it; the announcement is queued through
        ' the referee rather than spoken.
        Me.SelectionStart = 0
        Me.SelectionLength = Len(Me.Text)
        If Not boolIgnoreChanges Then
            If Len(Me.Text) = 0 Then
                QueueMessage(strAnnounceNil)
            Else
                QueueMessage(Replace(strAnnouncement, "%%", Me.Text))
            End If
        End If
    End Sub

End Class
