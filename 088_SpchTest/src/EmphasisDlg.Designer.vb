<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class EmphasisDlg
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents NoEmphasisOption As System.Windows.Forms.RadioButton
	Public WithEvents VoiceList As System.Windows.Forms.ListBox
	Public WithEvents VoiceOption As System.Windows.Forms.RadioButton
	Public WithEvents EngineEmphasisOption As System.Windows.Forms.RadioButton
	Public WithEvents LowerPitchOption As System.Windows.Forms.RadioButton
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.NoEmphasisOption = New System.Windows.Forms.RadioButton
		Me.VoiceList = New System.Windows.Forms.ListBox
		Me.VoiceOption = New System.Windows.Forms.RadioButton
		Me.EngineEmphasisOption = New System.Windows.Forms.RadioButton
		Me.LowerPitchOption = New System.Windows.Forms.RadioButton
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.pitchTrackBar = New System.Windows.Forms.TrackBar
		Me.speedTrackBar = New System.Windows.Forms.TrackBar
		Me.emphPitchTrackBar = New System.Windows.Forms.TrackBar
		CType(Me.pitchTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.speedTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.emphPitchTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.NoEmphasisOption.BackColor = System.Drawing.SystemColors.Control
		Me.NoEmphasisOption.Cursor = System.Windows.Forms.Cursors.Default
		Me.NoEmphasisOption.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NoEmphasisOption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.NoEmphasisOption.Location = New System.Drawing.Point(8, 80)
		Me.NoEmphasisOption.Name = "NoEmphasisOption"
		Me.NoEmphasisOption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NoEmphasisOption.Size = New System.Drawing.Size(121, 17)
		Me.NoEmphasisOption.TabIndex = 4
		Me.NoEmphasisOption.TabStop = True
		Me.NoEmphasisOption.Text = "&No Emphasis"
		Me.NoEmphasisOption.UseVisualStyleBackColor = False
		Me.VoiceList.BackColor = System.Drawing.SystemColors.Window
		Me.VoiceList.Cursor = System.Windows.Forms.Cursors.Default
		Me.VoiceList.Enabled = False
		Me.VoiceList.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.VoiceList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.VoiceList.ItemHeight = 14
		Me.VoiceList.Location = New System.Drawing.Point(40, 194)
		Me.VoiceList.Name = "VoiceList"
		Me.VoiceList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.VoiceList.Size = New System.Drawing.Size(249, 88)
		Me.VoiceList.TabIndex = 9
		Me.VoiceOption.BackColor = System.Drawing.SystemColors.Control
		Me.VoiceOption.Cursor = System.Windows.Forms.Cursors.Default
		Me.VoiceOption.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.VoiceOption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.VoiceOption.Location = New System.Drawing.Point(8, 170)
		Me.VoiceOption.Name = "VoiceOption"
		Me.VoiceOption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.VoiceOption.Size = New System.Drawing.Size(113, 17)
		Me.VoiceOption.TabIndex = 8
		Me.VoiceOption.TabStop = True
		Me.VoiceOption.Text = "Switch &Voice"
		Me.VoiceOption.UseVisualStyleBackColor = False
		Me.EngineEmphasisOption.BackColor = System.Drawing.SystemColors.Control
		Me.EngineEmphasisOption.Cursor = System.Windows.Forms.Cursors.Default
		Me.EngineEmphasisOption.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EngineEmphasisOption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EngineEmphasisOption.Location = New System.Drawing.Point(8, 104)
		Me.EngineEmphasisOption.Name = "EngineEmphasisOption"
		Me.EngineEmphasisOption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EngineEmphasisOption.Size = New System.Drawing.Size(130, 17)
		Me.EngineEmphasisOption.TabIndex = 5
		Me.EngineEmphasisOption.TabStop = True
		Me.EngineEmphasisOption.Text = "Engine's &Emphasis"
		Me.EngineEmphasisOption.UseVisualStyleBackColor = False
		Me.LowerPitchOption.BackColor = System.Drawing.SystemColors.Control
		Me.LowerPitchOption.Cursor = System.Windows.Forms.Cursors.Default
		Me.LowerPitchOption.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LowerPitchOption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LowerPitchOption.Location = New System.Drawing.Point(8, 128)
		Me.LowerPitchOption.Name = "LowerPitchOption"
		Me.LowerPitchOption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LowerPitchOption.Size = New System.Drawing.Size(97, 17)
		Me.LowerPitchOption.TabIndex = 6
		Me.LowerPitchOption.TabStop = True
		Me.LowerPitchOption.Text = "&Change Pitch"
		Me.LowerPitchOption.UseVisualStyleBackColor = False
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(312, 48)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
        Me.CancelButton_Renamed.TabIndex = 11
        Me.CancelButton_Renamed.Text = "Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(312, 8)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(81, 25)
		Me.OKButton.TabIndex = 10
		Me.OKButton.Text = "OK"
		Me.OKButton.UseVisualStyleBackColor = False
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 39)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(49, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "&Speed:"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(57, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "&Pitch:"
		Me.pitchTrackBar.Location = New System.Drawing.Point(86, 3)
		Me.pitchTrackBar.Name = "pitchTrackBar"
		Me.pitchTrackBar.Size = New System.Drawing.Size(160, 45)
		Me.pitchTrackBar.TabIndex = 1
		Me.speedTrackBar.Location = New System.Drawing.Point(86, 39)
		Me.speedTrackBar.Name = "speedTrackBar"
		Me.speedTrackBar.Size = New System.Drawing.Size(160, 45)
		Me.speedTrackBar.TabIndex = 3
		Me.emphPitchTrackBar.Location = New System.Drawing.Point(97, 128)
		Me.emphPitchTrackBar.Name = "emphPitchTrackBar"
		Me.emphPitchTrackBar.Size = New System.Drawing.Size(162, 45)
		Me.emphPitchTrackBar.TabIndex = 7
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(402, 311)
		Me.Controls.Add(Me.emphPitchTrackBar)
		Me.Controls.Add(Me.speedTrackBar)
		Me.Controls.Add(Me.pitchTrackBar)
		Me.Controls.Add(Me.NoEmphasisOption)
		Me.Controls.Add(Me.VoiceList)
		Me.Controls.Add(Me.VoiceOption)
		Me.Controls.Add(Me.EngineEmphasisOption)
		Me.Controls.Add(Me.LowerPitchOption)
        Me.Controls.Add(Me.CancelButton_Renamed)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(184, 250)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "EmphasisDlg"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Voice Settings"
		CType(Me.pitchTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.speedTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.emphPitchTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Friend WithEvents pitchTrackBar As System.Windows.Forms.TrackBar
	Friend WithEvents speedTrackBar As System.Windows.Forms.TrackBar
	Friend WithEvents emphPitchTrackBar As System.Windows.Forms.TrackBar
End Class
