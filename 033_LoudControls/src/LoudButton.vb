Imports TTSLib

''' <summary>
''' A button that says its caption when it is entered and speaks its help on F1, like the other
''' loud controls. Quiescent starts True, so it is silent until the host clears it.
''' </summary>
Public Class LoudButton
    Inherits Button

    Public objReferee As RefereedVoice
    Public objVoice As voice
    Public boolMoreHelp As Boolean
    Public intMsgBase As Short
    Public strLastMessage As String

    Private strHelp As String = ""
    Private boolIgnoreChanges As Boolean = True

    Public Property HelpString() As String
        Get
            HelpString = strHelp
        End Get
        Set(ByVal Value As String)
            strHelp = Value
        End Set
    End Property
    Public Property MsgBase() As Short
        Get
            MsgBase = intMsgBase
        End Get
        Set(ByVal Value As Short)
            intMsgBase = Value
        End Set
    End Property
    Public Property Quiescent() As Boolean
        Get
            Quiescent = boolIgnoreChanges
        End Get
        Set(ByVal Value As Boolean)
            boolIgnoreChanges = Value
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
        Return My.Resources.ResourceManager.GetString("str" & CStr(intMsgID + intMsgBase))
    End Function

    Public Function StripAmper(ByRef strIn As String) As String
        StripAmper = Replace(strIn, "&", "")
    End Function

    Private Function SetMnemonic(ByRef strIn As String) As String
        Dim intPos As Short
        ' "&OK" gives "O"; without an ampersand the first character is used.
        intPos = InStr(strIn, "&")
        If intPos = 0 Then
            SetMnemonic = Strings.Left(strIn, 1)
        Else
            SetMnemonic = Mid(strIn, intPos + 1, 1)
        End If
    End Function

    Private Sub loudButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = CInt(e.KeyCode)
        Dim Shift As Short = CInt(e.KeyData) \ &H10000
        Dim strMsg As String

        ' F1 speaks the mnemonic, the help string and message 21; a second F1 in a row speaks
        ' message 8. The caption is the mnemonic, as for the siblings' labels.
        If KeyCode = Keys.F1 Then
            If boolMoreHelp Then
                SpeakMessage(GetMessage(8))
                boolMoreHelp = False
            Else
                strMsg = Replace(GetMessage(20), "%%", SetMnemonic(Text)) & " " & strHelp & " " & GetMessage(21)
                SpeakMessage(strMsg)
                boolMoreHelp = True
            End If
        Else
            boolMoreHelp = False
        End If
        If KeyCode = Keys.F2 Then
            If Shift = 0 Then
                SpeakMessage(GetMessage(1))
            Else
                SpeakMessage(strLastMessage)
            End If
        End If
        If KeyCode = Keys.F7 Then
            SpeakMessage(StripAmper(Text))
        End If
    End Sub

    Private Sub loudButton_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        boolMoreHelp = False
        If Not boolIgnoreChanges Then
            QueueMessage(StripAmper(Text))
        End If
    End Sub

    Private Sub loudButton_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ShutUp()
    End Sub

End Class
