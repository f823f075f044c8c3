<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoudComboBox

  Private Sub InitializeComponent()
    Me.SuspendLayout()
    '
    ' LoudComboBox
    '
    objReferee = Nothing
    objVoice = Nothing
    strHelp = ""
    strMnemonic = ""
    strAnnouncement = ""
    strAnnounceNil = ""
    boolIgnoreChanges = True
    boolMoreHelp = False
    intAscSpell = 12
    intAscSaySelection = 25
    intMsgBase = 0
    Me.ResumeLayout(False)
  End Sub
End Class
