<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpchTest
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents IgnoreInApps As System.Windows.Forms.CheckBox
    Public SaveDlgSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents SettingsBtn As System.Windows.Forms.Button
    Public WithEvents SwapVoices As System.Windows.Forms.Button
    Public WithEvents MarksBtn As System.Windows.Forms.Button
    Public WithEvents PauseCheck As System.Windows.Forms.CheckBox
    Public WithEvents PauseTimer As System.Windows.Forms.Timer
    Public WithEvents ShutUpBtn As System.Windows.Forms.Button
    Public WithEvents ClearBtn As System.Windows.Forms.Button
    Public WithEvents EventList As System.Windows.Forms.ListBox
    Public WithEvents SpeakBtn As System.Windows.Forms.Button
    Public WithEvents SpeakText As System.Windows.Forms.TextBox
    Public WithEvents DeactivateBtn As System.Windows.Forms.Button
    Public WithEvents ActivateBtn As System.Windows.Forms.Button
    Public WithEvents TTS As AxTTSLib.AxTTS
    Public WithEvents VoiceList As System.Windows.Forms.ListBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents InsertMarks As AxTTSLib.AxInsertMarks
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpchTest))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.IgnoreInApps = New System.Windows.Forms.CheckBox
        Me.SaveDlgSave = New System.Windows.Forms.SaveFileDialog
        Me.SettingsBtn = New System.Windows.Forms.Button
        Me.SwapVoices = New System.Windows.Forms.Button
        Me.MarksBtn = New System.Windows.Forms.Button
        Me.PauseCheck = New System.Windows.Forms.CheckBox
        Me.PauseTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ShutUpBtn = New System.Windows.Forms.Button
        Me.ClearBtn = New System.Windows.Forms.Button
        Me.EventList = New System.Windows.Forms.ListBox
        Me.SpeakBtn = New System.Windows.Forms.Button
        Me.SpeakText = New System.Windows.Forms.TextBox
        Me.DeactivateBtn = New System.Windows.Forms.Button
        Me.ActivateBtn = New System.Windows.Forms.Button
        Me.TTS = New AxTTSLib.AxTTS
        Me.VoiceList = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.InsertMarks = New AxTTSLib.AxInsertMarks
        Me.volTrackBar = New System.Windows.Forms.TrackBar
        Me.statusTB = New System.Windows.Forms.TextBox
        CType(Me.TTS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InsertMarks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.volTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IgnoreInApps
        '
        Me.IgnoreInApps.BackColor = System.Drawing.SystemColors.Control
        Me.IgnoreInApps.Cursor = System.Windows.Forms.Cursors.Default
        Me.IgnoreInApps.Enabled = False
        Me.IgnoreInApps.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IgnoreInApps.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IgnoreInApps.Location = New System.Drawing.Point(8, 96)
        Me.IgnoreInApps.Name = "IgnoreInApps"
        Me.IgnoreInApps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IgnoreInApps.Size = New System.Drawing.Size(321, 17)
        Me.IgnoreInApps.TabIndex = 4
        Me.IgnoreInApps.Text = "&Ignore this voice in Welnemex applications"
        Me.IgnoreInApps.UseVisualStyleBackColor = False
        '
        'SaveDlgSave
        '
        Me.SaveDlgSave.DefaultExt = "wav"
        Me.SaveDlgSave.Filter = "Wave Files (*.wav)|*.wav|MP3 Files (*.mp3)|*.mp3||"
        Me.SaveDlgSave.Title = "Save Speech File As..."
        '
        'SettingsBtn
        '
        Me.SettingsBtn.BackColor = System.Drawing.SystemColors.Control
        Me.SettingsBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SettingsBtn.Enabled = False
        Me.SettingsBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SettingsBtn.Location = New System.Drawing.Point(368, 72)
        Me.SettingsBtn.Name = "SettingsBtn"
        Me.SettingsBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SettingsBtn.Size = New System.Drawing.Size(65, 25)
        Me.SettingsBtn.TabIndex = 3
        Me.SettingsBtn.Text = "Settings..."
        Me.SettingsBtn.UseVisualStyleBackColor = False
        '
        'SwapVoices
        '
        Me.SwapVoices.BackColor = System.Drawing.SystemColors.Control
        Me.SwapVoices.Cursor = System.Windows.Forms.Cursors.Default
        Me.SwapVoices.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwapVoices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SwapVoices.Location = New System.Drawing.Point(368, 280)
        Me.SwapVoices.Name = "SwapVoices"
        Me.SwapVoices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SwapVoices.Size = New System.Drawing.Size(65, 49)
        Me.SwapVoices.TabIndex = 13
        Me.SwapVoices.Text = "Swap Voice Variables"
        Me.SwapVoices.UseVisualStyleBackColor = False
        '
        'MarksBtn
        '
        Me.MarksBtn.BackColor = System.Drawing.SystemColors.Control
        Me.MarksBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.MarksBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarksBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MarksBtn.Location = New System.Drawing.Point(368, 168)
        Me.MarksBtn.Name = "MarksBtn"
        Me.MarksBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MarksBtn.Size = New System.Drawing.Size(65, 25)
        Me.MarksBtn.TabIndex = 8
        Me.MarksBtn.Text = "Marks"
        Me.MarksBtn.UseVisualStyleBackColor = False
        '
        'PauseCheck
        '
        Me.PauseCheck.BackColor = System.Drawing.SystemColors.Control
        Me.PauseCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.PauseCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PauseCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PauseCheck.Location = New System.Drawing.Point(368, 352)
        Me.PauseCheck.Name = "PauseCheck"
        Me.PauseCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PauseCheck.Size = New System.Drawing.Size(73, 25)
        Me.PauseCheck.TabIndex = 14
        Me.PauseCheck.Text = "Timed Pauses"
        Me.PauseCheck.UseVisualStyleBackColor = False
        '
        'PauseTimer
        '
        Me.PauseTimer.Interval = 1000
        '
        'ShutUpBtn
        '
        Me.ShutUpBtn.BackColor = System.Drawing.SystemColors.Control
        Me.ShutUpBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShutUpBtn.Enabled = False
        Me.ShutUpBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShutUpBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShutUpBtn.Location = New System.Drawing.Point(368, 136)
        Me.ShutUpBtn.Name = "ShutUpBtn"
        Me.ShutUpBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShutUpBtn.Size = New System.Drawing.Size(65, 25)
        Me.ShutUpBtn.TabIndex = 7
        Me.ShutUpBtn.Text = "Shut Up"
        Me.ShutUpBtn.UseVisualStyleBackColor = False
        '
        'ClearBtn
        '
        Me.ClearBtn.BackColor = System.Drawing.SystemColors.Control
        Me.ClearBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearBtn.Location = New System.Drawing.Point(368, 240)
        Me.ClearBtn.Name = "ClearBtn"
        Me.ClearBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearBtn.Size = New System.Drawing.Size(65, 25)
        Me.ClearBtn.TabIndex = 12
        Me.ClearBtn.Text = "Clear"
        Me.ClearBtn.UseVisualStyleBackColor = False
        '
        'EventList
        '
        Me.EventList.BackColor = System.Drawing.SystemColors.Window
        Me.EventList.Cursor = System.Windows.Forms.Cursors.Default
        Me.EventList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EventList.ItemHeight = 14
        Me.EventList.Location = New System.Drawing.Point(0, 256)
        Me.EventList.Name = "EventList"
        Me.EventList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EventList.Size = New System.Drawing.Size(345, 144)
        Me.EventList.TabIndex = 11
        '
        'SpeakBtn
        '
        Me.SpeakBtn.BackColor = System.Drawing.SystemColors.Control
        Me.SpeakBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpeakBtn.Enabled = False
        Me.SpeakBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeakBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SpeakBtn.Location = New System.Drawing.Point(368, 104)
        Me.SpeakBtn.Name = "SpeakBtn"
        Me.SpeakBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SpeakBtn.Size = New System.Drawing.Size(65, 25)
        Me.SpeakBtn.TabIndex = 6
        Me.SpeakBtn.Text = "Speak"
        Me.SpeakBtn.UseVisualStyleBackColor = False
        '
        'SpeakText
        '
        Me.SpeakText.AcceptsReturn = True
        Me.SpeakText.BackColor = System.Drawing.SystemColors.Window
        Me.SpeakText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SpeakText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeakText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SpeakText.Location = New System.Drawing.Point(0, 120)
        Me.SpeakText.MaxLength = 0
        Me.SpeakText.Multiline = True
        Me.SpeakText.Name = "SpeakText"
        Me.SpeakText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SpeakText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SpeakText.Size = New System.Drawing.Size(345, 97)
        Me.SpeakText.TabIndex = 5
        Me.SpeakText.WordWrap = False
        '
        'DeactivateBtn
        '
        Me.DeactivateBtn.BackColor = System.Drawing.SystemColors.Control
        Me.DeactivateBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeactivateBtn.Enabled = False
        Me.DeactivateBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeactivateBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeactivateBtn.Location = New System.Drawing.Point(368, 40)
        Me.DeactivateBtn.Name = "DeactivateBtn"
        Me.DeactivateBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeactivateBtn.Size = New System.Drawing.Size(65, 25)
        Me.DeactivateBtn.TabIndex = 2
        Me.DeactivateBtn.Text = "Deactivate"
        Me.DeactivateBtn.UseVisualStyleBackColor = False
        '
        'ActivateBtn
        '
        Me.ActivateBtn.BackColor = System.Drawing.SystemColors.Control
        Me.ActivateBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ActivateBtn.Enabled = False
        Me.ActivateBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivateBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ActivateBtn.Location = New System.Drawing.Point(368, 8)
        Me.ActivateBtn.Name = "ActivateBtn"
        Me.ActivateBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActivateBtn.Size = New System.Drawing.Size(65, 25)
        Me.ActivateBtn.TabIndex = 1
        Me.ActivateBtn.Text = "Activate"
        Me.ActivateBtn.UseVisualStyleBackColor = False
        '
        'TTS
        '
        Me.TTS.Enabled = True
        Me.TTS.Location = New System.Drawing.Point(352, 384)
        Me.TTS.Name = "TTS"
        Me.TTS.OcxState = CType(resources.GetObject("TTS.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TTS.Size = New System.Drawing.Size(75, 23)
        Me.TTS.TabIndex = 16
        '
        'VoiceList
        '
        Me.VoiceList.BackColor = System.Drawing.SystemColors.Window
        Me.VoiceList.Cursor = System.Windows.Forms.Cursors.Default
        Me.VoiceList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoiceList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.VoiceList.ItemHeight = 14
        Me.VoiceList.Location = New System.Drawing.Point(0, 8)
        Me.VoiceList.Name = "VoiceList"
        Me.VoiceList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VoiceList.Size = New System.Drawing.Size(345, 74)
        Me.VoiceList.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Volume:"
        '
        'InsertMarks
        '
        Me.InsertMarks.Enabled = True
        Me.InsertMarks.Location = New System.Drawing.Point(376, 384)
        Me.InsertMarks.Name = "InsertMarks"
        Me.InsertMarks.OcxState = CType(resources.GetObject("InsertMarks.OcxState"), System.Windows.Forms.AxHost.State)
        Me.InsertMarks.Size = New System.Drawing.Size(75, 23)
        Me.InsertMarks.TabIndex = 17
        '
        'volTrackBar
        '
        Me.volTrackBar.Location = New System.Drawing.Point(56, 210)
        Me.volTrackBar.Name = "volTrackBar"
        Me.volTrackBar.Size = New System.Drawing.Size(104, 45)
        Me.volTrackBar.TabIndex = 10
        Me.volTrackBar.Value = 5
        '
        'statusTB
        '
        Me.statusTB.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statusTB.Location = New System.Drawing.Point(0, 429)
        Me.statusTB.Name = "statusTB"
        Me.statusTB.ReadOnly = True
        Me.statusTB.Size = New System.Drawing.Size(433, 20)
        Me.statusTB.TabIndex = 18
        '
        'SpchTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(443, 454)
        Me.Controls.Add(Me.statusTB)
        Me.Controls.Add(Me.volTrackBar)
        Me.Controls.Add(Me.IgnoreInApps)
        Me.Controls.Add(Me.SettingsBtn)
        Me.Controls.Add(Me.SwapVoices)
        Me.Controls.Add(Me.MarksBtn)
        Me.Controls.Add(Me.PauseCheck)
        Me.Controls.Add(Me.ShutUpBtn)
        Me.Controls.Add(Me.ClearBtn)
        Me.Controls.Add(Me.EventList)
        Me.Controls.Add(Me.SpeakBtn)
        Me.Controls.Add(Me.SpeakText)
        Me.Controls.Add(Me.DeactivateBtn)
        Me.Controls.Add(Me.ActivateBtn)
        Me.Controls.Add(Me.TTS)
        Me.Controls.Add(Me.VoiceList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.InsertMarks)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(2, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SpchTest"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Speech Test"
        CType(Me.TTS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InsertMarks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.volTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents volTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents statusTB As System.Windows.Forms.TextBox

End Class
