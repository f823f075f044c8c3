' A speaking numeric entry box. It keeps its value within Minimum..Maximum, steps the value with
' the arrow and page keys, and voices typed, deleted and navigated characters through objReferee.
' For each key, KeyDown runs first: it handles the help keys, applies any step, sets echo flags
' and saves the selection. TextChanged then reads those flags to choose what to say, and KeyUp
' compares the saved selection with the new one. KeyPress filters which characters reach the text,
' Enter announces the value, and Leave clamps it. Spoken texts are resource strings named "str"
' plus an id offset by MsgBase.
Imports TTSLib
Partial Public Class LoudNumericTextBox
    Public Event AnnouncementChange()
    Public Event HelpStringChange()
    Public Event FloatFormatChange()
    Public Event MsgBaseChange()
    Public Event QuiescentChange()
    Public Event MinimumChange()
    Public Event MaximumChange()
    Public Event SingularAnnounceChange()
    Public Event MnemonicChange()
    Public Event EchoCharsChange()
    Public Event EchoWordsChange()
    ''' <summary>
    ''' All speech goes through this object. While it is Nothing, SpeakMessage, QueueMessage and
    ''' ShutUp do nothing and strLastMessage is not updated.
    ''' </summary>
    Public objReferee As RefereedVoice
    ''' <summary>
    ''' Used only for spelling. While it is Nothing, AudibleChar returns the raw character and
    ''' SpellString returns without speaking.
    ''' </summary>
    Public objVoice As Voice
    ''' <summary>
    ''' Exposed as Quiescent and True by default. While it is True, TextChanged says nothing and
    ''' Enter makes no announcement, so a host must clear it before the box speaks on its own.
    ''' </summary>
    Private boolIgnoreChanges As Boolean = True
    ''' <summary>
    ''' Set in KeyDown for ordinary keys and read by the following TextChanged, which then speaks
    ''' the character just before the caret.
    ''' </summary>
    Private boolChangePrevChar As Boolean
    Private boolEchoPrevChar As Boolean
    Private boolEchoChars As Boolean
    Private boolEchoWords As Boolean
    Private boolChangeNextChar As Boolean
    ''' <summary>
    ''' Arms the second stage of F1 help. It is cleared on Enter and by any key other than F1.
    ''' </summary>
    Public boolMoreHelp As Boolean = False
    Private boolShiftDown As Boolean
    ''' <summary>
    ''' Holds the character a Backspace is about to erase. KeyDown captures it because by
    ''' TextChanged it is already gone.
    ''' </summary>
    Private strEchoChar As String
    ''' <summary>
    ''' Replayed when F2 is pressed with a modifier.
    ''' </summary>
    Public strLastMessage As String
    Private strAnnouncement As String
    Private strSingularAnn As String
    Private strHelp As String
    Private strMnemonic As String
    Private strFloatFormat As String
    ''' <summary>
    ''' Added to every message id in GetMessage, so one resource table can hold several sets of
    ''' messages.
    ''' </summary>
    Public intMsgBase As Int16 = 0
    Private intMinimum As Int16
    Private intMaximum As Int16
    ''' <summary>
    ''' Selection as it was before the current key acted. KeyUp passes it to SaySelDiff.
    ''' </summary>
    Private intOldSelStart As Int16
    Private intOldSelLength As Int16
    ''' <summary>
    ''' Character codes that KeyPress compares with each typed character to trigger spelling of the
    ''' text or reading of the selection.
    ''' </summary>
    Private intAscSpell As Int16
    Private intAscSaySelection As Int16
    ''' <summary>
    ''' Each property setter only stores its value and raises the matching Change event. No setter
    ''' validates its value.
    ''' </summary>
    Public Property Announcement() As String
        Get
            Return strAnnouncement
        End Get
        Set(ByVal Value As String)
            strAnnouncement = Value
            RaiseEvent AnnouncementChange()
        End Set
    End Property
    Public Property HelpString() As String
        Get
            Return strHelp
        End Get
        Set(ByVal Value As String)
            strHelp = Value
            RaiseEvent HelpStringChange()
        End Set
    End Property
    ''' <summary>
    ''' A non-empty format switches the box to decimal mode: steps become 0.1 and 0.5, "." and ","
    ''' are accepted, and stepped or clamped values are written with Strings.Format. An empty format
    ''' means whole numbers.
    ''' </summary>
    Public Property FloatFormat() As String
        Get
            Return strFloatFormat
        End Get
        Set(ByVal Value As String)
            strFloatFormat = Value
            RaiseEvent FloatFormatChange()
        End Set
    End Property
    Public Property MsgBase() As Int16
        Get
            Return intMsgBase
        End Get
        Set(ByVal Value As Int16)
            intMsgBase = Value
            RaiseEvent MsgBaseChange()
        End Set
    End Property
    Public Property Quiescent() As Boolean
        Get
            Return boolIgnoreChanges
        End Get
        Set(ByVal Value As Boolean)
            boolIgnoreChanges = Value
            RaiseEvent QuiescentChange()
        End Set
    End Property
    ''' <summary>
    ''' Int16 bounds used by stepping, by the digit check in KeyPress and by the clamp on Leave.
    ''' Decimal values are compared against these whole numbers too.
    ''' </summary>
    Public Property Minimum() As Int16
        Get
            Return intMinimum
        End Get
        Set(ByVal Value As Int16)
            intMinimum = Value
            RaiseEvent MinimumChange()
        End Set
    End Property
    Public Property Maximum() As Int16
        Get
            Return intMaximum
        End Get
        Set(ByVal Value As Int16)
            intMaximum = Value
            RaiseEvent MaximumChange()
        End Set
    End Property
    Public Property SingularAnnounce() As String
        Get
            Return strSingularAnn
        End Get
        Set(ByVal Value As String)
            strSingularAnn = Value
            RaiseEvent SingularAnnounceChange()
        End Set
    End Property
    Public Property Mnemonic() As String
        Get
            Return strMnemonic
        End Get
        Set(ByVal Value As String)
            strMnemonic = Value
            RaiseEvent MnemonicChange()
        End Set
    End Property
    Public Property EchoChars() As Boolean
        Get
            Return boolEchoChars
        End Get
        Set(ByVal Value As Boolean)
            boolEchoChars = Value
            RaiseEvent EchoCharsChange()
        End Set
    End Property
    Public Property EchoWords() As Boolean
        Get
            Return boolEchoWords
        End Get
        Set(ByVal Value As Boolean)
            boolEchoWords = Value
            RaiseEvent EchoWordsChange()
        End Set
    End Property
    Public Sub SetReferee(ByRef objRef As RefereedVoice)
        objReferee = objRef
    End Sub
    Public Sub SetVoice(ByRef objV As Voice)
        objVoice = objV
    End Sub
    ''' <summary>
    ''' Speak is used for immediate output and QueueMessage's Queue for announcements on entry. Both
    ''' remember the text for repeat only when a referee exists.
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
    Public Sub ShutUp()
        If objReferee IsNot Nothing Then
            objReferee.ShutUp()
        End If
    End Sub
    Public Function GetMessage(ByRef intMsgID As Int16) As String
        ' The Int16 sum is turned into text by the concatenation. For example, id 41 with base 100
        ' looks up "str141".
        Return My.Resources.ResourceManager.GetString("str" & (intMsgID + intMsgBase))
    End Function
    Public Function AudibleChar(ByRef KeyChar As String) As String
        ' Only the first character is tested. CR, VT and LF are all spoken as message 42 followed
        ' by a space.
        If KeyChar = "" Then
            AudibleChar = ""
        ElseIf (Asc(KeyChar) = 13) Or (Asc(KeyChar) = 11) Or (Asc(KeyChar) = 10) Then
            AudibleChar = GetMessage(42) & " "
        ElseIf objVoice Is Nothing Then
            AudibleChar = KeyChar
        Else
            AudibleChar = objVoice.Spelling(KeyChar)
        End If
    End Function
    Public Function AudibleCharWCase(ByRef strChar As String) As String
        Dim strCap As String
        ' An uppercase ASCII letter gets message 41 spoken before it. Any other character gets no
        ' prefix.
        If (strChar >= "A") And (strChar <= "Z") Then
            strCap = GetMessage(41) & " "
        Else
            strCap = ""
        End If
        AudibleCharWCase = strCap & AudibleChar(strChar)
    End Function
    ''' <summary>
    ''' idx is the 1-based position of a just-typed space. The loop keeps the last space found
    ''' before idx. For "12 345 " with idx 7, the first search finds 3, the next finds 7 and stops,
    ''' so Mid(text,4,3) speaks "345".
    ''' </summary>
    Public Sub SayLastWord(ByRef strText As String, ByRef idx As Int16)
        Dim idx1 As Int16
        Dim idx2 As Int16
        idx1 = 0
        Do While 1
            idx2 = InStr(idx1 + 1, strText, " ")
            If Not ((idx2 <> 0) And (idx2 < idx)) Then Exit Do
            idx1 = idx2
        Loop
        If (idx - idx1) > 1 Then SpeakMessage(Mid$(strText, idx1 + 1, (idx - idx1) - 1))
    End Sub
    ''' <summary>
    ''' Behaviour depends on the flags KeyDown set. The Backspace flag is checked first, then the
    ''' previous-character flag, then the next-character flag. With no flag set, as after an arrow
    ''' step, the whole new text is spoken.
    ''' </summary>
    Private Sub loudNumericTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Dim strText As String
        Dim idx As Int16
        Dim strCap As String
        Dim strSay As String
        If Not boolIgnoreChanges Then
            strText = MyBase.Text
            If boolChangePrevChar Then
                If Len(strEchoChar) <> 0 Then
                    strText = AudibleCharWCase(strEchoChar)
                    SpeakMessage(strText)
                    Exit Sub
                End If
                ' SelectionStart is the 0-based caret, which equals the 1-based position of the
                ' character just typed. For "12" with the caret at 2, this speaks "2".
                idx = MyBase.SelectionStart
                If (Len(strText) > 0) And (idx > 0) Then
                    strText = Mid$(strText, idx, 1)
                    If boolEchoPrevChar Then
                        If (strText >= "A") And (strText <= "Z") Then
                            strCap = GetMessage(41) & " "
                        Else
                            strCap = ""
                        End If
                        strSay = strCap & AudibleChar(strText)
                        SpeakMessage(strSay)
                        Exit Sub
                    End If
                    If boolEchoChars Then SpeakMessage(AudibleChar(strText))
                    ' Typing a space ends a word, so the word before it is read back.
                    If boolEchoWords Then
                        If strText = " " Then
                            strSay = MyBase.Text
                            SayLastWord(strSay, idx)
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf boolChangeNextChar Then
                ' After Delete, the character that slid under the caret sits at 1-based position
                ' idx+1.
                idx = MyBase.SelectionStart
                If idx + 1 <= Len(strText) Then
                    strText = Mid$(strText, idx + 1, 1)
                    If (strText >= "A") And (strText <= "Z") Then
                        strCap = GetMessage(41) & " "
                    Else
                        strCap = ""
                    End If
                    strSay = strCap & AudibleChar(strText)
                    SpeakMessage(strSay)
                    Exit Sub
                End If
            Else
                SpeakMessage(strText)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selecting all lets the first typed digit replace the value. "%%" in the announcement is
    ''' replaced by the current text. When a singular text is set and the value converts to 1, the
    ''' singular text is queued instead. On Error Resume Next keeps conversion errors from leaving
    ''' the handler.
    ''' </summary>
    Private Sub loudNumericTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        On Error Resume Next
        Dim strTemp As String
        boolMoreHelp = False
        MyBase.SelectionStart = 0
        MyBase.SelectionLength = Len(MyBase.Text)
        If boolIgnoreChanges = False Then
            If Len(strSingularAnn) <> 0 Then
                If CShort(MyBase.Text) = 1 Then
                    QueueMessage(strSingularAnn)
                Else
                    strTemp = Replace(strAnnouncement, "%%", MyBase.Text)
                    QueueMessage(strTemp)
                End If
            Else
                strTemp = Replace(strAnnouncement, "%%", MyBase.Text)
                QueueMessage(strTemp)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the character after the first "&amp;", or the first character if there is no
    ''' "&amp;". "Ma&amp;x" gives "x", "Count" gives "C", and a trailing "&amp;" gives "".
    ''' </summary>
    Private Function SetMnemonic(ByRef strIn As String) As String
        Dim idx As Int16
        idx = InStr(strIn, "&")
        If idx = 0 Then
            SetMnemonic = Strings.Left(strIn, 1)
        Else
            SetMnemonic = Mid$(strIn, idx + 1, 1)
        End If
    End Function
    Public Function StripAmper(ByRef strIn As String) As String
        StripAmper = Replace(strIn, "&", "")
    End Function
    ''' <summary>
    ''' Consecutive F1 presses alternate. The first speaks the mnemonic phrase (message 20 with "%%"
    ''' filled in), the help text and message 21. The second speaks message intMoreID. F2 with no
    ''' modifier speaks message 1. F7 speaks the mnemonic without its ampersand, and KeyUp then
    ''' speaks the value as well.
    ''' </summary>
    Public Sub HandleHelpKeyDown(ByRef KeyCode As Int16, ByRef Shift As Int16, ByRef strHelp As String, ByRef strMnemonic As String, ByRef intMoreID As Int16)
        Dim strTemp As String
        Dim strLast As String
        If (KeyCode = System.Windows.Forms.Keys.F1) Then
            If boolMoreHelp Then
                strLast = GetMessage(intMoreID)
                SpeakMessage(strLast)
                boolMoreHelp = False
            Else
                strTemp = ""
                If Len(strMnemonic) <> 0 Then strTemp = Replace(GetMessage(20), "%%", SetMnemonic(strMnemonic)) & " "
                strTemp = strTemp & strHelp & " " & GetMessage(21)
                SpeakMessage(strTemp)
                boolMoreHelp = True
            End If
        Else
            boolMoreHelp = False
        End If
        If (KeyCode = System.Windows.Forms.Keys.F2) Then
            If Shift = 0 Then
                strTemp = GetMessage(1)
                SpeakMessage(strTemp)
            Else
                SpeakMessage(strLastMessage)
            End If
        End If

        If (KeyCode = System.Windows.Forms.Keys.F7) Then
            strTemp = StripAmper(strMnemonic)
            SpeakMessage(strTemp)
        End If
    End Sub
    Private Sub loudNumericTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Int16
        Dim Shift As Int16
        ' KeyData keeps modifiers above bit 16, so dividing by &H10000 gives Shift as 1, Control
        ' as 2 and Alt as 4.
        Shift = CShort(e.KeyData \ &H10000)
        KeyCode = e.KeyCode
        ' Help keys are handled first, with more-help id 4, and then continue through the rest of
        ' this handler like any other key.
        HandleHelpKeyDown(KeyCode, Shift, strHelp, strMnemonic, 4)
        ' From here on, errors such as CShort on empty or non-numeric text are suppressed.
        On Error Resume Next
        Dim intS As Int16
        Dim intStepI As Int16
        Dim rValue As Double
        Dim rStep As Double
        boolChangePrevChar = False
        boolChangeNextChar = False
        strEchoChar = ""
        ' Base step: 0.1 in decimal mode or 1 for whole numbers, negated for Down and PageDown.
        If Len(strFloatFormat) <> 0 Then
            rStep = 0.1
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.PageDown Then rStep = -rStep
        Else
            intStepI = 1
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.PageDown Then intStepI = -intStepI
        End If
        ' Shift alone, or either page key, uses a bigger step. For whole numbers the step is about
        ' a tenth of the range, rounded by (n+3)\5*5 to a multiple of 5 and at least 1. Range
        ' 0..99 gives 100\10=10 and then 10. Range 0..20 gives 2 and then 5. Range 1..10 gives 1
        ' and then 0, which becomes 1.
        If (e.Modifiers = Keys.Shift) Or KeyCode = System.Windows.Forms.Keys.PageUp Or KeyCode = System.Windows.Forms.Keys.PageDown Then
            If Len(strFloatFormat) <> 0 Then
                rStep = 0.5
                If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.PageDown Then rStep = -rStep
            Else
                intStepI = CShort(intMaximum - intMinimum + 1) \ 10
                intStepI = (CShort(intStepI + 3) \ 5) * 5
                If intStepI = 0 Then intStepI = 1
                If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.PageDown Then intStepI = -intStepI
            End If
        End If
        ' Only the bound in the direction of travel is enforced. For example, 95 plus 10 with
        ' Maximum 99 becomes 99. Setting MyBase.Text raises TextChanged with both flags clear, so
        ' the new value is spoken.
        If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.PageDown) Or (KeyCode = System.Windows.Forms.Keys.Up) Or (KeyCode = System.Windows.Forms.Keys.PageUp) Then
            If Len(strFloatFormat) <> 0 Then
                rValue = Val(MyBase.Text)
                rValue = rValue + rStep
                If rStep < 0 Then
                    If rValue < intMinimum Then rValue = intMinimum
                Else
                    If rValue > intMaximum Then rValue = intMaximum
                End If
                MyBase.Text = Strings.Format(rValue, strFloatFormat)
            Else
                intS = CShort(MyBase.Text)
                intS = intS + intStepI
                If intStepI < 0 Then
                    If intS < intMinimum Then intS = intMinimum
                Else
                    If intS > intMaximum Then intS = intMaximum
                End If
                MyBase.Text = CStr(intS)
            End If
            KeyCode = 0
            ' Reselecting everything lets the next typed digit replace the stepped value.
            MyBase.SelectionStart = 0
            MyBase.SelectionLength = Len(MyBase.Text)
        Else
            ' Every other key arms the previous-character echo. Delete echoes the next character
            ' instead. Left, Right and Shift arm nothing, because KeyUp speaks for caret moves.
            boolChangePrevChar = True
            boolChangeNextChar = False
            boolEchoPrevChar = False
            ' Read later by KeyPress to choose phonetic rather than plain spelling.
            boolShiftDown = ((Shift And &H1) <> 0)
            If KeyCode = System.Windows.Forms.Keys.Delete Then
                boolChangePrevChar = False
                boolChangeNextChar = True
            ElseIf (KeyCode = System.Windows.Forms.Keys.Left) Or (KeyCode = System.Windows.Forms.Keys.Right) Or (KeyCode = System.Windows.Forms.Keys.ShiftKey) Then
                boolChangePrevChar = False
            ElseIf (KeyCode = System.Windows.Forms.Keys.Back) Then
                Dim selstart As Int16
                selstart = MyBase.SelectionStart
                ' The 0-based caret equals the 1-based position of the character before it. For
                ' "123" with the caret at 3, the captured character is "3".
                If (Len(MyBase.Text) <> 0 And selstart <> 0) Then
                    strEchoChar = Mid$(MyBase.Text, selstart, 1)
                End If
            End If

            intOldSelStart = MyBase.SelectionStart
            intOldSelLength = MyBase.SelectionLength
        End If
    End Sub

    ''' <summary>
    ''' First copies the word while collapsing each run of backslashes to one, so "a\\b" becomes
    ''' "a\b". boolNoLetters stays True unless a lowercase letter appears. If letters are all
    ''' uppercase, the whole copy is spelled after message 40. If any lowercase letter appears, the
    ''' copy is spelled one character at a time with message 41 before each capital. The original
    ''' word is spoken first, then its spelling.
    ''' </summary>
    Public Sub SpellString(ByRef strWord As String, ByRef boolUseMnemonic As Boolean)
        If objVoice Is Nothing Then Exit Sub
        Dim strTemp As String
        Dim strChar As String
        Dim strOneChar As String
        Dim intI As Int16
        Dim intL As Int16
        Dim strPrefix As String
        Dim boolQuoted As Boolean
        Dim boolNoLetters As Boolean
        Dim boolFoundLetters As Boolean
        intL = Len(strWord)
        strTemp = ""
        boolQuoted = False
        boolNoLetters = True
        boolFoundLetters = False
        For intI = 1 To intL
            strChar = Mid$(strWord, intI, 1)
            If (Asc(strChar) >= 97) And (Asc(strChar) <= 122) Then
                boolFoundLetters = True
                boolNoLetters = False
            ElseIf (Asc(strChar) >= 65) And (Asc(strChar) <= 90) Then
                boolFoundLetters = True
            End If
            If strChar <> "\" Then boolQuoted = False
            If Not boolQuoted Then
                strTemp = strTemp & strChar
                If strChar = "\" Then boolQuoted = True
            End If
        Next intI
        If (boolFoundLetters) And (boolNoLetters) Then
            strPrefix = GetMessage(40) & " "
        Else
            strPrefix = ""
        End If
        intL = Len(strTemp)
        If (Not boolNoLetters) And boolFoundLetters Then
            For intI = 1 To intL
                strChar = Mid$(strTemp, intI, 1)
                If (Asc(strChar) >= 65) And (Asc(strChar) <= 90) Then strPrefix = strPrefix & GetMessage(41) & " "
                If boolUseMnemonic Then
                    strPrefix = strPrefix & objVoice.PhoneticSpelling(strChar)
                Else
                    strPrefix = strPrefix & objVoice.Spelling(strChar)
                End If
                strPrefix = strPrefix & " "
            Next
        Else
            If boolUseMnemonic Then
                strPrefix = strPrefix & objVoice.PhoneticSpelling(strTemp)
            Else
                strPrefix = strPrefix & objVoice.Spelling(strTemp)
            End If
        End If
        SpeakMessage(strWord & " " & strPrefix)
    End Sub
    ''' <summary>
    ''' "?" reads the text, and the two configured keys spell the text or read the selection. A
    ''' digit is refused with a beep when nothing is selected and the text with the digit appended
    ''' at the end would exceed Maximum: "9" plus "5" with Maximum 50 gives 95 and is refused. With
    ''' a selection, digits pass unchecked. Decimal mode also accepts "." and ",". Backspace passes.
    ''' Everything else is beeped and swallowed by setting the character to 0 and Handled.
    ''' </summary>
    Private Sub loudNumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Int16
        Dim strTemp As String
        KeyAscii = Asc(e.KeyChar)
        If Chr(KeyAscii) = "?" Then
            strTemp = Text
            SpeakMessage(strTemp)
            KeyAscii = 0
        ElseIf KeyAscii = intAscSpell Then
            strTemp = Text
            SpellString(strTemp, boolShiftDown)
            KeyAscii = 0
        ElseIf KeyAscii = intAscSaySelection Then
            strTemp = MyBase.SelectedText
            SpeakMessage(strTemp)
            KeyAscii = 0
        ElseIf (KeyAscii >= 48) And (KeyAscii <= 57) Then
            If MyBase.SelectionLength = 0 Then
                If Len(strFloatFormat) <> 0 Then
                    If Val(Text & Chr(KeyAscii)) > intMaximum Then
                        Beep()
                        KeyAscii = 0
                    End If
                Else
                    If Val(Text & Chr(KeyAscii)) > intMaximum Then
                        Beep()
                        KeyAscii = 0
                    End If
                End If
            End If
        ElseIf (Len(strFloatFormat) <> 0 And (KeyAscii = Asc(".") Or KeyAscii = Asc(","))) Then

        ElseIf (KeyAscii <> 0) And (KeyAscii <> 8) Then
            Beep()
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' idx and sLen are the new 0-based selection, and the last two parameters are the old one.
    ''' Branches cover growth to the left, growth to the right, shrinking from the left and
    ''' shrinking from the right, with +1 converting to 1-based Mid. Old start 2 and length 0
    ''' becoming length 1 takes the second branch: Mid(text,3,1), the character just selected. A
    ''' single character is voiced through AudibleChar.
    ''' </summary>
    Public Sub SaySelDiff(ByRef strText As String, ByRef idx As Int16, ByRef sLen As Int16, ByRef intOldSelStart As Int16, ByRef intOldSelLength As Int16)
        Dim strTemp As String
        Dim intL As Int16
        Dim idx2 As Int16
        If idx < intOldSelStart Then
            intL = intOldSelStart - idx
            strTemp = Mid(strText, idx + 1, intL)
        ElseIf (idx + sLen) > (intOldSelStart + intOldSelLength) Then
            idx2 = intOldSelStart + intOldSelLength + 1
            intL = (idx + sLen) - (intOldSelStart + intOldSelLength)
            strTemp = Mid(strText, idx2, intL)
        ElseIf idx > intOldSelStart Then
            intL = idx - intOldSelStart
            strTemp = Mid(strText, intOldSelStart + 1, intL)
        ElseIf sLen < intOldSelLength Then
            idx2 = (idx + sLen) + 1
            intL = intOldSelLength - sLen
            strTemp = Mid(strText, idx2, intL)
        Else
            Exit Sub
        End If
        If Len(strTemp) = 1 Then strTemp = AudibleChar(strTemp)
        SpeakMessage(strTemp)
    End Sub
    ''' <summary>
    ''' Speaks from the caret up to the next space. For "12 34" with idx 3, the loop finds no space
    ''' and ends at 6, so Mid(text,4,2) gives "34". With the caret at the end, the loop does not run
    ''' and nothing is spoken.
    ''' </summary>
    Public Sub SayNextWord(ByRef strText As String, ByRef idx As Int16)
        Dim strTemp As String
        Dim intI As Int16
        Dim intL As Int16
        intL = Len(strText)
        For intI = idx + 1 To intL
            strTemp = Mid$(strText, intI, 1)
            If strTemp = " " Then Exit For
        Next intI
        If intI > (idx + 1) Then
            strTemp = Mid(strText, idx + 1, intI - (idx + 1))
            SpeakMessage(strTemp)
        End If
    End Sub

    ''' <summary>
    ''' Runs after the caret has moved. Shift reports the change in selection and Control reads the
    ''' next word. Home and End read the whole text, and a plain arrow reads the character right of
    ''' the caret.
    ''' </summary>
    Private Sub loudNumericTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Int16
        Dim Shift As Int16
        Shift = CShort(e.KeyData \ &H10000)
        KeyCode = e.KeyCode
        Dim strText As String
        Dim idx As Int16
        Dim sLen As Int16
        Dim strTemp As String
        If (KeyCode = System.Windows.Forms.Keys.Left) Or (KeyCode = System.Windows.Forms.Keys.Right) Or (KeyCode = System.Windows.Forms.Keys.Home) Or (KeyCode = System.Windows.Forms.Keys.End) Then
            strText = MyBase.Text
            idx = MyBase.SelectionStart
            If (Shift And &H1) <> 0 Then
                sLen = MyBase.SelectionLength
                SaySelDiff(strText, idx, sLen, intOldSelStart, intOldSelLength)
            ElseIf (Shift And &H2) <> 0 Then
                SayNextWord(strText, idx)
            ElseIf ((KeyCode = System.Windows.Forms.Keys.Home) Or (KeyCode = System.Windows.Forms.Keys.End)) Then
                strTemp = MyBase.Text
                SpeakMessage(strTemp)
            Else
                If idx + 1 <= Len(strText) Then
                    strText = Mid$(strText, idx + 1, 1)
                    strTemp = AudibleChar(strText)
                    SpeakMessage(strTemp)
                End If
            End If
        ElseIf KeyCode = System.Windows.Forms.Keys.F7 Then
            strTemp = MyBase.Text
            SpeakMessage(strTemp)
        End If
    End Sub

    ''' <summary>
    ''' Speech is stopped, then an out-of-range value is replaced by the nearer bound. Decimal mode
    ''' writes the bound in FloatFormat. Errors such as converting empty text are suppressed.
    ''' </summary>
    Private Sub loudNumericTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        On Error Resume Next
        ShutUp()
        Dim intS As Int16
        If Len(strFloatFormat) <> 0 Then
            Dim rValue As Double
            rValue = Val(MyBase.Text)
            If rValue < intMinimum Then
                MyBase.Text = Strings.Format(intMinimum, strFloatFormat)
            ElseIf rValue > intMaximum Then
                MyBase.Text = Strings.Format(intMaximum, strFloatFormat)
            End If
        Else
            intS = CShort(MyBase.Text)
            If intS < intMinimum Then
                MyBase.Text = String.Format(intMinimum)
            ElseIf intS > intMaximum Then
                MyBase.Text = String.Format(intMaximum)
            End If
        End If
    End Sub

End Class
