Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class HelpFrm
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents HelpText As System.Windows.Forms.TextBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(HelpFrm))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.HelpText = New System.Windows.Forms.TextBox
		Me.OKButton = New System.Windows.Forms.Button
		Me.SuspendLayout()
		ToolTip1.Active = True
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Scanner Configuration Help"
		Me.ClientSize = New System.Drawing.Size(690, 489)
		Me.Location = New System.Drawing.Point(230, 313)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "HelpFrm"
		HelpText.AutoSize = False
		HelpText.Size = New System.Drawing.Size(672, 432)
		HelpText.Location = New System.Drawing.Point(10, 10)
		HelpText.ReadOnly = True
		HelpText.Multiline = True
		HelpText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		HelpText.TabIndex = 0
		HelpText.Text = "Text1"
		HelpText.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		HelpText.AcceptsReturn = True
		HelpText.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		HelpText.BackColor = System.Drawing.SystemColors.Window
		HelpText.CausesValidation = True
		HelpText.Enabled = True
		HelpText.ForeColor = System.Drawing.SystemColors.WindowText
		HelpText.HideSelection = True
		HelpText.MaxLength = 0
		HelpText.Cursor = System.Windows.Forms.Cursors.IBeam
		HelpText.RightToLeft = System.Windows.Forms.RightToLeft.No
		HelpText.TabStop = True
		HelpText.Visible = True
		HelpText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		HelpText.Name = "HelpText"
		OKButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		OKButton.Text = "Close"
		OKButton.Size = New System.Drawing.Size(102, 32)
		OKButton.Location = New System.Drawing.Point(580, 450)
		OKButton.TabIndex = 1
		OKButton.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		OKButton.BackColor = System.Drawing.SystemColors.Control
		OKButton.CausesValidation = True
		OKButton.Enabled = True
		OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		OKButton.Cursor = System.Windows.Forms.Cursors.Default
		OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		OKButton.TabStop = True
		OKButton.Name = "OKButton"
		Me.Controls.Add(HelpText)
		Me.Controls.Add(OKButton)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
