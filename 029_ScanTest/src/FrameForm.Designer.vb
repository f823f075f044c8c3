<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrameForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents LeftText As System.Windows.Forms.TextBox
    Public WithEvents LeftLabel As System.Windows.Forms.Label
    Public WithEvents TopText As System.Windows.Forms.TextBox
    Public WithEvents TopLabel As System.Windows.Forms.Label
    Public WithEvents RightText As System.Windows.Forms.TextBox
    Public WithEvents RightLabel As System.Windows.Forms.Label
    Public WithEvents BottomText As System.Windows.Forms.TextBox
    Public WithEvents BottomLabel As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.LeftText = New System.Windows.Forms.TextBox
		Me.LeftLabel = New System.Windows.Forms.Label
		Me.TopText = New System.Windows.Forms.TextBox
		Me.TopLabel = New System.Windows.Forms.Label
		Me.RightText = New System.Windows.Forms.TextBox
		Me.RightLabel = New System.Windows.Forms.Label
		Me.BottomText = New System.Windows.Forms.TextBox
		Me.BottomLabel = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Frame (inches)"
		Me.ClientSize = New System.Drawing.Size(290, 134)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "FrameForm"
		Me.OKButton.Text = "OK"
		Me.OKButton.Size = New System.Drawing.Size(82, 32)
		Me.OKButton.Location = New System.Drawing.Point(196, 10)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Name = "OKButton"
		Me.CancelButton_Renamed.Text = "Cancel"
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(82, 32)
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(196, 50)
		Me.CancelButton_Renamed.TabIndex = 1
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.LeftLabel.Text = "Left:"
		Me.LeftLabel.Size = New System.Drawing.Size(60, 20)
		Me.LeftLabel.Location = New System.Drawing.Point(10, 13)
		Me.LeftLabel.TabIndex = 2
		Me.LeftLabel.Name = "LeftLabel"
		Me.LeftText.Size = New System.Drawing.Size(82, 20)
		Me.LeftText.Location = New System.Drawing.Point(80, 10)
		Me.LeftText.TabIndex = 3
		Me.LeftText.Name = "LeftText"
		Me.TopLabel.Text = "Top:"
		Me.TopLabel.Size = New System.Drawing.Size(60, 20)
		Me.TopLabel.Location = New System.Drawing.Point(10, 43)
		Me.TopLabel.TabIndex = 4
		Me.TopLabel.Name = "TopLabel"
		Me.TopText.Size = New System.Drawing.Size(82, 20)
		Me.TopText.Location = New System.Drawing.Point(80, 40)
		Me.TopText.TabIndex = 5
		Me.TopText.Name = "TopText"
		Me.RightLabel.Text = "Right:"
		Me.RightLabel.Size = New System.Drawing.Size(60, 20)
		Me.RightLabel.Location = New System.Drawing.Point(10, 73)
		Me.RightLabel.TabIndex = 6
		Me.RightLabel.Name = "RightLabel"
		Me.RightText.Size = New System.Drawing.Size(82, 20)
		Me.RightText.Location = New System.Drawing.Point(80, 70)
		Me.RightText.TabIndex = 7
		Me.RightText.Name = "RightText"
		Me.BottomLabel.Text = "Bottom:"
		Me.BottomLabel.Size = New System.Drawing.Size(60, 20)
		Me.BottomLabel.Location = New System.Drawing.Point(10, 103)
		Me.BottomLabel.TabIndex = 8
		Me.BottomLabel.Name = "BottomLabel"
		Me.BottomText.Size = New System.Drawing.Size(82, 20)
		Me.BottomText.Location = New System.Drawing.Point(80, 100)
		Me.BottomText.TabIndex = 9
		Me.BottomText.Name = "BottomText"
		Me.Controls.Add(OKButton)
		Me.Controls.Add(CancelButton_Renamed)
		Me.Controls.Add(LeftLabel)
		Me.Controls.Add(LeftText)
		Me.Controls.Add(TopLabel)
		Me.Controls.Add(TopText)
		Me.Controls.Add(RightLabel)
		Me.Controls.Add(RightText)
		Me.Controls.Add(BottomLabel)
		Me.Controls.Add(BottomText)
		Me.ResumeLayout(false)
		Me.PerformLayout
	End Sub
#End Region 
End Class
