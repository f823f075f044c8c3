Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports BabelizeCS

''' <summary>
''' General helpers: file handling, character tests, localized messages and spoken menu items.
''' </summary>
Module modUtlApp

#Region "FileIO"
    Public Function FileExists(ByRef strName As String) As Boolean
        Return File.Exists(strName)
    End Function

    Public Function FolderExists(ByRef strName As String) As Boolean
        Return Directory.Exists(strName)
    End Function

    ''' <summary>
    ''' Reads boolLogErrors and strTempDirPath. Each call appends one line to "Error Log.txt"
    ''' holding the time, the error class and the message in print zones.
    ''' </summary>
    Public Sub LogError(ByRef intErrClass As Short, ByRef strErrMsg As String)
        Dim intFile As Short
        ' Logging must never raise, so every failure here, such as a locked log file, is skipped
        ' silently.
        On Error Resume Next
        If boolLogErrors Then
            If Not FolderExists(strTempDirPath) Then
                MkDir(strTempDirPath)
            End If
            ' FreeFile picks a file number not in use, so this handle cannot clash with other open
            ' files.
            intFile = FreeFile()
            FileOpen(intFile, Path.Combine(strTempDirPath, "Error Log.txt"), OpenMode.Append)
            PrintLine(intFile, Now(), intErrClass, strErrMsg)
            FileClose(intFile)
        End If
    End Sub

    ''' <summary>
    ''' Any failure to delete, including a missing or locked file, is ignored.
    ''' </summary>
    Public Sub SafeKill(ByRef strFileName As String)
        On Error GoTo ERR_SafeKill
        Kill(strFileName)
        Exit Sub
ERR_SafeKill:
    End Sub

    ''' <summary>
    ''' When the calculator closes, brings back the main program's window, the first whose title
    ''' starts with strAppTitle. Nothing happens when no such window is open.
    ''' </summary>
    Public Sub RestoreApp(ByRef strAppTitle As String)
        On Error Resume Next
        For Each objProcess As Process In Process.GetProcesses()
            If objProcess.MainWindowTitle.StartsWith(strAppTitle) Then
                AppActivate(objProcess.Id)
                Exit Sub
            End If
        Next
    End Sub
#End Region

#Region "Text"
    ''' <summary>
    ''' "&amp;File" gives "F" and "Save &amp;As" gives "A". An ampersand in the last position is
    ''' skipped, so "Exit&amp;" and "Exit" both give "E". Empty input gives "".
    ''' </summary>
    Public Function GetMnemonic(ByRef strIn As String) As String
        'returns first letter after first ampersand in strIn, 
        'or empty string if none

        Dim intLen As Short
        Dim strC As String
        Dim intPos As Short

        intLen = Len(strIn)
        GetMnemonic = ""
        For intPos = 1 To intLen
            strC = Mid(strIn, intPos, 1)
            If strC = "&" Then
                If intPos < intLen Then
                    GetMnemonic = Mid(strIn, intPos + 1, 1)
                    Exit For
                End If
            End If
        Next intPos
        If Len(GetMnemonic) = 0 Then
            'if no '&', just return first char of Control.Text
            If intLen > 0 Then GetMnemonic = Left(strIn, 1)
        End If
    End Function

    ''' <summary>
    ''' CreateDirectory also creates missing parent folders and does nothing when the folder exists.
    ''' Other errors, such as access denied, reach the caller.
    ''' </summary>
    Public Sub SafeMkDir(ByRef strPath As String)
        Directory.CreateDirectory(strPath)
    End Sub

    ''' <summary>
    ''' True only when lowercasing changes the text. Digits, spaces and punctuation count as not
    ''' upper, and an empty string gives False.
    ''' </summary>
    Public Function IsUpper(ByRef strC As String) As Boolean

        If LCase(strC) = strC Then Return False
        Return True

    End Function

    ''' <summary>
    ''' Empty input gives False. Any digit or space also gives False, so "ABC" is True and "AB C" is
    ''' False.
    ''' </summary>
    Public Function IsAllUpper(ByRef strWord As String) As Boolean
        Dim strC As String
        Dim intLen As Short
        Dim intPos As Short

        intLen = Len(strWord)
        If intLen = 0 Then
            IsAllUpper = False
            Exit Function
        End If
        IsAllUpper = True
        For intPos = 1 To intLen
            strC = Mid(strWord, intPos, 1)
            If Not IsUpper(strC) Then
                IsAllUpper = False
                Exit For
            End If
        Next intPos
    End Function
#End Region

#Region "Babelize"

    ''' <summary>
    ''' The path is the application folder plus the short folder name that babel reads from the
    ''' registry for "Welnemex 3000".
    ''' </summary>
    Public Function GetLocalizedAssetsFolder() As String

        ' The localized assets live in a sub folder of the application folder,
        ' whose short name is read from the registry.
        Dim strFullHostFileName As String = My.Application.Info.DirectoryPath

        Dim strShortAppName As String = frmCTLApp.babel.GetLocalizationShortFolderNameFromRegistry("Welnemex 3000")
        Dim CurrentLocalizerFolderName As String = Path.Combine(strFullHostFileName, strShortAppName)

        ' Return the full path of the current localized assets folder
        ' to where we can write strings and DB resources, or load (pre-translated) strings.
        Return CurrentLocalizerFolderName

    End Function

    ''' <summary>
    ''' Both names are relative to the localized assets folder. A missing file is not an error; that
    ''' load is simply skipped.
    ''' </summary>
    Public Sub InitBabelizer(ByRef strShortMessageFileName As String, ByRef strShortUIBoundsFileName As String)
        Dim strErrorDescriptions As String = String.Empty
        Dim strFullAssetsFolder As String = GetLocalizedAssetsFolder()

        Dim strFullMessageFileName As String = Path.Combine(strFullAssetsFolder, strShortMessageFileName)
        Dim strFullUIBoundsFileName As String = Path.Combine(strFullAssetsFolder, strShortUIBoundsFileName)

        If System.IO.File.Exists(strFullMessageFileName) Then
            frmCTLApp.babel.loadMessages(strFullMessageFileName, strErrorDescriptions)
        End If

        If System.IO.File.Exists(strFullUIBoundsFileName) Then
            frmCTLApp.babel.loadUIBounds(strFullUIBoundsFileName)
        End If
    End Sub

    ''' <summary>
    ''' Messages are looked up by number in whatever babel loaded in InitBabelizer.
    ''' </summary>
    Public Function GetMsg(ByRef intMsgNum As Short) As String
        Return frmCTLApp.babel.getMessage(intMsgNum)
    End Function

#End Region

#Region "Validation"
    ''' <summary>
    ''' Meant for one character. A-Z and a-z pass by string comparison. Other characters go by their
    ''' Asc code: below 128 fail, 128-154 and 160-165 pass, and the rest fail.
    ''' </summary>
    Public Function isAlpha(ByRef strC As String) As Boolean
        'checks for extended ascii
        'ascii chars upper and lower case plus
        '128-154 & 160-165

        isAlpha = True
        If strC >= "A" And strC <= "Z" Then Exit Function
        If strC >= "a" And strC <= "z" Then Exit Function
        ' This check has to come before Asc, which raises on an empty string.
        If Len(strC) = 0 Then isAlpha = False : Exit Function
        Select Case Asc(strC)
            Case Is < 128
                isAlpha = False

            Case 128 To 154
                Exit Function

            Case 160 To 165
                Exit Function

            Case Else
                isAlpha = False
        End Select
    End Function

    ''' <summary>
    ''' Compares as strings, so for longer input only the leading character matters; "42" passes.
    ''' </summary>
    Public Function isDigit(ByRef strC As String) As Boolean
        'checks for the digits 0-9

        isDigit = False
        If strC >= "0" And strC <= "9" Then isDigit = True
    End Function
#End Region

#Region "MenuItems"

    ''' <summary>
    ''' Reads boolDontSpeak. Speaks, on the normal referee, the item text without ampersands, then
    ''' any shortcut, a note for "..." items and a note for submenus. Only Control and Shift are
    ''' named as modifiers.
    ''' </summary>
    Private Sub menuItem_MouseHover(sender As System.Object, e As System.EventArgs)

        Dim strMsg As String
        Dim menuItem As ToolStripMenuItem = sender
        strMsg = menuItem.Text
        If Not boolDontSpeak Then
            strMsg = Replace(strMsg, "&", "")
            ' Comparing ShortcutKeys with Nothing means comparing it with Keys.None (0).
            If (menuItem.ShowShortcutKeys AndAlso menuItem.ShortcutKeys <> Nothing) Then
                If menuItem.ShortcutKeys.HasFlag(Keys.Control) Then
                    strMsg = strMsg & " " & GetMsg(20S)  'control
                End If

                If menuItem.ShortcutKeys.HasFlag(Keys.Shift) Then
                    strMsg = strMsg & " " & GetMsg(21S) & " "  'shift
                End If

                ' Keys.ToString lists the key before its modifiers. Ctrl+S is "S, Control", so the
                ' text before the first comma is the key.
                Dim strKey As String = menuItem.ShortcutKeys.ToString
                Dim nIndex As Integer = strKey.IndexOf(",")
                If nIndex > 0 Then
                    strMsg = strMsg & " " & strKey.Substring(0, strKey.IndexOf(","))
                Else
                    strMsg = strMsg & " " & strKey
                End If

            End If
            Dim intAllow As Short
            intAllow = InStr(strMsg, "...")
            If intAllow Then
                ' InStr is 1-based. "Open..." has length 7 and the dots start at 5, which is 7 -
                ' 2, so it becomes "Open".
                If intAllow = Len(strMsg) - 2 Then 'at end of string
                    strMsg = Left(strMsg, Len(strMsg) - 3)
                Else 'not at end of string
                    strMsg = Replace(strMsg, "...", "")
                End If
                strMsg = strMsg & ". " & GetMsg(22S) '"Opens a dialog"
            End If
            If menuItem.DropDownItems.Count > 0 Then
                strMsg = strMsg & ". " & GetMsg(23S) '"Submenu"
            End If
            SpeakMessage(strMsg)
        End If
    End Sub

    ' Returns the deepest selected ToolStripMenuItem.
    '
    ' If this method returns NULL, then you can be assured that the collection was empty or that
    ' no items were actually selected.
    Private Function GetMenuItemToSpeakRecurse(objParentToolStripMenuItem As ToolStripMenuItem) As ToolStripMenuItem

        ' Returns the deepest selected item under the parent. If several siblings are selected,
        ' the last one wins. Every drop-down item must be a ToolStripMenuItem, because the For
        ' Each casts each one.
        Dim objResult As ToolStripMenuItem = Nothing ' Start out with assuming NOTHING selected.

        For Each objToolStripMenuItem As ToolStripMenuItem In objParentToolStripMenuItem.DropDownItems

            ' Look if this one is selected...
            If objToolStripMenuItem.Selected Then
                ' See if this one is deeper than HE has...
                objResult = GetMenuItemToSpeakRecurse(objToolStripMenuItem)
                If (objResult Is Nothing) Then
                    ' Ok, this parent is the DEEPEST it has...
                    objResult = objToolStripMenuItem
                End If
            End If

        Next

        Return objResult

    End Function

    ''' <summary>
    ''' Selected submenu items win over selected top-level items. Returns Nothing when nothing is
    ''' selected.
    ''' </summary>
    Private Function GetMenuItemToSpeakFromToolStrip(objMenuStrip As MenuStrip) As ToolStripMenuItem

        Dim objTestControl As ToolStripMenuItem = Nothing

        ' First try to find it digging down the tree...
        For Each objToolStripMenuItem As ToolStripMenuItem In objMenuStrip.Items

            objTestControl = GetMenuItemToSpeakRecurse(objToolStripMenuItem)
            If (objTestControl IsNot Nothing) Then
                ' We found something, they picked it last...
                Return objTestControl
            End If

        Next

        ' Hmmmm, nothing selected by digging down the branches...
        ' Do we pick the toplevel menu items.
        If (objTestControl Is Nothing) Then

            ' See if they selected a parent item...
            For Each objToolStripMenuItem As ToolStripMenuItem In objMenuStrip.Items
                If objToolStripMenuItem.Selected Then
                    ' TOP menu item(s) got selected.
                    Return objToolStripMenuItem
                End If
            Next

        End If

        ' Nothing selected...
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs on every paint of a menu item, so the same text can be spoken repeatedly.
    ''' </summary>
    Private Sub menuItem_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
        ' USE: .Text, .Selected, .Parent
        ' Rather than Trap MouseHover, paint will let us see if we are highlighted (e.Selected),
        ' but then we will repeat on each paint, and on launch as well.
        ' If we register for hover events we will not get spoken until the user mouseovers it,
        ' but we will hear the first menu being selected only when they hover. Using hover, we
        ' cannot reproduce on selection, i.e. when launched from a context menu, or when under the
        ' mouse when the menu opens.
        Dim strMsg As String = Nothing
        Dim menuItem As ToolStripMenuItem = sender
        ' For an item in a first-level drop-down, the MenuStrip is the owner of that drop-down's
        ' owner item.
        Dim menuStrip As MenuStrip = Nothing

        ' Determine our parent MenuStrip.
        If TypeOf menuItem.Owner Is System.Windows.Forms.ToolStripDropDownMenu Then
            ' A drop down menu: climb through nested drop downs to the MenuStrip that owns the top item
            Dim objDropDown As ToolStripDropDownMenu = CType(menuItem.Owner, ToolStripDropDownMenu)
            Do While TypeOf objDropDown.OwnerItem.Owner Is ToolStripDropDownMenu
                objDropDown = CType(objDropDown.OwnerItem.Owner, ToolStripDropDownMenu)
            Loop
            menuStrip = CType(objDropDown.OwnerItem.Owner, System.Windows.Forms.MenuStrip)

        ElseIf TypeOf menuItem.Owner Is System.Windows.Forms.MenuStrip Then
            ' If parent is a MenuStrip, use that
            menuStrip = CType(menuItem.Owner, System.Windows.Forms.MenuStrip)

        End If

        Dim ourControl As ToolStripMenuItem = GetMenuItemToSpeakFromToolStrip(menuStrip)
        ' TypeOf ... Is also fails for Nothing, so this doubles as the check that a selected item
        ' was found.
        If Not boolDontSpeak AndAlso TypeOf ourControl Is ToolStripMenuItem Then
            strMsg = ourControl.Text
            strMsg = Replace(strMsg, "&", "")
            If (ourControl.ShowShortcutKeys AndAlso ourControl.ShortcutKeys <> Nothing) Then
                If ourControl.ShortcutKeys.HasFlag(Keys.Control) Then
                    strMsg = strMsg & " " & GetMsg(20S)  'control
                End If

                If ourControl.ShortcutKeys.HasFlag(Keys.Shift) Then
                    strMsg = strMsg & " " & GetMsg(21S) & " "  'shift
                End If

                Dim strKey As String = ourControl.ShortcutKeys.ToString
                Dim nIndex As Integer = strKey.IndexOf(",")
                If nIndex > 0 Then
                    strMsg = strMsg & " " & strKey.Substring(0, strKey.IndexOf(","))
                Else
                    strMsg = strMsg & " " & strKey
                End If

            End If
            Dim intAllow As Short
            intAllow = InStr(strMsg, "...")
            If intAllow Then
                If intAllow = Len(strMsg) - 2 Then 'at end of string
                    strMsg = Left(strMsg, Len(strMsg) - 3)
                Else 'not at end of string
                    strMsg = Replace(strMsg, "...", "")
                End If
                strMsg = strMsg & ". " & GetMsg(22S) '"Opens a dialog"
            End If
            If ourControl.DropDownItems.Count > 0 Then
                strMsg = strMsg & ". " & GetMsg(23S) '"Submenu"
            End If
            SpeakMessage(strMsg)
        End If
    End Sub

    ''' <summary>
    ''' Each call adds the handlers again. Calling it twice for the same items makes every message
    ''' spoken twice, so call it once per form.
    ''' </summary>
    Private Sub InitializeMenuHoverEventHandlersForToolStripMenuItemRecurse(ByRef objParentItem As ToolStripMenuItem)

        ' Go depth first, only setting EventHandlers while returning from our deepest nested menu items.
        For Each objMenuItem As ToolStripMenuItem In objParentItem.DropDownItems
            InitializeMenuHoverEventHandlersForToolStripMenuItemRecurse(objMenuItem)
        Next

        AddHandler objParentItem.MouseHover, AddressOf menuItem_MouseHover

        AddHandler objParentItem.Paint, AddressOf menuItem_Paint

    End Sub

    ' Call to implement menu hover for a form
    Public Sub InitializeMenuHoverEventHandlers(ByRef winForm As System.Windows.Forms.Form)

        ' Look for any MenuStrip on this form
        For Each objControl As Control In winForm.Controls

            ' Only direct children of the form are searched. A MenuStrip inside a panel or other
            ' container gets no handlers.
            If TypeOf objControl Is MenuStrip Then
                Dim menuStrip As MenuStrip = TryCast(objControl, MenuStrip)

                ' Add menu strip submenus to MenuStrip
                For Each objMenuItem As ToolStripMenuItem In menuStrip.Items

                    InitializeMenuHoverEventHandlersForToolStripMenuItemRecurse(objMenuItem)

                Next

            End If

        Next

    End Sub

#End Region

End Module
