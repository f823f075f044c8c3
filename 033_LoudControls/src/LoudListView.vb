' Makes a list control speak. When focus enters it, or the selection changes, it reads out the
' focused item and can add a position phrase such as "3 of 10", passing the text to the
' RefereedVoice given to SetReferee. KeyDown handles the F1, F2 and F7 help keys, wrap-around at
' either end when Circular is set, paging by ten, and jumping to an item by its first letter. It
' does not move the focus itself: it writes the target index to intLboxIdx, and the
' SelectedIndexChanged handler moves the focus there instead of speaking. Spoken phrases come from
' resources named "str" plus a message id offset by MsgBase, and each item's entry message is kept
' in arrStrMsg, which AddItem keeps aligned with Items.
Imports System.Windows.Forms
Imports TTSLib
Public Class LoudListView
    ''' <summary>
    ''' Holds the last text passed to SpeakMessage or QueueMessage, so that F2 pressed with a
    ''' modifier can repeat it.
    ''' </summary>
    Public strLastMessage As String
    Public Event HelpStringChange()
    Public Event MnemonicChange()
    Public Event CircularChange()
    Public Event QuiescentChange()
    Public Event MsgBaseChange()
    Public Event ListPosActChange()
    Public Event ListPosStrChange()
    Public Event AnnouncementChange()
    Public Event AnnounceNilChange()
    Private boolCircular As Boolean
    ''' <summary>
    ''' Backs Quiescent; while it is True, selection changes and entering the control say nothing.
    ''' </summary>
    Private boolIgnoreChanges As Boolean
    ''' <summary>
    ''' Decides what F1 does: when True, F1 reads the "more help" message instead of the short help.
    ''' It is cleared by any other key and on Enter.
    ''' </summary>
    Public boolMoreHelp As Boolean
    Public objReferee As RefereedVoice
    Public objVoice As Voice
    ''' <summary>
    ''' Bit 0 of the modifier value taken in KeyDown. KeyPress reads it to choose phonetic spelling.
    ''' </summary>
    Private boolShiftDown As Boolean
    ''' <summary>
    ''' Target index that KeyDown passes to SelectedIndexChanged; -1 means no move is pending.
    ''' </summary>
    Private intLboxIdx As Short
    ''' <summary>
    ''' When this equals ACT_SILENCE (0), the position phrase is left out of announcements.
    ''' </summary>
    Private intListPosAct As Short
    ''' <summary>
    ''' Character codes that KeyPress compares with typed characters to pick the spell and
    ''' say-selection actions.
    ''' </summary>
    Private intAscSpell As Short
    Private intAscSaySelection As Short
    ''' <summary>
    ''' Position template with two %% slots: the first receives the 1-based item number and the
    ''' second the item count.
    ''' </summary>
    Private strListPosMsg As String
    Private strHelp As String
    Private strMnemonic As String
    ''' <summary>
    ''' Entry message for each item, indexed like Items. Enter speaks this text rather than the
    ''' item's visible text.
    ''' </summary>
    Private arrStrMsg() As String
    ''' <summary>
    ''' Added to every message id in GetMessage.
    ''' </summary>
    Public intMsgBase As Short
    Private strAnnouncement As String
    Private strAnnounceNil As String
    Private Const ACT_SILENCE As Short = 0

    ''' <summary>
    ''' The setter of this and each property below stores the value in its field and raises the
    ''' matching change event.
    ''' </summary>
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

    Public Property Circular() As Boolean
        Get
            Circular = boolCircular
        End Get
        Set(ByVal Value As Boolean)
            boolCircular = Value
            RaiseEvent CircularChange()
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes boolIgnoreChanges.
    ''' </summary>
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
    Public Property ListPosAct() As Short
        Get
            ListPosAct = intListPosAct
        End Get
        Set(ByVal Value As Short)
            intListPosAct = Value
            RaiseEvent ListPosActChange()
        End Set
    End Property
    Public Property ListPosStr() As String
        Get
            ListPosStr = strListPosMsg
        End Get
        Set(ByVal Value As String)
            strListPosMsg = Value
            RaiseEvent ListPosStrChange()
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
    Public Sub SetReferee(ByRef objRef As RefereedVoice)
        objReferee = objRef
    End Sub
    Public Sub SetVoice(ByRef objV As Voice)
        objVoice = objV
    End Sub
    ''' <summary>
    ''' Without a referee nothing is spoken and strLastMessage keeps its old value.
    ''' </summary>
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
    ''' <summary>
    ''' The parameter hides the field of the same name, so this overload silences the voice passed
    ''' in, not the control's own referee.
    ''' </summary>
    Overloads Sub ShutUp(ByRef objReferee As RefereedVoice)
        If Not objReferee Is Nothing Then
            objReferee.ShutUp()
        End If
    End Sub
    ''' <summary>
    ''' Each pass replaces only the first remaining %%, so values fill the slots from left to right.
    ''' For example, "%% of %%" with "3" and "10" gives "3 of 10". Values beyond the number of slots
    ''' change nothing, and slots without a value stay as %%.
    ''' </summary>
    Overloads Function InsertAtWildCard(ByRef strMsg As String, ByVal ParamArray strVals() As String) As String
        Dim strNewLine As String
        Dim varArg As Object
        strNewLine = strMsg
        For Each varArg In strVals
            strNewLine = Replace(strNewLine, "%%", varArg, 1, 1)
        Next
        InsertAtWildCard = strNewLine
    End Function
    ''' <summary>
    ''' Compares strings, so a single character from "0" to "9" gives True. An empty string gives
    ''' False.
    ''' </summary>
    Function isDigit(ByRef strC As String) As Boolean
        Dim boolReturn As Boolean
        boolReturn = False
        If strC >= "0" And strC <= "9" Then
            boolReturn = True
        End If
        isDigit = boolReturn
    End Function
    ''' <summary>
    ''' ASCII letters give True and an empty string gives False. Other codes give True only for 128
    ''' to 154 and 160 to 165; codes below 128, 155 to 159 and above 165 give False.
    ''' </summary>
    Function isAlpha(ByRef strC As String) As Boolean
        Dim boolReturn As Boolean
        Dim intTest As Short
        boolReturn = True
        If Not (strC >= "A" And strC <= "Z") Then
            If Not (strC >= "a" And strC <= "z") Then
                If Len(strC) = 0 Then
                    boolReturn = False
                Else
                    intTest = Asc(strC)
                    If intTest < 128 Then
                        boolReturn = False
                    ElseIf intTest < 155 Then
                    ElseIf intTest < 160 Or intTest > 165 Then
                        boolReturn = False
                    End If
                End If
            End If
        End If
        isAlpha = boolReturn
    End Function

    ''' <summary>
    ''' Adds a separator before appended text. If the last character is a letter or digit it adds
    ''' strSep and a space ("Pear" gives "Pear, "); otherwise it adds only a space ("Done." gives
    ''' "Done. "). An empty string comes back unchanged.
    ''' </summary>
    Function AddSeparator(ByRef strMsg As String, Optional ByRef strSep As String = ",") As String
        Dim strTest As String
        If Len(strMsg) = 0 Then
            AddSeparator = strMsg
            Exit Function
        End If
        strTest = Microsoft.VisualBasic.Right(strMsg, 1)
        If Not isAlpha(strTest) And Not isDigit(strTest) Then
            AddSeparator = strMsg & " "
        Else
            AddSeparator = strMsg & strSep & " "
        End If
    End Function
    ''' <summary>
    ''' Speaks the focused item's visible text, not its arrStrMsg entry. For example, with template
    ''' "%% of %%", item index 2 of 5 and text "Pear", it says "Pear, 3 of 5".
    ''' </summary>
    Private Sub LstBoxReport()
        Dim strItem As String
        strItem = FocusedItem.Text
        If intListPosAct <> ACT_SILENCE Then
            strItem = AddSeparator(strItem) & _
                InsertAtWildCard(strListPosMsg, CStr(FocusedItem.Index + 1), CStr(Items.Count))
        End If
        SpeakMessage(strItem)
    End Sub
    Private Sub loudListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
        If boolIgnoreChanges Or IsNothing(FocusedItem) Then
            Return
        End If
        ' A pending target from KeyDown takes over this change: the focus moves to the target and
        ' nothing is spoken. A target past the end of the list is dropped. When the target equals
        ' the current index, the item is reported as usual.
        If intLboxIdx <> -1 And intLboxIdx <> FocusedItem.Index Then
            If intLboxIdx < Items.Count Then
                FocusedItem = Items(intLboxIdx)
            End If
            intLboxIdx = -1
            Exit Sub
        End If
        LstBoxReport()
    End Sub

    ''' <summary>
    ''' Uses QueueMessage rather than SpeakMessage. It reads arrStrMsg by position, so every item
    ''' must have been added through AddItem.
    ''' </summary>
    Private Sub loudListView_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        boolMoreHelp = False
        If boolIgnoreChanges Then
            Return
        End If
        If FocusedItem Is Nothing Then
            Return
        End If
        If FocusedItem.Index < 0 Then
            Return
        End If
        Dim strMsg As String
        strMsg = arrStrMsg(FocusedItem.Index)
        If intListPosAct <> ACT_SILENCE Then
            strMsg = AddSeparator(strMsg) & _
            InsertAtWildCard(strListPosMsg, CStr(FocusedItem.Index + 1), CStr(Items.Count))
        End If
        QueueMessage(strMsg)
    End Sub
    ''' <summary>
    ''' The sum is computed before the concatenation. For example, id 10 with MsgBase 100 gives
    ''' "str110". A name with no resource yields Nothing.
    ''' </summary>
    Function GetMessage(ByRef intMsgID As Short) As String
        Dim strMsgID As String
        strMsgID = "str" & intMsgID + intMsgBase
        GetMessage = My.Resources.ResourceManager.GetString(strMsgID)
    End Function
    ''' <summary>
    ''' Removes every ampersand, so "Sa&amp;ve" is spoken as "Save".
    ''' </summary>
    Function StripAmper(ByRef strIn As String) As String
        StripAmper = Replace(strIn, "&", "")
    End Function
    ''' <summary>
    ''' Returns the character after the first ampersand, or the first character when there is none.
    ''' "Sa&amp;ve" gives "v" and "Open" gives "O"; a trailing ampersand gives an empty string.
    ''' </summary>
    Private Function SetMnemonic(ByRef strIn As String) As String
        Dim ReturnStr As String
        Dim intPos As Short
        intPos = InStr(strIn, "&")
        If intPos = 0 Then
            ReturnStr = Microsoft.VisualBasic.Left(strIn, 1)
        Else
            ReturnStr = Mid(strIn, intPos + 1, 1)
        End If
        SetMnemonic = ReturnStr
    End Function

    ''' <summary>
    ''' The parameters strHelp and strMnemonic hide the fields of the same names. A first F1 speaks
    ''' message 20 (with the mnemonic in place of %%), then the help text, then message 21, and arms
    ''' boolMoreHelp. A second F1 in a row speaks message intMoreID instead. F2 with no modifier
    ''' speaks message 1, and F7 speaks the mnemonic without its ampersands.
    ''' </summary>
    Public Sub HandleHelpKeyDown(ByRef KeyCode As Short, ByRef Shift As Short, ByRef strHelp As String, ByRef strMnemonic As String, ByRef intMoreID As Short)
        Dim strMessage As String
        Dim strMsg As String
        Dim strFunction As String
        Dim intMsgIdx As Short

        If KeyCode = Keys.F1 Then
            If boolMoreHelp Then
                strMsg = GetMessage(intMoreID)
                SpeakMessage(strMsg)
                boolMoreHelp = False
            Else
                strMessage = ""
                If Len(strMnemonic) <> 0 Then
                    intMsgIdx = 20
                    strMessage = Replace(GetMessage(intMsgIdx), "%%", SetMnemonic(strMnemonic)) & " "
                End If
                intMsgIdx = 21
                strMessage = strMessage & strHelp & " " & GetMessage(intMsgIdx)
                SpeakMessage(strMessage)
                boolMoreHelp = True
            End If
        Else
            boolMoreHelp = False
        End If
        If KeyCode = Keys.F2 Then
            ' Shift holds all modifiers, so F2 with Ctrl or Alt also repeats the last message.
            If Shift = 0 Then

                intMsgIdx = 1
                strFunction = GetMessage(intMsgIdx)
                SpeakMessage(strFunction)
            Else
                SpeakMessage(strLastMessage)
            End If
        End If
        If KeyCode = Keys.F7 Then
            strFunction = StripAmper(strMnemonic)
            SpeakMessage(strFunction)
        End If
    End Sub
    Private Sub loudListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short, Shift As Short
        Dim strK As String
        Dim intMsgIdx As Short
        KeyCode = e.KeyCode
        ' Keys.Shift, Control and Alt are &H10000, &H20000 and &H40000, so this gives 1, 2 and 4
        ' and their sums; Ctrl+Shift gives 3.
        Shift = e.KeyData \ &H10000
        ' Clears any earlier target, so only this keystroke can set one.
        intLboxIdx = -1
        boolShiftDown = Shift And 1
        ' Help keys run before the empty-list check, so they work on an empty list. intMoreID is
        ' message 2.
        HandleHelpKeyDown(KeyCode, Shift, strHelp, strMnemonic, 2)
        Dim strText As String
        If Items.Count = 0 Or FocusedItem Is Nothing Then
            Exit Sub
        End If
        ' Space moves to the next item, or wraps to the first when Circular is set. At the end of
        ' a non-circular list it speaks message 10. Setting KeyCode to 0 stops the paging and
        ' letter branches below from matching.
        If KeyCode = Keys.Space And Shift = 0 Then
            If FocusedItem.Index + 1 < Items.Count Then
                FocusedItem = Items(FocusedItem.Index + 1)
            ElseIf boolCircular Then
                FocusedItem = Items(0)
            Else
                intMsgIdx = 10
                strText = GetMessage(intMsgIdx)
                SpeakMessage(strText)
            End If
            KeyCode = 0
        ElseIf KeyCode = Keys.Down And FocusedItem.Index + 1 = Items.Count Then
            If boolCircular Then
                FocusedItem = Items(0)
                e.Handled = True
            Else
                intMsgIdx = 10
                strText = GetMessage(intMsgIdx)
                SpeakMessage(strText)
            End If
            KeyCode = 0
        ElseIf KeyCode = Keys.Up And FocusedItem.Index = 0 Then
            If boolCircular Then
                FocusedItem = Items(Items.Count - 1)
                e.Handled = True
            Else
                intMsgIdx = 11
                strText = GetMessage(intMsgIdx)
                SpeakMessage(strText)
            End If
            KeyCode = 0
        ElseIf KeyCode = Keys.F7 Then
            strText = FocusedItem.Text
            SpeakMessage(strText)
            FocusedItem.Text = strText
            KeyCode = 0
        End If
        ' Paging only sets a target, which SelectedIndexChanged then applies. The target is
        ' clamped to the list: index 95 of 100 items gives 99, and index 4 with PageUp gives 0.
        If KeyCode = Keys.PageDown Then
            intLboxIdx = FocusedItem.Index + 10
            If intLboxIdx >= Items.Count Then
                intLboxIdx = Items.Count - 1
            End If
        ElseIf KeyCode = Keys.PageUp Then
            intLboxIdx = FocusedItem.Index - 10
            If intLboxIdx < 0 Then
                intLboxIdx = 0
            End If
        ElseIf KeyCode >= Keys.A And KeyCode <= Keys.Z Then

            'Alphabetic char
            strK = Chr(KeyCode)
            Dim intLoop As Short
            ' Searches forward from the item after the focus, wrapping past the end, for an item
            ' whose first letter in upper case matches the key. With Apple, Banana, Cherry,
            ' Avocado and the focus on 0, pressing A stops at 3. With no match the loop comes back
            ' to the current index, so the item is simply announced again.
            intLoop = FocusedItem.Index + 1
            If intLoop = Items.Count Then intLoop = 0

            Do Until intLoop = FocusedItem.Index
                If UCase(Microsoft.VisualBasic.Left(Items(intLoop).Text, 1)) = strK Then Exit Do
                intLoop = intLoop + 1
                If intLoop = Items.Count Then
                    intLoop = 0
                    If intLoop > FocusedItem.Index Then Exit Do
                End If
            Loop
            intLboxIdx = (intLoop)


        End If
    End Sub
    ''' <summary>
    ''' Needs objVoice and does nothing without it. The first loop folds each run of backslashes
    ''' into one, so "a\\\b" becomes "a\b". boolLCFound starts True and turns False on any lowercase
    ''' letter, so it means "no lowercase seen".
    ''' </summary>
    Overloads Sub SpellString(ByRef strWord As String, ByRef boolUseMnemonic As Boolean)
        Dim intStrLen As Short
        Dim intLoop As Short

        If objVoice Is Nothing Then
            Exit Sub
        End If

        intStrLen = Len(strWord)
        Dim strOut As String
        Dim strC As String
        strOut = ""
        Dim boolEscaped As Boolean
        Dim boolLCFound As Boolean
        Dim boolCapWordFound As Boolean
        boolEscaped = False
        boolLCFound = True
        boolCapWordFound = False
        For intLoop = 1 To intStrLen
            strC = Mid(strWord, intLoop, 1)
            If Asc(strC) >= 97 And Asc(strC) <= 122 Then
                boolCapWordFound = True
                boolLCFound = False
            ElseIf Asc(strC) >= 65 And Asc(strC) <= 90 Then
                boolCapWordFound = True
            End If

            If strC <> "\" Then boolEscaped = False
            If boolEscaped = False Then
                strOut = strOut & strC
                If strC = "\" Then boolEscaped = True
            End If
        Next
        Dim strAnnounce As String
        ' If there are letters and all of them are uppercase, message 40 is placed before the
        ' spelling.
        If boolCapWordFound And boolLCFound Then
            strAnnounce = GetMessage(40) & " "
        Else
            strAnnounce = ""
        End If
        intStrLen = Len(strOut)
        ' Mixed or lowercase words are spelled one character at a time, with message 41 before
        ' each capital. For "McD" that is message 41 with M, then c, then message 41 with D. Words
        ' in all capitals, and strings with no letters, are spelled in a single call.
        If Not boolLCFound And boolCapWordFound Then
            For intLoop = 1 To intStrLen
                strC = Mid(strOut, intLoop, 1)
                If Asc(strC) >= 65 And Asc(strC) <= 90 Then
                    strAnnounce = strAnnounce & GetMessage(41) & " "
                End If
                If boolUseMnemonic Then
                    strAnnounce = strAnnounce & objVoice.PhoneticSpelling(strC)
                Else
                    strAnnounce = strAnnounce & objVoice.Spelling(strC)
                End If
                strAnnounce = strAnnounce + " "

            Next
        Else
            If boolUseMnemonic Then
                strAnnounce = strAnnounce & objVoice.PhoneticSpelling(strOut)
            Else
                strAnnounce = strAnnounce & objVoice.Spelling(strOut)
            End If
        End If

        ' Speaks the word as given, backslashes included, followed by its spelling.
        SpeakMessage(strWord & " " & strAnnounce)

    End Sub
    Private Sub loudListView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short
        Dim strText As String
        KeyAscii = Asc(e.KeyChar)
        ' Spelling is phonetic when Shift was held on the KeyDown that came before this key press.
        If KeyAscii = intAscSpell Then
            strText = FocusedItem.Text
            SpellString(strText, boolShiftDown)
            FocusedItem.Text = strText
            KeyAscii = 0
        ElseIf KeyAscii = intAscSaySelection Then
            strText = FocusedItem.Text
            SpeakMessage(strText)
            FocusedItem.Text = strText
            KeyAscii = 0
        End If
        ' When an action ran, the character is replaced by Chr(0) and marked handled, so it is not
        ' passed on.
        If KeyAscii <> Asc(e.KeyChar) Then e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True

    End Sub
    Overloads Sub ShutUp()
        If Not objReferee Is Nothing Then
            objReferee.ShutUp()
        End If
    End Sub
    ''' <summary>
    ''' Stops speech when the focus leaves.
    ''' </summary>
    Private Sub loudListView_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ShutUp()
    End Sub
    ''' <summary>
    ''' Items and arrStrMsg must change together. Before adding, the array grows to one entry more
    ''' than Items. For an insert, messages are shifted up from the end down to index. For example,
    ''' inserting at 1 into three items copies 2 to 3 and then 1 to 2, and stores the new message at
    ''' 1.
    ''' </summary>
    Sub AddItem(ByRef strItem As String, ByRef strMessage As String, Optional ByRef index As Integer = -1)
        Dim intLoop As Short
        ReDim Preserve arrStrMsg(Items.Count)
        If index = -1 Then
            Items.Add(strItem)
            arrStrMsg(Items.Count - 1) = strMessage
            Exit Sub
        End If
        Items.Insert(index, strItem)
        For intLoop = Items.Count - 2 To index Step -1
            arrStrMsg(intLoop + 1) = arrStrMsg(intLoop)
        Next
        arrStrMsg(index) = strMessage
    End Sub
End Class
