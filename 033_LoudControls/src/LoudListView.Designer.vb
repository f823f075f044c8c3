<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoudListView
    Inherits System.Windows.Forms.ListView

    Private Sub InitializeComponent()
        SuspendLayout()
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
        intListPosAct = ACT_SILENCE
        ResumeLayout(False)

    End Sub
End Class
