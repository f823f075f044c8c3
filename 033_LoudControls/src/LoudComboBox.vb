' A ComboBox that speaks its own content and edits. Text changes, selection changes, focus entry
' and caret-key releases each become a message sent through the referee object, and nothing is
' spoken until SetReferee supplies one. For each key, KeyDown runs first: it handles the F1, F2
' and F7 help keys, records which side of the caret the coming edit touches, and snapshots the
' selection. TextChanged reads those flags to choose what to say, and KeyUp compares the snapshot
' with the new selection. Fixed phrases come from resources through GetMessage, offset by MsgBase.
Imports TTSLib

Partial Public Class LoudComboBox
  Inherits System.Windows.Forms.ComboBox

  ''' <summary>
  ''' All speech goes through this object; SpeakMessage, QueueMessage and ShutUp do nothing while it
  ''' is Nothing.
  ''' </summary>
  Public objReferee As RefereedVoice
  ''' <summary>
  ''' Used only for spelling: AudibleChar falls back to the raw character when it is Nothing, and
  ''' SpellString returns without speaking.
  ''' </summary>
  Public objVoice As voice
  ''' <summary>
  ''' Set only when a message actually reaches the referee; Shift+F2 repeats it.
  ''' </summary>
  Public strLastMessage As String
  ''' <summary>
  ''' Holds the character that Backspace is about to erase, captured in KeyDown because it no longer
  ''' exists in Text when TextChanged runs.
  ''' </summary>
  Private strEchoChar As String

  Private strAnnouncement As String
  Private strAnnounceNil As String
  Private strHelp As String
  Private strMnemonic As String
  ''' <summary>
  ''' True right after a first F1, so the next F1 speaks the extended help; any other key, or
  ''' entering the control, clears it.
  ''' </summary>
  Public boolMoreHelp As Boolean
  ''' <summary>
  ''' Backs Quiescent; while True, TextChanged and Enter speak nothing.
  ''' </summary>
  Private boolIgnoreChanges As Boolean
  ''' <summary>
  ''' Edit-direction flags are reset on every KeyDown and consumed by TextChanged: previous
  ''' character for typing and Backspace, next character for Delete, neither for Up, Down and Shift.
  ''' </summary>
  Private boolChangePrevChar As Boolean
  Private boolEchoPrevChar As Boolean
  Private boolEchoChars As Boolean
  Private boolChangeNextChar As Boolean
  Private boolEchoWords As Boolean
  ''' <summary>
  ''' Shift state from the last KeyDown, passed to SpellString to choose phonetic spelling.
  ''' </summary>
  Private boolShiftDown As Boolean

  ''' <summary>
  ''' Added to every message ID; with base 100, ID 1 looks up resource "str101".
  ''' </summary>
  Public intMsgBase As Short
  ''' <summary>
  ''' Selection snapshot taken at the end of KeyDown, so KeyUp can tell what the key added to or
  ''' removed from the selection.
  ''' </summary>
  Private intOldSelStart As Short
  Private intOldSelLength As Short

  ''' <summary>
  ''' Character codes that KeyPress treats as commands (spell the text, say the selection) and then
  ''' swallows.
  ''' </summary>
  Private intAscSpell As Short
  Private intAscSaySelection As Short

  Public Event HelpStringChange()
  Public Event MnemonicChange()
  Public Event QuiescentChange()
  Public Event MsgBaseChange()
  Public Event AnnouncementChange()
  Public Event AnnounceNilChange()
  Public Event EchoCharsChange()
  Public Event EchoWordsChange()

  <System.Runtime.InteropServices.ProgId("KeyUpEventArgs_NET.KeyUpEventArgs")> _
  Public NotInheritable Class KeyUpEventArgs
    Inherits System.EventArgs

    Public KeyCode As Short
    Public Shift As Short
    ''' <summary>
    ''' KeyCode and Shift are copied into fields, so a handler that changes them does not change the
    ''' caller's variables.
    ''' </summary>
    Public Sub New(ByRef KeyCode As Short, ByRef Shift As Short)
      MyBase.New()
      Me.KeyCode = KeyCode
      Me.Shift = Shift
    End Sub
  End Class
  <System.Runtime.InteropServices.ProgId("KeyPressEventArgs_NET.KeyPressEventArgs")> _
  Public NotInheritable Class KeyPressEventArgs
    Inherits System.EventArgs

    Public KeyAscii As Short
    Public Sub New(ByRef KeyAscii As Short)
      MyBase.New()
      Me.KeyAscii = KeyAscii
    End Sub
  End Class
  <System.Runtime.InteropServices.ProgId("KeyDownEventArgs_NET.KeyDownEventArgs")> _
  Public NotInheritable Class KeyDownEventArgs
    Inherits System.EventArgs

    Public KeyCode As Short
    Public Shift As Short
    Public Sub New(ByRef KeyCode As Short, ByRef Shift As Short)
      MyBase.New()
      Me.KeyCode = KeyCode
      Me.Shift = Shift
    End Sub
  End Class

  ''' <summary>
  ''' These custom events carry Short key values and are raised from the base key handlers after the
  ''' help keys are processed.
  ''' </summary>
  Public Event KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs)
  Public Event KeyDown(ByVal Sender As Object, ByVal e As KeyDownEventArgs)
  Public Event KeyUp(ByVal Sender As Object, ByVal e As KeyUpEventArgs)

  Public Property HelpString() As String
    Get
      HelpString = strHelp
    End Get
    Set(ByVal Value As String)
      strHelp = Value
      RaiseEvent HelpStringChange()
    End Set
  End Property
  Public Property Mnemonic() As String
    Get
      Mnemonic = strMnemonic
    End Get
    Set(ByVal Value As String)
      strMnemonic = Value
      RaiseEvent MnemonicChange()
    End Set
  End Property
  Public Property Quiescent() As Boolean
    Get
      Quiescent = boolIgnoreChanges
    End Get
    Set(ByVal Value As Boolean)
      boolIgnoreChanges = Value
      RaiseEvent QuiescentChange()
    End Set
  End Property
  Public Property MsgBase() As Short
    Get
      MsgBase = intMsgBase
    End Get
    Set(ByVal Value As Short)
      intMsgBase = Value
      RaiseEvent MsgBaseChange()
    End Set
  End Property
  Public Property Announcement() As String
    Get
      Announcement = strAnnouncement
    End Get
    Set(ByVal Value As String)
      strAnnouncement = Value
      RaiseEvent AnnouncementChange()
    End Set
  End Property
  Public Property AnnounceNil() As String
    Get
      AnnounceNil = strAnnounceNil
    End Get
    Set(ByVal Value As String)
      strAnnounceNil = Value
      RaiseEvent AnnounceNilChange()
    End Set
  End Property
  Public Property EchoChars() As Boolean
    Get
      EchoChars = boolEchoChars
    End Get
    Set(ByVal Value As Boolean)
      boolEchoChars = Value
      RaiseEvent EchoCharsChange()
    End Set
  End Property
  Public Property EchoWords() As Boolean
    Get
      EchoWords = boolEchoWords
    End Get
    Set(ByVal Value As Boolean)
      boolEchoWords = Value
      RaiseEvent EchoWordsChange()
    End Set
  End Property
  Public Sub SetReferee(ByRef objRef As RefereedVoice)
    objReferee = objRef
  End Sub
  Public Sub SetVoice(ByRef objV As voice)
    objVoice = objV
  End Sub
  Public Sub SpeakMessage(ByRef strMsg As String)
    If Not objReferee Is Nothing Then
      objReferee.Speak(strMsg)
      strLastMessage = strMsg
    End If
  End Sub
  Public Sub QueueMessage(ByRef strMsg As String)
    If Not objReferee Is Nothing Then
      objReferee.Queue(strMsg)
      strLastMessage = strMsg
    End If
  End Sub
  Public Sub ShutUp()
    If Not objReferee Is Nothing Then
      objReferee.ShutUp()
    End If
  End Sub
  Public Function GetMessage(ByRef intMsgID As Short) As String
    ' + binds tighter than &, so the ID and base are summed before concatenation: ID &H15 with
    ' base 0 gives "str21".
    GetMessage = My.Resources.ResourceManager.GetString("str" & intMsgID + intMsgBase)
  End Function
  ''' <summary>
  ''' Empty input gives an empty result, and line breaks (CR, LF, VT) give a fixed phrase. Only the
  ''' first character's code is tested.
  ''' </summary>
  Public Function AudibleChar(ByRef KeyChar As String) As String
    If KeyChar = "" Then
      AudibleChar = ""
    ElseIf Asc(KeyChar) = 13& Or Asc(KeyChar) = 11& Or Asc(KeyChar) = 10& Then
      AudibleChar = GetMessage(&H2AS) & " "
    Else
      If objVoice Is Nothing Then
        AudibleChar = KeyChar
      Else
        AudibleChar = objVoice.Spelling(KeyChar)
      End If
    End If
  End Function
  Public Function AudibleCharWCase(ByRef strChar As String) As String
    Dim Temp As String
    ' Any character sorting between "A" and "Z" gets the fixed phrase &H29 placed before its
    ' spelling.
    If strChar >= "A" And strChar <= "Z" Then
      Temp = GetMessage(&H29S) & " "
    Else
      Temp = ""
    End If
    AudibleCharWCase = Temp & AudibleChar(strChar)
  End Function
  ''' <summary>
  ''' idx is the 1-based position of the space just typed. The loop keeps the last space before it;
  ''' for "go now " with idx 7, intPos ends at 3 and "now" is spoken. Nothing is said when idx
  ''' immediately follows a space.
  ''' </summary>
  Public Sub SayLastWord(ByRef strText As String, ByRef idx As Short)
    Dim intPos As Short
    Dim intPos2 As Short
    Dim strMsg As String

    intPos = 0
    Do
      intPos2 = InStr(intPos + 1, strText, " ")
      If intPos2 = 0 Or intPos2 >= idx Then
        Exit Do
      End If
      intPos = intPos2
    Loop
    If idx - intPos > 1 Then
      strMsg = Mid(strText, intPos + 1, idx - intPos - 1)
      SpeakMessage(strMsg)
    End If
  End Sub
  Private Sub loudComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
    Dim Temp As String
    Dim intPos As Short
    Dim strMsg As String

    If Not boolIgnoreChanges Then
      Temp = Text
      If boolChangePrevChar Then
        If Len(strEchoChar) <> 0 Then
          strMsg = AudibleCharWCase(strEchoChar)
          SpeakMessage(strMsg)
          Exit Sub
        End If
        ' SelectionStart is the 0-based caret after the edit, so as a 1-based index it picks the
        ' character just typed: typing "c" after "ab" gives caret 3 and Mid("abc", 3, 1) = "c".
        intPos = SelectionStart
        If Len(Temp) > 0 And intPos > 0 Then
          Temp = Mid(Temp, intPos, 1)
          'kludge
          If boolEchoPrevChar Then
            strMsg = AudibleCharWCase(Temp)
            SpeakMessage(strMsg)
            Exit Sub
          End If
          'end kludge
          If boolEchoChars Then
            strMsg = AudibleCharWCase(Temp)
            SpeakMessage(strMsg)
          End If
          ' A typed space ends a word; its 1-based position equals the caret, which is what
          ' SayLastWord expects.
          If boolEchoWords AndAlso Temp = " " Then
            strMsg = Text
            SayLastWord(strMsg, intPos)
            Exit Sub
          End If
        End If
      ElseIf boolChangeNextChar Then
        ' After Delete the caret stays put, so the character now right of the caret (1-based
        ' intPos + 1) is spoken.
        intPos = SelectionStart
        If intPos + 1 <= Len(Temp) Then
          Temp = Mid(Temp, intPos + 1, 1)
          strMsg = AudibleCharWCase(Temp)
          SpeakMessage(strMsg)
          Exit Sub
        End If
      Else
        ' With neither flag set, for example after Up or Down changed the item, the whole text is
        ' spoken.
        SpeakMessage(Temp)
      End If
    End If
  End Sub
  Private Sub loudComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
    Dim strMsg As String

    strMsg = Text
    SpeakMessage(strMsg)
  End Sub
  Private Sub loudComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
    Dim Temp As String
    boolMoreHelp = False
    ' Selecting all text means typing replaces it. Queueing instead of speaking lets the entry
    ' announcement follow speech already in progress.
    SelectionStart = 0
    SelectionLength = Len(Text)
    If Not boolIgnoreChanges Then
      If Len(Text) = 0 Then
        QueueMessage(strAnnounceNil)
      Else
        ' %% marks where the current text goes: "Color %%" with "Red" gives "Color Red".
        Temp = Replace(strAnnouncement, "%%", Text)
        QueueMessage(Temp)
      End If
    End If
  End Sub
  Public Function StripAmper(ByRef strIn As String) As String
    StripAmper = Replace(strIn, "&", "")
  End Function
  Private Function SetMnemonic(ByRef strIn As String) As String
    Dim i As Short
    'the new setmnemonic only returns the first 
    'character of the mnemonic after the ampersand
    'This 1. cleans up the code.
    '2. allows us to give descriptive mnemonics
    'to use.
    i = InStr(strIn, "&")
    ' "Save &As" gives "A"; "Open" gives "O"; an empty string gives "".
    If i = 0 Then
      SetMnemonic = Microsoft.VisualBasic.Left(strIn, 1)
    Else
      SetMnemonic = Mid(strIn, i + 1, 1)
    End If
  End Function
  ''' <summary>
  ''' intMoreID names the extended help spoken on the second consecutive F1.
  ''' </summary>
  Public Sub HandleHelpKeyDown(ByRef KeyCode As Short, ByRef Shift As Short, ByRef strHelp As String, ByRef strMnemonic As String, ByRef intMoreID As Short)
    Dim strMsg As String
    Dim strKey As String
    Dim intMsgId As Short
    'the mnemonic is the code used to invoke the
    'key.  It was not always the letter of the
    'first word of the key.
    If KeyCode = Keys.F1 Then 'F1 Key
      If boolMoreHelp Then
        strMsg = GetMessage(intMoreID)
        SpeakMessage(strMsg)
        boolMoreHelp = False
      Else
        strKey = ""
        'Mnemonics are announced for
        'combination controls like buttons and check boxes.
        If Len(strMnemonic) <> 0 Then
          intMsgId = &H14S
          ' Message &H14 has its %% replaced by the single mnemonic character.
          strKey = Replace(GetMessage(intMsgId), "%%", SetMnemonic(strMnemonic)) & " "
        End If
        intMsgId = &H15S
        strMsg = strKey & strHelp & " " & GetMessage(intMsgId)
        SpeakMessage(strMsg)
        boolMoreHelp = True
      End If
    Else
      ' Any key other than F1 clears the flag, so the extended help needs two F1 presses in a row.
      boolMoreHelp = False
    End If
    If KeyCode = Keys.F2 Then 'F2 Key
      ' Shift is the modifier bit set: plain F2 speaks message 1, while any modifier repeats the
      ' last message.
      If Shift = 0 Then
        intMsgId = &H1S
        strMsg = GetMessage(intMsgId)
        SpeakMessage(strMsg)
      Else
        SpeakMessage(strLastMessage)
      End If
    End If
    If KeyCode = Keys.F7 Then 'F7 Key
      ' F7 speaks the mnemonic without ampersands; KeyUp also speaks Text on F7.
      strMsg = StripAmper(strMnemonic)
      SpeakMessage(strMsg)
    End If
  End Sub
  Private Sub loudComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Dim KeyCode As Short = CShort(e.KeyCode)
    ' Dividing by 65536 moves the modifier bits of KeyData down to Shift = 1, Control = 2 and Alt
    ' = 4.
    Dim Shift As Short = CShort(e.KeyData \ 65536)
    Dim intPos As Short
    'Duplicate code replaced by a call to a function that contains the code.
    HandleHelpKeyDown(KeyCode, Shift, strHelp, strMnemonic, 6)
    RaiseEvent KeyDown(Me, New KeyDownEventArgs(KeyCode, Shift))

    ' Defaults assume a typed character left of the caret; the branches below override this for
    ' Delete, navigation and Backspace.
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
      intPos = SelectionStart
      ' At caret 0 there is nothing left of the caret to erase, so no echo character is recorded.
      If Len(Text) <> 0 And intPos <> 0 Then
        strEchoChar = Mid(Text, intPos, 1)
      End If
    End If
    ' Down on the last item wraps to the first, and Up on the first wraps to the last; e.Handled
    ' keeps the base control from also moving.
    If KeyCode = Keys.Down And (SelectedIndex() + 1) = Items.Count Then
      If Items.Count > 0 Then
        SelectedIndex() = 0
      End If
      KeyCode = 0
      e.Handled = True
    End If
    If KeyCode = Keys.Up And SelectedIndex() = 0 Then
      SelectedIndex() = Items.Count - 1
      KeyCode = 0
      e.Handled = True
    End If
    ' Taken after any wrap so that KeyUp compares against the selection in effect when the key
    ' went down.
    intOldSelStart = SelectionStart
    intOldSelLength = SelectionLength
  End Sub
  Public Sub SpellString(ByRef strWord As String, ByRef boolUseMnemonic As Boolean)
    Dim Temp As String
    Dim strOutString As String
    Dim strChar As String
    Dim boolChangePrevChar As Boolean
    Dim boolGotup As Boolean
    Dim boolJustShift As Boolean
    Dim i As Short
    Dim intStrLen As Short
    If objVoice Is Nothing Then Exit Sub
    intStrLen = Len(strWord)
    Temp = ""
    boolChangePrevChar = False
    boolJustShift = True
    boolGotup = False
    ' The first pass collapses runs of backslashes to one ("a\\\b" becomes "a\b"). It also notes
    ' whether any letter appears and whether any lowercase letter appears.
    For i = 1 To intStrLen
      strChar = Mid(strWord, i, 1)
      If Asc(strChar) >= 97 And Asc(strChar) <= 122 Then
        boolGotup = True
        boolJustShift = False
      ElseIf Asc(strChar) >= 65 And Asc(strChar) <= 90 Then
        boolGotup = True
      End If
      If strChar <> "\" Then
        boolChangePrevChar = False
      End If
      If Not boolChangePrevChar Then
        Temp = Temp & strChar
        If strChar = "\" Then
          boolChangePrevChar = True
        End If
      End If
    Next i
    ' Letters with no lowercase, such as "AB", get phrase &H28 and are spelled in one call. Mixed
    ' case, such as "Ab", is spelled character by character with &H29 before each capital. Strings
    ' without letters are spelled whole.
    If boolGotup And boolJustShift Then
      strOutString = GetMessage(&H28S) & " "
    Else
      strOutString = ""
    End If
    intStrLen = Len(Temp)
    If Not boolJustShift And boolGotup Then
      For i = 1 To intStrLen
        strChar = Mid(Temp, i, 1)
        If Asc(strChar) >= 65 And Asc(strChar) <= 90 Then
          strOutString = strOutString & GetMessage(&H29S) & " "
        End If
        If boolUseMnemonic Then
          strOutString = strOutString & objVoice.PhoneticSpelling(strChar)
        Else
          strOutString = strOutString & objVoice.Spelling(strChar)
        End If
        strOutString = strOutString & " "
      Next i
    Else
      If boolUseMnemonic Then
        strOutString = strOutString & objVoice.PhoneticSpelling(Temp)
      Else
        strOutString = strOutString & objVoice.Spelling(Temp)
      End If
    End If
    ' The original word, backslashes included, is spoken first, followed by its spelling.
    strOutString = strWord & " " & strOutString
    SpeakMessage(strOutString)
  End Sub
  Private Sub loudComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    Dim KeyAscii As Short = Asc(e.KeyChar)
    Dim strTemp As String
    If KeyAscii = intAscSpell Then
      strTemp = Text
      SpellString(strTemp, boolShiftDown)
      KeyAscii = 0
    ElseIf KeyAscii = intAscSaySelection Then
      strTemp = SelectedText
      SpeakMessage(strTemp)
      KeyAscii = 0
    End If
    RaiseEvent KeyPress(Me, New KeyPressEventArgs(KeyAscii))
    ' KeyChar is written back only when this handler changed the code.
    If KeyAscii <> Asc(e.KeyChar) Then e.KeyChar = Chr(KeyAscii)
    If KeyAscii = 0 Then
      e.Handled = True
    End If
  End Sub
  ''' <summary>
  ''' idx, intOldSelStart and the lengths are 0-based, hence the +1 for Mid. The cases are checked
  ''' in order: growth to the left, growth to the right, shrink from the left, shrink from the
  ''' right; otherwise nothing changed. For example, old start 2 and length 3 extended to length 4
  ''' gives idx + sLen = 6 &gt; 5, so Mid(strText, 6, 1) is spelled as one character.
  ''' </summary>
  Public Sub SaySelDiff(ByRef strText As String, ByRef idx As Short, ByRef sLen As Short, ByRef intOldSelStart As Short, ByRef intOldSelLength As Short)
    Dim strChar As String
    Dim intSendPos As Short
    Dim intSendLen As Short
    If idx < intOldSelStart Then
      intSendLen = intOldSelStart - idx
      strChar = Mid(strText, idx + 1, intSendLen)
    ElseIf idx + sLen > intOldSelStart + intOldSelLength Then
      intSendPos = intOldSelStart + intOldSelLength + 1
      intSendLen = idx + sLen - (intOldSelStart + intOldSelLength)
      strChar = Mid(strText, intSendPos, intSendLen)
    ElseIf idx > intOldSelStart Then
      intSendLen = idx - intOldSelStart
      strChar = Mid(strText, intOldSelStart + 1, intSendLen)
    ElseIf sLen < intOldSelLength Then
      intSendPos = idx + sLen + 1
      intSendLen = intOldSelLength - sLen
      strChar = Mid(strText, intSendPos, intSendLen)
    Else
      Exit Sub
    End If
    If Len(strChar) = 1 Then
      strChar = AudibleChar(strChar)
    End If
    SpeakMessage(strChar)
  End Sub
  Public Sub SayNextWord(ByRef strText As String, ByRef idx As Short)
    Dim intTempend As Short
    Dim strTemp As String
    Dim i As Short
    intTempend = Len(strText)
    ' If no space is found, i ends at Len + 1 and the rest of the text is spoken. For "go now"
    ' with idx 0, i stops at 3 and "go" is spoken; when the caret sits on a space, nothing is
    ' said.
    For i = idx + 1 To intTempend
      strTemp = Mid(strText, i, 1)
      If strTemp = " " Then Exit For
    Next i
    If i > idx + 1 Then
      strTemp = Mid(strText, idx + 1, i - (idx + 1))
      SpeakMessage(strTemp)
    End If
  End Sub
  Private Sub loudComboBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
    Dim KeyCode As Short = CShort(e.KeyCode)
    Dim Shift As Short = CShort(e.KeyData \ 65536)
    Dim Temp As String
    Dim intPos As Short
    Dim intSelLength As Short
    Dim strMsg As String
    RaiseEvent KeyUp(Me, New KeyUpEventArgs(KeyCode, Shift))
    ' On Left, Right, Home and End, Shift speaks the selection change, Control
    ' speaks the word after the caret, and Home/End alone speak the whole text.
    If KeyCode = Keys.Left Or KeyCode = Keys.Right Or KeyCode = Keys.Home Or KeyCode = Keys.End Then
      Temp = Text
      intPos = SelectionStart
      ' Shift is tested before Control, so Shift+Ctrl+arrow reports the selection change rather
      ' than the next word.
      If Shift And 1 Then
        intSelLength = SelectionLength
        SaySelDiff(Temp, intPos, intSelLength, intOldSelStart, intOldSelLength)
        Exit Sub
      ElseIf Shift And 2 Then
        SayNextWord(Temp, intPos)
        Exit Sub
      ElseIf KeyCode = Keys.Home Or KeyCode = Keys.End Then
        strMsg = Text
        SpeakMessage(strMsg)
        Exit Sub
      End If
      ' A plain Left or Right speaks the character right of the caret, with &H29 before A–Z; at
      ' the end of the text nothing is said.
      If intPos + 1 <= Len(Temp) Then
        Temp = Mid(Temp, intPos + 1, 1)
        If Temp >= "A" And Temp <= "Z" Then
          strMsg = GetMessage(&H29S) & " "
        Else
          strMsg = ""
        End If
        strMsg = strMsg & AudibleChar(Temp)
        SpeakMessage(strMsg)
        Exit Sub
      End If
    ElseIf KeyCode = Keys.F7 Then
      strMsg = Text
      SpeakMessage(strMsg)
    End If
  End Sub
  Private Sub loudComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
    ' Leaving the control cuts off any speech still playing.
    ShutUp()
  End Sub
End Class
