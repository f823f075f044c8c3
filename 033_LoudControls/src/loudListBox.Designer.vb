<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoudListBox
    Inherits System.Windows.Forms.ListBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'loudListBox
        '
        boolCircular = False
        objReferee = Nothing
        objVoice = Nothing
        strHelp = ""
        strMnemonic = ""
        ReDim arrStrMsg(0)
        boolIgnoreChanges = True
        intLboxIdx = -1
        boolMoreHelp = False
        intAscSpell = 12
        intAscSaySelection = 25
        intMsgBase = 0
        strListPosMsg = ""
        intListPosAct = 0
        Me.ResumeLayout(False)

    End Sub

End Class
