Partial Class frmCalculatorBase
    Inherits System.Windows.Forms.Form

    Public WithEvents _cmdDigit_7 As System.Windows.Forms.Button
    Public WithEvents _cmdDigit_8 As System.Windows.Forms.Button
    Public WithEvents _cmdDigit_9 As System.Windows.Forms.Button
    Public WithEvents _cmdDigit_1 As System.Windows.Forms.Button
    Public WithEvents _cmdDigit_2 As System.Windows.Forms.Button
    Public WithEvents _cmdDigit_3 As System.Windows.Forms.Button
    Public WithEvents cbInvertKeypad As System.Windows.Forms.CheckBox
    Protected IsInitializing As Boolean
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalculatorBase))
        Me.SuspendLayout()
        '
        'frmCalculatorBase
        '
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCalculatorBase"
        Me.ResumeLayout(False)

    End Sub

End Class
