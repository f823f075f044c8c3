<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoudNumericTextBox
    Inherits System.Windows.Forms.TextBox
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        objReferee = Nothing
        objVoice = Nothing
        strHelp = ""
        boolIgnoreChanges = True
        strAnnouncement = ""
        strSingularAnn = ""
        strFloatFormat = ""
        boolMoreHelp = False
        intAscSpell = 12
        intAscSaySelection = 25
        intMsgBase = 0


        Me.ResumeLayout(False)
    End Sub
End Class
