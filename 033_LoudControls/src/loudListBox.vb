Imports TTSLib
Imports System.Runtime.InteropServices
Public Class LoudListBox

#Region "Properties"
    ''' <summary>
    ''' The change events carry no arguments, so handlers read the property back. Every setter
    ''' raises its event on each assignment, even when the value is unchanged.
    ''' </summary>
    Public Delegate Sub CircularChangeEventHandler()
    Public Delegate Sub QuiescentChangeEventHandler()
    Public Delegate Sub MsgBaseChangeEventHandler()
    Public Delegate Sub ListPosActChangeEventHandler()
    Public Delegate Sub ListPosStrChangeEventHandler()
    Public Delegate Sub AnnouncementChangeEventHandler()
    Public Delegate Sub AnnounceNilChangeEventHandler()
    Public Delegate Sub HelpStringChangeEventHandler()
    Public Delegate Sub MnemonicChangeEventHandler()

    Public Event HelpStringChange As HelpStringChangeEventHandler
    Public Event MnemonicChange As MnemonicChangeEventHandler
    Public Event CircularChange As CircularChangeEventHandler
    Public Event QuiescentChange As QuiescentChangeEventHandler
    Public Event MsgBaseChange As MsgBaseChangeEventHandler
    Public Event ListPosActChange As ListPosActChangeEventHandler
    Public Event ListPosStrChange As ListPosStrChangeEventHandler
    Public Event AnnouncementChange As AnnouncementChangeEventHandler
    Public Event AnnounceNilChange As AnnounceNilChangeEventHandler

    Public Property HelpString() As String
        '****************************************************************************************
        'Description:
        '   Set/Get the help string (Everything after the mnemonic.
        'History:
        ' 05-10-2012
        '   - Handled as Property with an event to socialize the change.
        '*****************************************************************************************
        Get
            HelpString = strHelp
        End Get
        Set(ByVal value As String)
            strHelp = value
            RaiseEvent HelpStringChange()
        End Set
    End Property

    Public Property Mnemonic() As String
        '************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Fired MnemonicChange() event to synchronize the ..
        '*************************************************************************************************
        Get
            Mnemonic = strMnemonic
        End Get
        Set(ByVal value As String)
            strMnemonic = value
            RaiseEvent MnemonicChange()
        End Set
    End Property
    ''' <summary>
    ''' Controls wrapping for Space, Down and Up at the ends of the list.
    ''' </summary>
    Public Property Circular() As Boolean
        '*************************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Fired the CircularChange() event to synchronize the .
        '*************************************************************************************************************
        Get
            Circular = boolCircular
        End Get
        Set(ByVal value As Boolean)
            boolCircular = value
            RaiseEvent CircularChange()
        End Set
    End Property
    ''' <summary>
    ''' True mutes selection reports and the entry message, but not key responses.
    ''' InitializeComponent sets it True.
    ''' </summary>
    Public Property Quiescent() As Boolean
        '*************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Fired the QuiescentChange() event to synchronize the ..
        '*************************************************************************************************
        Get
            Quiescent = boolIgnoreChanges
        End Get
        Set(ByVal value As Boolean)
            boolIgnoreChanges = value
            RaiseEvent QuiescentChange()
        End Set
    End Property

    ''' <summary>
    ''' Offset added to every message ID in GetMessage.
    ''' </summary>
    Public Property MsgBase() As Short
        '*************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Fired the MsgBaseChange() event to synchronize the ..
        '*************************************************************************************************
        Get
            MsgBase = intMsgBase
        End Get
        Set(ByVal value As Short)
            intMsgBase = value
            RaiseEvent MsgBaseChange()
        End Set
    End Property

    ''' <summary>
    ''' A non-zero value appends the position to each report.
    ''' </summary>
    Public Property ListPosAct() As Short
        '*************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Fired the ListPosActChange() event to synchronize the ..
        '*************************************************************************************************
        Get
            ListPosAct = intListPosAct
        End Get
        Set(ByVal value As Short)
            intListPosAct = value
            RaiseEvent ListPosActChange()
        End Set
    End Property
    ''' <summary>
    ''' Template whose first "%%" takes the 1-based position and whose second takes the item count.
    ''' </summary>
    Public Property ListPosStr() As String
        '*************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Fired the ListPosStrChange() event to synchronize the ..
        '*************************************************************************************************
        Get
            ListPosStr = strListPosMsg
        End Get
        Set(ByVal value As String)
            strListPosMsg = value
            RaiseEvent ListPosStrChange()
        End Set
    End Property

    Public Property Announcement() As String
        '*****************************************************************************************************
        'Sets or gets a message identifier for an entry phrase to be issued upon setting focus to the
        'LoudListBox.
        'History:
        ' 05-10-2012
        '   - Made property and fired the AnnouncementChange() event to synchronize the ..
        '*****************************************************************************************************
        Get
            Announcement = strAnnouncement
        End Get
        Set(ByVal value As String)
            strAnnouncement = value
            RaiseEvent AnnouncementChange()
        End Set
    End Property

    Public Property AnnounceNil() As String
        '*****************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Made property and fired the AnnounceNilChange() event to synchronize the ..
        'Remarks:
        '   We did not inherit "List" from standard list box since this modified list must return information
        'that depends on context sensitive information managed in this class.
        '*****************************************************************************************************
        Get
            AnnounceNil = strAnnounceNil
        End Get
        Set(ByVal value As String)
            strAnnounceNil = value
            RaiseEvent AnnounceNilChange()
        End Set
    End Property

#Region "private member data"
    Private boolCircular As Boolean = False
    Private boolIgnoreChanges As Boolean
    Private intLboxIdx As Short = -1
    ''' <summary>
    ''' True between a first F1 and the next key.
    ''' </summary>
    Public boolMoreHelp As Boolean
    Private boolShiftDown As Boolean
    Private intAscSpell As Short
    Private intAscSaySelection As Short

    ''' <summary>
    ''' Public field; assigning it directly skips MsgBaseChange.
    ''' </summary>
    Public intMsgBase As Short
    Private strListPosMsg As String
    Private intListPosAct As Short

    Private strHelp As String
    Private strMnemonic As String
    Private arrStrMsg() As String
    Private strAnnouncement As String
    Private strAnnounceNil As String


#End Region

#End Region

#Region "Methods"
    Public Sub SetReferee(ByRef objRef As RefereedVoice)
        '****************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Parameterized ..
        '****************************************************************************************************
        objReferee = objRef
    End Sub

    Public Sub SetVoice(ByRef objV As voice)
        '****************************************************************************************************
        'History:
        ' 05-10-2012
        '   - Parameterized ..
        '****************************************************************************************************
        objVoice = objV
    End Sub

    Public Sub SpeakMessage(ByRef strMsg As String)

        '*********************************************************************************************
        'Description:
        '   Speak a msg
        'Parameters:
        '   strMsg - Message to be spoken.
        'Returns:
        '   None
        'History:
        '   05-10-2012
        '       - Parameterized ..
        'CalledBy:
        '   htmlNavigate.SayList, loudMessageBox.SayMsg, loudMessageBox.Timer1_Tick,
        '   loudMessageBox.cmdB1_Click, loudMenu.SpeakMessageOH
        'CallsTo:
        '   None
        'Remarks:
        '   This method used to be called SayString, but the name was changed to avoid confusion
        'with the string function found in the microsoft.vbasic.strings library
        '*********************************************************************************************

        If objReferee Is Nothing = False Then
            ' strLastMessage changes only when a referee exists, so Shift+F2 repeats the last
            ' message actually sent.
            objReferee.Speak(strMsg)
            strLastMessage = strMsg
        End If
    End Sub

    Public Sub QueueMessage(ByRef strMsg As String)

        '*********************************************************************************************
        'Description:
        '   Drop a message on the stream
        'Parameters:
        '   strMsg - Message to be spoken.
        'Returns:
        '   None
        'History:
        '   05-10-2012
        '       - Parameterized ..
        'CalledBy:
        '   htmlNavigate.SayList, loudMessageBox.SayMsg, loudMessageBox.Timer1_Tick,
        '   loudMessageBox.cmdB1_Click, loudMenu.SpeakMessageOH
        'CallsTo:
        '   None
        '*********************************************************************************************

        If objReferee Is Nothing = False Then
            objReferee.Queue(strMsg)
            strLastMessage = strMsg
        End If
    End Sub

    ''' <summary>
    ''' The parameter hides the field, so this silences whichever voice is passed in, which need not
    ''' be this control's. The parameterless overload silences this control's own.
    ''' </summary>
    Public Sub ShutUp(ByRef objReferee As RefereedVoice)

        'Description:
        '   Shut the speech up!
        'Parameters:
        '   objReferee - The refereed voice to be silenced.
        'Returns:
        '   None
        'History:
        '   05-10-2012
        '       - Parameterized ..
        'CalledBy:
        '   globalData.GlobalEphemeris_KeyDown, globalData.GlobalGeoc_KeyDown,
        '   globalEphemeris.showMessage, globalGeoc.showMessage, globalProf.showMessage,
        '   globalPhotoStarFrom.showMessage, globalDataCommon.Keypad_KeyDown,
        '   loudMenu.getNewMessage, loudMenuCmdBtn.getNewMessage, loudMenuListBox.getNewMessage
        '   loudMessageBoxCore.getMessage, loudMessageBoxCore.loudMessageBoxCore_Resize,
        '   loudMenu.showHelpMessage, htmlNavigate.SayNext, htmlNavigate.WebBrowser1_NavigationComplete,
        '   htmlNavigate.WebBrowser1_DocumentCompleteEvent, htmlNavigate.speakHTMLText,
        '   loudMessageBox.Timer1_Tick, loudMessageBox.loudMessageBox_KeyPress,
        '   loudMessageBox.cmdB1_Click, loudListBox.lboxCore_KeyPress,
        '   loudListBox.lboxCore_LostFocus, loudListBox.handleHelpKeyDown,
        '   loudPicStrip.selectReset, loudPicStrip.SetReferee
        'CallsTo:
        '   TTSLib.RefereedVoice.ShutUp()
        '*********************************************************************************************
        If objReferee Is Nothing = False Then
            objReferee.ShutUp()
        End If
    End Sub

    Public Function InsertAtWildCard(ByRef strMsg As String, ByVal ParamArray strVals() As String) As String

        'Description:
        '   An array of strings is sent in to replace wild cards (%%) in strMsg, one wild card
        'for each string in order.
        'Parameters:
        '   strMsg
        '   strVals()
        'Returns:
        '   strSrc - The modified message.
        'History:
        '   05-10-2012
        '       - Parameterized ..
        'CalledBy:
        '   globalArrays.buildMessage, globalData.GetCurrSelIdx loudMessageBox.cmdB1_Click,
        '   htmlNavigate.SayList, loudMenu.showHelpMessage loudPicStrip.selectReset, loudPicStrip.SetPos,
        'Remarks:
        '   This new code replaces the disagreeable code that has been stuck in for the sake of
        'legacy compatibility in a new vb.net world.
        '******************************************************************************************
        Dim strSrc, strWild As String

        strSrc = strMsg
        ' Each value fills the first "%%" still left, searching from the start each time. "Item %%
        ' of %%" with "3" and "12" gives "Item 3 of 12". Unused wildcards remain, surplus values
        ' are dropped, and a value that itself contains "%%" is filled by the next value.
        For Each strWild In strVals
            strSrc = Replace(strSrc, "%%", strWild, 1, 1, vbBinaryCompare)
        Next
        Return strSrc
    End Function

    Public Function isDigit(ByRef strC As String) As Boolean
        '**************************************************************************************
        'Description:
        '   Return true if string is a digit character
        'Parameters:
        '   strC - Potentially digit symbol.
        'Returns:
        '   isDigit - False if not a digit.
        'History:
        ' 10/2/2001 - Parameterized.
        '*************************************************************************************
        Dim boolIsDigit As Boolean = False 'Worst case assumption

        ' Compares whole strings lexically, so it is meant for a single character; "" gives False.
        If strC >= "0" And strC <= "9" Then
            boolIsDigit = True
        End If
        Return boolIsDigit
    End Function

    Public Function isAlpha(ByRef strC As String) As Boolean
        '**************************************************************************************
        'Description:
        '   Returns true if alphamnumeric string passed in, false if string is
        'some other symbol or information character.
        'Parameters:
        '   strC - Any string.
        'Returns:
        '   isAlpha - False if some other non-alphamnumeric string is passed in or
        'if no parameter is passed in.
        'History:
        ' 10/2/2001 - Parameterized.
        '*************************************************************************************
        Dim boolIsAlpha As Boolean = True
        Dim intAsc As Short
        If strC >= "A" And strC <= "Z" Then
            Return boolIsAlpha
        End If
        If strC >= "a" And strC <= "z" Then
            Return boolIsAlpha
        End If
        ' Checked before Asc, which throws on an empty string.
        If Len(strC) = 0 Then
            boolIsAlpha = False
            Return boolIsAlpha
        End If
        ' Asc reads only the first character. Codes 128 to 154 and 160 to 165 count as letters.
        ' Other codes from 128 up do not, and neither does anything below 128 except A to Z and a
        ' to z.
        intAsc = Asc(strC)
        If (intAsc < 128) Then
            boolIsAlpha = False
            Return boolIsAlpha
        End If
        If (intAsc < 155) Then
            Return boolIsAlpha
        End If
        If (intAsc >= 160 And intAsc <= 165) Then
            Return boolIsAlpha
        End If
        boolIsAlpha = False
        Return boolIsAlpha
    End Function
    Public Function AddSeparator(ByRef strMsg As String,
                                 Optional ByRef strSep As String = ",") As String
        '**************************************************************************************
        'Description:
        '   Add a separator (comma) and a space.
        'Parameters:
        '   strMsg - The message as it stands.
        '   strSep - The separator string. [optional]
        'Returns:
        '   strMsg - The message with separator added.
        'Called by:
        '   LstBoxReport, loudListBox_Enter
        'History:
        ' 10/2/2001 - Parameterized
        '*************************************************************************************
        Dim strT As String
        If Len(strMsg) = 0 Then
            Return strMsg
        End If
        strT = Strings.Right(strMsg, 1)
        ' Only a trailing letter or digit gets strSep; after punctuation or a space, only a space
        ' is added. "Apple" gives "Apple, ", "Apple." gives "Apple. ", and "" stays "", so no
        ' separator leads a message.
        If isAlpha(strT) = False And isDigit(strT) = False Then
            Return strMsg & " "
        End If
        Return strMsg & strSep & " "
    End Function

#Region "Form specific data"
    Private Sub LstBoxReport()
        '**************************************************************************************
        'Description:
        '   Report the list box position coupled with the item the new position.
        'Parameters:
        '   None
        'Returns:
        '   None
        'CalledBy:
        '   loudListBox_SelectedIndexChanged
        'CallsTo:
        '   AddSeparator, InsertAtWildCard, SpeakMessage
        'History:
        ' 10/3/2001 - Paramterized
        '*************************************************************************************
        Dim strT As String

        ' Selection changes speak the item's display text, while entering the control speaks its
        ' AddItem message.
        strT = Me.Items(Me.SelectedIndex).ToString

        ' A non-zero ListPosAct appends ListPosStr filled with the 1-based position and the item
        ' count. Template "item %% of %%" on the third of 12 items gives "Cherry, item 3 of 12".
        If intListPosAct <> ACT_SILENCE Then
            strT = AddSeparator(strT) + InsertAtWildCard(strListPosMsg, CType((Me.SelectedIndex + 1), String), CType((Me.Items.Count), String))
        End If
        SpeakMessage(strT)
    End Sub

    Private Sub loudListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Me.SelectedIndexChanged
        '***************************************************************************************************
        'Description:
        '   Reports the index of an item chosen with the up or down arrow keys.
        'Parameters:
        '   sender, e - Standard changed event arguments.
        'Returns:
        '   None
        'Calls to:
        '   LstBoxReport
        'History:
        ' 10/2/2001 - Parameterized.
        '          7/17/2002 - Made sure that intLBoxIdx is recognized as a filter for the various events
        '       because when pressing the up or down keys this should override the event. See remarks
        '       on alignment when using up and down arrow keys.
        ' 10/10/2002
        '  Checked with ODL source to make sure it's the same.
        '******************************************************************************************************
        ' A cleared selection (index -1) has no item to report.
        If boolIgnoreChanges = True Or SelectedIndex = -1 Then Exit Sub
        ' The base ListBox moves the selection by its own rules for PageUp, PageDown and letter
        ' keys. When it lands somewhere other than the index computed in KeyDown, this overrides
        ' it. Setting SelectedIndex raises this event again; on that pass the indices match, so
        ' the item is reported there, and the target is then cleared.
        If intLboxIdx <> -1 And intLboxIdx <> SelectedIndex Then
            If intLboxIdx < Items.Count Then
                SelectedIndex = intLboxIdx
            End If
            intLboxIdx = -1
            Exit Sub
        End If

        LstBoxReport()

    End Sub

    Private Sub loudListBox_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        '******************************************************************************************************
        'Description:
        '   Enter event. When entering the control an announcement is made.
        'Parameters:
        '   sender, e - Standard event arguments.
        'Returns:
        '   None
        'History:
        ' 10/2/2001 - Parameterized.
        '          7/17/2002 - Changed "Focus" into "Enter" event because focus is obsolete control
        '                   in .NET.
        '******************************************************************************************************
        Dim strT As String

        ' Cleared before the Quiescent check, so an F1 armed before focus left does not carry into
        ' the next visit.
        boolMoreHelp = False
        If boolIgnoreChanges = True Then Exit Sub
        If SelectedIndex < 0 Then Exit Sub
        ' Every item must have been added through AddItem, which keeps arrStrMsg parallel to
        ' Items.
        strT = arrStrMsg(SelectedIndex)
        If intListPosAct <> ACT_SILENCE Then
            strT = AddSeparator(strT) + InsertAtWildCard(strListPosMsg, CType((Me.SelectedIndex + 1), String), CType((Me.Items.Count), String))
        End If
        QueueMessage(strT)
    End Sub

    ''' <summary>
    ''' Looks up the resource named "str" followed by intMsgID + MsgBase in decimal. Example: ID 21
    ''' with MsgBase 100 reads "str121". The default lookup is case-sensitive, so the prefix must
    ''' match the resource names exactly. The sum uses Short arithmetic and throws OverflowException
    ''' past 32767. A missing name returns Nothing.
    ''' </summary>
    Public Function GetMessage(ByRef intMsgID As Short) As String

        '**************************************************************************************************
        'Description:
        '   Get a message by its resource manager string identification.
        'Parameters:
        '   intMsgID - Message identifier.
        'Returns:
        '   GetMessage - The message returned from resource manager.
        'Remarks:
        '   This should have been done more fruitfully than this, but isn't because we do not want to
        'lose 'str prefix identification step.
        ' All message identifications are expected to be lower case.
        'Called By:
        '   globalArrays.buildMenu, globalArrays.buildMessage, globalData.doKeyDownHandling,
        '   globalData.ShowMessageBox, globalGeoc.NearestPulse, globalGeoc.showMessage,
        '   globalProfview.ShowMessage, globalData.GetCurrSelIdx, htmlNavigate.SayList,
        '   htmlNavigate.sayPageCount, htmlNavigate.handleKeyDown, httpNavigate.SayDocHdr,
        '   httpNavigate.musePrint, loudPicStrip.SetMsg, loudListBox.InitListBox,
        '   loudListBox.Msg, LoadMsgBoxSet, ..
        'CallsTo:
        '   None
        'History:
        '  10/5/2003 - Fixed int type to Short to match library.
        '***************************************************************************************************
        Return My.Resources.ResourceManager.GetString("str" & CStr(intMsgID + intMsgBase))
    End Function

    Public Function StripAmper(ByRef strIn As String) As String
        Dim strOut As String

        strOut = Replace(strIn, "&", "")
        Return strOut
    End Function

    Private Function SetMnemonic(ByRef strIn As String) As String
        'Purpose: Set mnemonic by searching for & character mnnemonic signifier.
        'Called by: HandleHelpKeyDown
        'Return: A character from the input string identified with the menmonic key.
        'Function calls: None
        'History: October 3, 2001 parameterized.
        'Note:
        '       - 2nd parameter dropped from original.
        '       - Used to be called GetKey.


        Dim strT As String
        Dim intP As Short

        ' Only the first "&" counts, and the character after it is returned: "Sa&ve" gives "v".
        ' Without "&" the first character is returned. An empty input or a trailing "&" gives "".
        intP = InStr(strIn, "&")
        If intP = 0 Then
            strT = Strings.Left(strIn, 1)
        Else
            strT = Mid(strIn, intP + 1, 1)
        End If
        Return strT

    End Function
    ''' <summary>
    ''' The strHelp and strMnemonic parameters hide the fields of the same name, so other controls
    ''' can pass their own strings. The more-help toggle is still this instance's boolMoreHelp.
    ''' </summary>
    Public Sub HandleHelpKeyDown(ByRef KeyCode As Short,
                                 ByRef Shift As Short,
                                 ByRef strHelp As String,
                                 ByRef strMnemonic As String,
                                 ByRef intMoreID As Short)

        'Purpose:
        '   Handle all help related key actions for objects that do not inherit
        ' from this object.
        'Called by: keyDown event for form specific objects menu listbox, listView menu
        '   List view, and loudMessageBox core.
        'Calls: SetMnemonic, GetMessage, SpeakMessage, StripAmper.
        'Parameters:
        '   KeyCode - KeyCode parameter from keydown.
        '   Shift - Modifier state from keydown, zero if no modifier is down.
        '   strHelp - The help string.
        '   strMnemonic - The mnemonic string.
        '   intMoreID - Message identifier of the more help message.
        'Generate: The help audio information.
        'Synonym: Encapsulation of handleHelpKeyDown

        'Note: The old MuseOS string concatenation which, used to troll for string matches
        '       intHlpID has been temporarily modified for the the sake of .net conversion.
        'Modification history:
        ' 10/3/2001 -Parameterized.
        '              9/27/03 to use resource manager dictionary rather
        '                   than string array.

        Const intHelp As Short = 112

        'F1 toggles less/more help.

        Dim strTmpOut, strT As String
        Const intWaveoptShift As Short = 113
        Const intRepeat As Short = 118

        ' F1 alternates. The first press speaks the mnemonic hint, the help string and message 21,
        ' and arms more help. A second F1 in a row speaks the intMoreID message. Any other key
        ' disarms it, so more help is reached only by two consecutive F1 presses.
        If KeyCode = intHelp Then
            If boolMoreHelp Then
                strT = GetMessage(intMoreID)
                SpeakMessage(strT)
                boolMoreHelp = False
            Else 'Bug fix 9/13/2012 Old code was inverted
                strTmpOut = ""
                If Len(strMnemonic) <> 0 Then 'Write help key binding.
                    ' Every "%%" in message 20 receives the mnemonic character. This is skipped
                    ' when there is no mnemonic.
                    strTmpOut = Replace(GetMessage(20), "%%", SetMnemonic(strMnemonic)) + " " '20:"Press % for more choices or other options. "
                End If
                strTmpOut = strTmpOut + strHelp + " " + GetMessage(21) '21: "Press F1 "
                SpeakMessage(strTmpOut)
                boolMoreHelp = True
            End If
        Else 'Issues for any other key keydown string - Never show more help by
            'pressing other keys.

            boolMoreHelp = False
        End If


        'F2, Shift F2
        If KeyCode = intWaveoptShift Then
            ' Shift holds the full modifier value, so Control or Alt with F2 also repeats the last
            ' message. Plain F2 speaks message 1, which then becomes the last message.
            If Shift = 0 Then
                strT = GetMessage(1) '1:"press %  for more choicies or other action"
                SpeakMessage(strT)
            Else
                SpeakMessage(strLastMessage)
            End If
        End If

        'F7
        If KeyCode = intRepeat Then
            strT = StripAmper(strMnemonic)
            SpeakMessage(strT)
        End If
    End Sub
#End Region

    Private Sub loudListBox_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '*************************************************************************************************
        'Description:
        '   Respond to a keydown event.
        'Parameters:
        '   sender, e - Standard key event arguments.
        'Returns:
        '   None
        'Emulates:
        '   MLB_KeyDown
        'Calls to:
        '   HandleHelpKeyDown, GetMessage, SpeakMessage
        ' 10/3/2001 - Parameterized.
        ' 5/9/2012 - A keydown event that is not handled here is raised to the parent.
        '*************************************************************************************************

        Dim KeyCode As Short = e.KeyCode
        ' Modifier bits sit above the key code in KeyData (Shift &H10000, Control &H20000, Alt
        ' &H40000). Dividing by &H10000 gives 1 for Shift, 2 for Control and 4 for Alt, summed
        ' when combined, and zero when no modifier is down. Example: Shift+F2 gives 1.
        Dim shiftDown As Short = e.KeyData \ &H10000
        Dim intMoreID As Short = 2

        ' intLboxIdx holds the target index for PageUp, PageDown and letter keys. It is cleared on
        ' every key so that a target left by an earlier key never redirects a later selection
        ' change.
        intLboxIdx = -1
        ' Kept for the KeyPress handler, whose arguments carry no modifier state. Only the Shift
        ' bit counts here.
        boolShiftDown = ((shiftDown And 1) <> 0)
        ' F1, F2 and F7 are handled here before anything else. F7 is also handled below, so it
        ' speaks the mnemonic first and then the selected item.
        HandleHelpKeyDown(KeyCode, shiftDown, strHelp, strMnemonic, intMoreID) 'Look for help in all its forms.
        ' Because help keys are handled above, they still speak on an empty list. Nothing is
        ' raised to the parent for an empty list.
        If Items.Count = 0 Then Exit Sub
        If KeyCode = Keys.Space And shiftDown = 0 Then
            ' Space steps like Down. At the last item it wraps to the first only when Circular is
            ' True; otherwise message 10 is spoken.
            If SelectedIndex + 1 < Items.Count Then
                SelectedIndex = SelectedIndex + 1
            Else
                If boolCircular = True Then
                    SelectedIndex = 0
                Else
                    Dim strT As String

                    intMoreID = 10
                    strT = GetMessage(intMoreID) '10
                    SpeakMessage(strT)
                End If
            End If
            ' A zero key code marks the key as consumed, so the custom KeyDown is not raised.
            ' e.Handled is not set, so the base ListBox still receives the key.
            KeyCode = 0
        ElseIf KeyCode = Keys.Down And _
            SelectedIndex + 1 = Items.Count Then
            If boolCircular = True Then
                SelectedIndex = 0
                e.Handled = True
            Else
                Dim strT As String

                intMoreID = 10
                strT = GetMessage(intMoreID) '10
                SpeakMessage(strT)
            End If
            KeyCode = 0
        ElseIf KeyCode = Keys.Up And SelectedIndex = 0 Then
            If boolCircular = True Then
                SelectedIndex = Items.Count - 1
                e.Handled = True
            Else
                Dim strT As String

                intMoreID = 11
                strT = GetMessage(intMoreID) '11
                SpeakMessage(strT)
            End If
            KeyCode = 0
        ElseIf KeyCode = Keys.F7 Then
            Dim strT As String

            ' Speaks the item's display text after HandleHelpKeyDown has already spoken the
            ' mnemonic.
            strT = Convert.ToString(Me.SelectedItem)
            SpeakMessage(strT)
            KeyCode = 0
        End If

        If KeyCode = Keys.PageDown Then
            ' Ten rows per page, clamped to the last item. Example: with 25 items and selection
            ' 20, the target 30 becomes 24.
            intLboxIdx = SelectedIndex + 10
            If intLboxIdx >= Items.Count Then intLboxIdx = Items.Count - 1
        ElseIf KeyCode = Keys.PageUp Then
            ' Clamped to the first item: from selection 3, the target -7 becomes 0.
            intLboxIdx = SelectedIndex - 10
            If intLboxIdx < 0 Then intLboxIdx = 0
        ElseIf KeyCode >= Keys.A And KeyCode <= Keys.Z Then
            Dim strT As String
            Dim idxSearch As Short

            ' Keys.A to Keys.Z equal the character codes of "A" to "Z", so this gives an uppercase
            ' letter. It is compared with the uppercased first character of each item.
            strT = Chr(KeyCode)
            idxSearch = SelectedIndex + 1
            If idxSearch = Items.Count Then idxSearch = 0
            ' Searches forward from the item after the selection, wraps to 0 and stops back at the
            ' selection, which is itself never tested. Example: with Apple, Banana, Cherry,
            ' Avocado and Apple selected, A lands on Avocado, and A again wraps to Apple. With no
            ' match, idxSearch ends on the selection and nothing moves.
            While idxSearch <> SelectedIndex
                If UCase(Strings.Left(Items.Item(idxSearch).ToString, 1)) = strT Then Exit While
                idxSearch += 1
                If idxSearch = Items.Count Then
                    idxSearch = 0
                    ' This is only true when nothing is selected (SelectedIndex = -1). idxSearch can
                    ' never equal -1, so without this test the search would not end. With no
                    ' selection and no match, the target becomes 0.
                    If idxSearch > SelectedIndex Then Exit While
                End If
            End While
            intLboxIdx = idxSearch
        End If
        'No drop through keys if we handled this key event.
        If KeyCode <> 0 Then RaiseEvent KeyDown(Me, New KeyDownEventArgs(KeyCode, shiftDown))
    End Sub

    ''' <summary>
    ''' Needs objVoice for the spellings and objReferee to speak; without objVoice it returns
    ''' silently. boolUseMnemonic selects PhoneticSpelling over Spelling.
    ''' </summary>
    Public Sub SpellString(ByRef strWord As String,
                           ByRef boolUseMnemonic As Boolean)

        'Description:
        '   Spell a string.
        'Parameters:
        '   strWord - A string to be spelled.
        '   boolUseMnemonic - Use mnemonic equivalents rather than recognized spelling.
        'Returns:
        '   None
        'Remarks:
        '   Expects caller to fix problem solving voice to the "current voice."
        'Has 2 speak actions:
        '   1) A "word" spoken as given.
        '   2) If a word is missing an uppercase letter, spell each letter in that word.

        '   Distill out the components
        'History:
        ' 10/4/2003 - Split out from keyPress event. Fixed wrong sort test.
        ' 05-10-2012 Changed SpeakWord to SpellString and more .. more detailed Description
        '*****************************************************************************************************
        If objVoice Is Nothing Then Exit Sub 'Global application flags that voice has been released.

        Dim c1 As String

        Dim strBuff As String
        Dim strMnemonicResponse As String
        Dim boolEscaped As Boolean
        Dim intCnt As Short
        Dim boolNoSound As Boolean
        Dim boolHasText As Boolean
        Dim intStop As Short

        intStop = Len(strWord)

        'Snd text without quotes and determine if there is sound.
        strBuff = ""
        boolEscaped = False
        boolNoSound = True
        boolHasText = False
        For intCnt = 1 To intStop
            c1 = Mid(strWord, intCnt, 1)
            If Asc(c1) >= Asc("a") And Asc(c1) <= Asc("z") Then
                boolHasText = True
                boolNoSound = False
            ElseIf Asc(c1) >= Asc("A") And Asc(c1) <= Asc("Z") Then
                boolHasText = True
            End If
            ' A backslash is kept, and backslashes directly after it are dropped. Any other
            ' character clears the flag and is kept, so "a\\\b" becomes "a\b". The letter tests
            ' above still see every character.
            If c1 <> "\" Then boolEscaped = False 'Ignore preceeding escapes.
            If boolEscaped = False Then
                strBuff = strBuff + c1 'Keep the character.
                If c1 = "\" Then boolEscaped = True 'Dump next character.
            End If
        Next intCnt

        ' A word with letters but no lowercase ones, such as "NASA", gets message 40 in front, and
        ' the whole buffer is spelled at once below.
        If boolHasText And boolNoSound Then
            strMnemonicResponse = GetMessage(40) + " " '40: "no sound"
        Else
            strMnemonicResponse = ""
        End If

        intStop = Len(strBuff)
        ' With any lowercase letter, each character is spelled in turn, with message 41 before
        ' each capital. Text without ASCII letters, such as "123", is spelled as a whole.
        If boolNoSound = False And boolHasText Then
            'Spell only capitalized characters.
            For intCnt = 1 To intStop
                c1 = Mid(strBuff, intCnt, 1)
                If Asc(c1) >= Asc("A") And Asc(c1) <= Asc("Z") Then
                    strMnemonicResponse = strMnemonicResponse +
                        GetMessage(41) + " " '41:"capital"
                End If
                If boolUseMnemonic Then
                    strMnemonicResponse = strMnemonicResponse &
                        objVoice.PhoneticSpelling(c1)
                Else
                    strMnemonicResponse = strMnemonicResponse &
                        objVoice.Spelling(c1)
                End If
                strMnemonicResponse = strMnemonicResponse + " "
            Next intCnt

        ElseIf boolUseMnemonic Then
            strMnemonicResponse = strMnemonicResponse & objVoice.PhoneticSpelling(strBuff)
        Else
            strMnemonicResponse = strMnemonicResponse & objVoice.Spelling(strBuff)
        End If

        ' The word as given, backslashes included, is spoken first, followed by the spelling.
        SpeakMessage(strWord + " " + strMnemonicResponse)

    End Sub

    Private Sub loudListBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        '************************************************************************************************
        'Description:
        '   Spells, issues picture names, named objects, etc.
        'Parameters:
        '   sender, e - Standard key press event arguments.
        'Returns:
        '   None
        '*****************************************************************************************************
        'Processes: Ascii character strings.
        'Returned values: None, but see Remarks Section about keyAscii argument.
        'Calls to: SpellString, SpeakMessage
        'Remarks: An assigned value of KeyAscii = 0 to cancel the keystroke.
        '       except for "Spell" keys but ssIndex value are used to interpret what
        '       the desired behavior of the computer should be.
        'History:
        '  10/4/2003 - Cleaned up. Purged legacy code.
        '*****************************************************************************************************

        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' intAscSpell and intAscSaySelection are set in InitializeComponent. Shift held at the
        ' preceding KeyDown selects phonetic spelling of the selected item's text.
        If KeyAscii = intAscSpell Then  'Spell & return on terminate (control key, enter key).
            Dim strItemText As String = Convert.ToString(Me.SelectedItem)
            SpellString(strItemText, boolShiftDown)
            KeyAscii = 0
        Else
            If KeyAscii = intAscSaySelection Then
                ' Active listboxes report the name of the object to be chosen.
                Dim strItemText As String = Convert.ToString(SelectedItem)
                SpeakMessage(strItemText) 'Quickly report the activity.
                KeyAscii = 0 ' Eat that key
            End If
        End If
        If KeyAscii <> 0 Then
            RaiseEvent KeyPress(Me, New KeyPressEventArgs(KeyAscii))
        End If
        ' Zeroing KeyChar and setting Handled keeps the base ListBox from acting on a consumed
        ' key. Other keys pass through unchanged and are also raised as the custom KeyPress.
        If KeyAscii <> Asc(e.KeyChar) Then e.KeyChar = Chr(KeyAscii)
        'No drop through keys if we handled this key event.
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Public Sub ShutUp()
        If objReferee Is Nothing = False Then objReferee.ShutUp()
    End Sub

    Private Sub loudListBox_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        ShutUp()
    End Sub

    Public Sub AddItem(ByRef strItem As String, ByRef strMessage As String,
                       Optional ByRef index As Integer = -1)
        ' *******************************************************************************************
        'Description:
        '   Add a list box item with an new menu message to repeat rather than the same thing
        ' each time.
        'Parameters:
        '   strItem - The printing selection, if index is > -1 and also > .items.Count - 1 then the
        'index is in between or on the last item.
        '   strMessage - The message that presumably is to be spoken.
        '   [optional] index - If less than 0 then it is to be last entry, if greater than .Items.cont
        ' it is to be in between items.
        'Returns:
        '   None
        'Remarks:
        ' The Add method might not be appropriate for the loudListBox object since increases but
        ' .Items.Add of vb.net imlements an ordered list integer referenced object.
        ' To pask every item would require something like the arrListBox(arrayListBox)
        ' object. We can punt and write a collection, but that may require work with
        ' collection (at some point may execute vb add).
        ' ******************************************************************************************
        ' Index of -1 indicates end of list)
        ' Otherwise the value indicates what index the item is placed in.

        Dim intIdx As Short
        ' Grows the array to Items.Count + 1 slots before the new item is placed, one more than
        ' the current items.
        ReDim Preserve arrStrMsg(0 To Items.Count)
        ' Only -1 appends. Other values go to Items.Insert, which throws for negatives or values
        ' past Count.
        If index = -1 Then
            ' With Sorted True the ListBox places added or inserted items in sort order, so
            ' arrStrMsg stays aligned only while Sorted is False.
            Items.Add(strItem)
            arrStrMsg(Items.Count - 1) = strMessage
        Else
            Items.Insert(index, strItem)
            ' Messages are shifted from the end down to index so none is overwritten before it is
            ' copied. With 4 items after inserting at 1, slot 2 moves to 3, then 1 to 2, and the
            ' new message goes in slot 1.
            For intIdx = Items.Count - 2 To index Step -1
                arrStrMsg(intIdx + 1) = arrStrMsg(intIdx)
            Next intIdx
            arrStrMsg(index) = strMessage
        End If

    End Sub

#End Region

#Region "Public data members"
    Public objReferee As RefereedVoice
    Public objVoice As voice
    Public strLastMessage As String

#End Region

#Region "Custom Event Definitions"
    <ProgId("KeyPressEventArgs_NET.KeyPressEventArgs")>
    Public NotInheritable Class KeyPressEventArgs
        Inherits EventArgs
        Public KeyAscii As Short

        Public Sub New(ByRef KeyAscii As Short)
            MyBase.New()
            Me.KeyAscii = KeyAscii
        End Sub

    End Class
    <ProgId("KeyDownEventArgs_NET.KeyDownEventArgs")>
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

    Public Delegate Sub KeyPressEventHandler(ByVal Sender As Object, ByVal e As KeyPressEventArgs)
    Public Delegate Sub KeyDownEventHandler(ByVal Sender As Object, ByVal e As KeyDownEventArgs)

    ''' <summary>
    ''' These hide the inherited KeyPress and KeyDown of the same name. Code holding a LoudListBox
    ''' reference gets the legacy KeyAscii, KeyCode and Shift values, and only for keys this class
    ''' did not consume. The handlers above reach the base events through MyBase.
    ''' </summary>
    Public Event KeyPress As KeyPressEventHandler
    Public Event KeyDown As KeyDownEventHandler


    Private Const ACT_SILENCE As Short = 0
#End Region

End Class
