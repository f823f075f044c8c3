<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmStandard
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		IsInitializing = True
        'This call is required by the Windows Form Designer.
		InitializeComponent()
		IsInitializing = False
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
	Public WithEvents mnFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnSci As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnSta As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnStd As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnBsn As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnView As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnHotKey As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents cbSpeak As System.Windows.Forms.CheckBox
	Public WithEvents txtResult As System.Windows.Forms.TextBox
	Public WithEvents txtMemory As System.Windows.Forms.TextBox
	Public WithEvents _cmdUOp_3 As System.Windows.Forms.Button
	Public WithEvents cmdBackspace As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_4 As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_3 As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_2 As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_1 As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_0 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_2 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_0 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_1 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_0 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_2 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_3 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_1 As System.Windows.Forms.Button
	Public WithEvents cmdCE As System.Windows.Forms.Button
	Public WithEvents cmdDecimal As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_5 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_4 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_6 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_0 As System.Windows.Forms.Button
	Public WithEvents cmdEqual As System.Windows.Forms.Button
	Public WithEvents txtDisplay As System.Windows.Forms.TextBox
	Public WithEvents AppSpy As AxAPPWMSPYLib.AxAppWMSpy
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStandard))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnFileExit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnView = New System.Windows.Forms.ToolStripMenuItem
		Me.mnSci = New System.Windows.Forms.ToolStripMenuItem
		Me.mnSta = New System.Windows.Forms.ToolStripMenuItem
		Me.mnStd = New System.Windows.Forms.ToolStripMenuItem
		Me.mnBsn = New System.Windows.Forms.ToolStripMenuItem
		Me.mnHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.mnHelpAbout = New System.Windows.Forms.ToolStripMenuItem
		Me.mnHotKey = New System.Windows.Forms.ToolStripMenuItem
		Me.cbSpeak = New System.Windows.Forms.CheckBox
		Me.txtResult = New System.Windows.Forms.TextBox
		Me.txtMemory = New System.Windows.Forms.TextBox
		Me._cmdUOp_3 = New System.Windows.Forms.Button
		Me.cmdBackspace = New System.Windows.Forms.Button
		Me._cmdMemory_4 = New System.Windows.Forms.Button
		Me._cmdMemory_3 = New System.Windows.Forms.Button
		Me._cmdMemory_2 = New System.Windows.Forms.Button
		Me._cmdMemory_1 = New System.Windows.Forms.Button
		Me._cmdMemory_0 = New System.Windows.Forms.Button
		Me._cmdUOp_2 = New System.Windows.Forms.Button
		Me._cmdUOp_0 = New System.Windows.Forms.Button
		Me._cmdUOp_1 = New System.Windows.Forms.Button
		Me._cmdBiOp_0 = New System.Windows.Forms.Button
		Me._cmdBiOp_2 = New System.Windows.Forms.Button
		Me._cmdBiOp_3 = New System.Windows.Forms.Button
		Me._cmdBiOp_1 = New System.Windows.Forms.Button
		Me.cmdCE = New System.Windows.Forms.Button
		Me.cmdDecimal = New System.Windows.Forms.Button
		Me._cmdDigit_5 = New System.Windows.Forms.Button
		Me._cmdDigit_7 = New System.Windows.Forms.Button
		Me._cmdDigit_8 = New System.Windows.Forms.Button
		Me._cmdDigit_9 = New System.Windows.Forms.Button
		Me._cmdDigit_1 = New System.Windows.Forms.Button
		Me._cmdDigit_2 = New System.Windows.Forms.Button
		Me._cmdDigit_4 = New System.Windows.Forms.Button
		Me._cmdDigit_6 = New System.Windows.Forms.Button
		Me._cmdDigit_0 = New System.Windows.Forms.Button
		Me._cmdDigit_3 = New System.Windows.Forms.Button
		Me.cmdEqual = New System.Windows.Forms.Button
		Me.txtDisplay = New System.Windows.Forms.TextBox
		Me.AppSpy = New AxAPPWMSPYLib.AxAppWMSpy
        Me.cbInvertKeypad = New System.Windows.Forms.CheckBox
        Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.AppSpy, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Text = "DALNELIO Calculator"
		Me.ClientSize = New System.Drawing.Size(887, 447)
		Me.Location = New System.Drawing.Point(10, 72)
		Me.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("frmStandard.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmStandard"
		Me.mnFile.Name = "mnFile"
		Me.mnFile.Text = "&File"
		Me.mnFile.Checked = False
		Me.mnFile.Enabled = True
		Me.mnFile.Visible = True
		Me.mnFileExit.Name = "mnFileExit"
		Me.mnFileExit.Text = "E&xit"
		Me.mnFileExit.Checked = False
		Me.mnFileExit.Enabled = True
		Me.mnFileExit.Visible = True
		Me.mnView.Name = "mnView"
		Me.mnView.Text = "&View"
		Me.mnView.Checked = False
		Me.mnView.Enabled = True
		Me.mnView.Visible = True
		Me.mnSci.Name = "mnSci"
		Me.mnSci.Text = "Scientific"
		Me.mnSci.ShortcutKeys = System.Windows.Forms.Keys.F5
		Me.mnSci.Checked = False
		Me.mnSci.Enabled = True
		Me.mnSci.Visible = True
		Me.mnSta.Name = "mnSta"
		Me.mnSta.Text = "Statistics"
		Me.mnSta.ShortcutKeys = System.Windows.Forms.Keys.F6
		Me.mnSta.Checked = False
		Me.mnSta.Enabled = True
		Me.mnSta.Visible = True
		Me.mnStd.Name = "mnStd"
		Me.mnStd.Text = "Standard"
		Me.mnStd.Checked = True
		Me.mnStd.ShortcutKeys = System.Windows.Forms.Keys.F8
		Me.mnStd.Enabled = True
		Me.mnStd.Visible = True
		Me.mnBsn.Name = "mnBsn"
		Me.mnBsn.Text = "Business"
		Me.mnBsn.ShortcutKeys = System.Windows.Forms.Keys.F9
		Me.mnBsn.Checked = False
		Me.mnBsn.Enabled = True
		Me.mnBsn.Visible = True
		Me.mnHelp.Name = "mnHelp"
		Me.mnHelp.Text = "&Help"
		Me.mnHelp.Checked = False
		Me.mnHelp.Enabled = True
		Me.mnHelp.Visible = True
		Me.mnHelpAbout.Name = "mnHelpAbout"
		Me.mnHelpAbout.Text = "&About DALNELIO Calculator Application..."
		Me.mnHelpAbout.Checked = False
		Me.mnHelpAbout.Enabled = True
		Me.mnHelpAbout.Visible = True
		Me.mnHotKey.Name = "mnHotKey"
		Me.mnHotKey.Text = "Calculator Hot Keys..."
		Me.mnHotKey.ShortcutKeys = System.Windows.Forms.Keys.F3
		Me.mnHotKey.Checked = False
		Me.mnHotKey.Enabled = True
		Me.mnHotKey.Visible = True
		Me.cbSpeak.Text = "Speech"
		Me.cbSpeak.Size = New System.Drawing.Size(141, 25)
		Me.cbSpeak.Location = New System.Drawing.Point(120, 400)
		Me.cbSpeak.TabIndex = 30
		Me.cbSpeak.CheckState = System.Windows.Forms.CheckState.Checked
		Me.cbSpeak.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSpeak.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cbSpeak.FlatStyle = System.Windows.Forms.FlatStyle.Standard
		Me.cbSpeak.BackColor = System.Drawing.SystemColors.Control
		Me.cbSpeak.CausesValidation = True
		Me.cbSpeak.Enabled = True
		Me.cbSpeak.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbSpeak.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbSpeak.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbSpeak.Appearance = System.Windows.Forms.Appearance.Normal
		Me.cbSpeak.TabStop = True
		Me.cbSpeak.Visible = True
		Me.cbSpeak.Name = "cbSpeak"
        '
        'cbInvertKeypad
        '
        Me.cbInvertKeypad.BackColor = System.Drawing.SystemColors.Control
        Me.cbInvertKeypad.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbInvertKeypad.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInvertKeypad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbInvertKeypad.Location = New System.Drawing.Point(300, 400)
        Me.cbInvertKeypad.Name = "cbInvertKeypad"
        Me.cbInvertKeypad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbInvertKeypad.Size = New System.Drawing.Size(141, 25)
        Me.cbInvertKeypad.TabIndex = 64
        Me.cbInvertKeypad.Text = "Invert Keypad"
        Me.cbInvertKeypad.UseVisualStyleBackColor = False
        '
        'txtResult
        '
        Me.txtResult.AutoSize = False
		Me.txtResult.Size = New System.Drawing.Size(281, 301)
		Me.txtResult.Location = New System.Drawing.Point(540, 60)
		Me.txtResult.ReadOnly = True
		Me.txtResult.Multiline = True
		Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtResult.WordWrap = False
		Me.txtResult.TabIndex = 29
		Me.txtResult.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtResult.AcceptsReturn = True
		Me.txtResult.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtResult.BackColor = System.Drawing.SystemColors.Window
		Me.txtResult.CausesValidation = True
		Me.txtResult.Enabled = True
		Me.txtResult.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtResult.HideSelection = True
		Me.txtResult.MaxLength = 0
		Me.txtResult.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtResult.TabStop = True
		Me.txtResult.Visible = True
		Me.txtResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtResult.Name = "txtResult"
		Me.txtMemory.AutoSize = False
		Me.txtMemory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtMemory.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtMemory.Size = New System.Drawing.Size(52, 35)
		Me.txtMemory.Location = New System.Drawing.Point(120, 120)
		Me.txtMemory.ReadOnly = True
		Me.txtMemory.TabIndex = 28
		Me.txtMemory.TabStop = False
		Me.txtMemory.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMemory.AcceptsReturn = True
		Me.txtMemory.CausesValidation = True
		Me.txtMemory.Enabled = True
		Me.txtMemory.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMemory.HideSelection = True
		Me.txtMemory.MaxLength = 0
		Me.txtMemory.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMemory.Multiline = False
		Me.txtMemory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMemory.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtMemory.Visible = True
		Me.txtMemory.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtMemory.Name = "txtMemory"
		Me._cmdUOp_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdUOp_3.Text = "%"
		Me._cmdUOp_3.Size = New System.Drawing.Size(57, 42)
		Me._cmdUOp_3.Location = New System.Drawing.Point(420, 220)
		Me._cmdUOp_3.TabIndex = 25
		Me._cmdUOp_3.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_3.CausesValidation = True
		Me._cmdUOp_3.Enabled = True
		Me._cmdUOp_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_3.TabStop = True
		Me._cmdUOp_3.Name = "_cmdUOp_3"
		Me.cmdBackspace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdBackspace.Text = "Backspace"
		Me.cmdBackspace.Size = New System.Drawing.Size(132, 42)
		Me.cmdBackspace.Location = New System.Drawing.Point(200, 120)
		Me.cmdBackspace.TabIndex = 1
		Me.cmdBackspace.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBackspace.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBackspace.CausesValidation = True
		Me.cmdBackspace.Enabled = True
		Me.cmdBackspace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBackspace.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBackspace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBackspace.TabStop = True
		Me.cmdBackspace.Name = "cmdBackspace"
		Me._cmdMemory_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdMemory_4.Text = "C"
		Me._cmdMemory_4.Size = New System.Drawing.Size(57, 42)
		Me._cmdMemory_4.Location = New System.Drawing.Point(420, 120)
		Me._cmdMemory_4.TabIndex = 3
		Me._cmdMemory_4.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_4.CausesValidation = True
		Me._cmdMemory_4.Enabled = True
		Me._cmdMemory_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_4.TabStop = True
		Me._cmdMemory_4.Name = "_cmdMemory_4"
		Me._cmdMemory_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdMemory_3.Text = "M+"
		Me._cmdMemory_3.Size = New System.Drawing.Size(52, 42)
		Me._cmdMemory_3.Location = New System.Drawing.Point(120, 320)
		Me._cmdMemory_3.TabIndex = 7
		Me._cmdMemory_3.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_3.CausesValidation = True
		Me._cmdMemory_3.Enabled = True
		Me._cmdMemory_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_3.TabStop = True
		Me._cmdMemory_3.Name = "_cmdMemory_3"
		Me._cmdMemory_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdMemory_2.Text = "MS"
		Me._cmdMemory_2.Size = New System.Drawing.Size(52, 42)
		Me._cmdMemory_2.Location = New System.Drawing.Point(120, 270)
		Me._cmdMemory_2.TabIndex = 6
		Me._cmdMemory_2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_2.CausesValidation = True
		Me._cmdMemory_2.Enabled = True
		Me._cmdMemory_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_2.TabStop = True
		Me._cmdMemory_2.Name = "_cmdMemory_2"
		Me._cmdMemory_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdMemory_1.Text = "MR"
		Me._cmdMemory_1.Size = New System.Drawing.Size(52, 42)
		Me._cmdMemory_1.Location = New System.Drawing.Point(120, 220)
		Me._cmdMemory_1.TabIndex = 5
		Me._cmdMemory_1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_1.CausesValidation = True
		Me._cmdMemory_1.Enabled = True
		Me._cmdMemory_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_1.TabStop = True
		Me._cmdMemory_1.Name = "_cmdMemory_1"
		Me._cmdMemory_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdMemory_0.Text = "MC"
		Me._cmdMemory_0.Size = New System.Drawing.Size(52, 42)
		Me._cmdMemory_0.Location = New System.Drawing.Point(120, 170)
		Me._cmdMemory_0.TabIndex = 4
		Me._cmdMemory_0.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_0.CausesValidation = True
		Me._cmdMemory_0.Enabled = True
		Me._cmdMemory_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_0.TabStop = True
		Me._cmdMemory_0.Name = "_cmdMemory_0"
		Me._cmdUOp_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdUOp_2.Text = "1/x"
		Me._cmdUOp_2.Size = New System.Drawing.Size(57, 42)
		Me._cmdUOp_2.Location = New System.Drawing.Point(420, 270)
		Me._cmdUOp_2.TabIndex = 26
		Me._cmdUOp_2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_2.CausesValidation = True
		Me._cmdUOp_2.Enabled = True
		Me._cmdUOp_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_2.TabStop = True
		Me._cmdUOp_2.Name = "_cmdUOp_2"
		Me._cmdUOp_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdUOp_0.Text = "sqrt"
		Me._cmdUOp_0.Size = New System.Drawing.Size(57, 42)
		Me._cmdUOp_0.Location = New System.Drawing.Point(420, 170)
		Me._cmdUOp_0.TabIndex = 24
		Me._cmdUOp_0.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_0.CausesValidation = True
		Me._cmdUOp_0.Enabled = True
		Me._cmdUOp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_0.TabStop = True
		Me._cmdUOp_0.Name = "_cmdUOp_0"
		Me._cmdUOp_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdUOp_1.Text = "+/-"
		Me._cmdUOp_1.Size = New System.Drawing.Size(42, 42)
		Me._cmdUOp_1.Location = New System.Drawing.Point(260, 320)
		Me._cmdUOp_1.TabIndex = 18
		Me._cmdUOp_1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_1.CausesValidation = True
		Me._cmdUOp_1.Enabled = True
		Me._cmdUOp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_1.TabStop = True
		Me._cmdUOp_1.Name = "_cmdUOp_1"
		Me._cmdBiOp_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdBiOp_0.Text = "*"
		Me._cmdBiOp_0.Size = New System.Drawing.Size(42, 42)
		Me._cmdBiOp_0.Location = New System.Drawing.Point(360, 220)
		Me._cmdBiOp_0.TabIndex = 21
		Me._cmdBiOp_0.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_0.CausesValidation = True
		Me._cmdBiOp_0.Enabled = True
		Me._cmdBiOp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_0.TabStop = True
		Me._cmdBiOp_0.Name = "_cmdBiOp_0"
		Me._cmdBiOp_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdBiOp_2.Text = "-"
		Me._cmdBiOp_2.Size = New System.Drawing.Size(42, 42)
		Me._cmdBiOp_2.Location = New System.Drawing.Point(360, 270)
		Me._cmdBiOp_2.TabIndex = 22
		Me._cmdBiOp_2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_2.CausesValidation = True
		Me._cmdBiOp_2.Enabled = True
		Me._cmdBiOp_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_2.TabStop = True
		Me._cmdBiOp_2.Name = "_cmdBiOp_2"
		Me._cmdBiOp_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdBiOp_3.Text = "+"
		Me._cmdBiOp_3.Size = New System.Drawing.Size(42, 42)
		Me._cmdBiOp_3.Location = New System.Drawing.Point(360, 320)
		Me._cmdBiOp_3.TabIndex = 23
		Me._cmdBiOp_3.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_3.CausesValidation = True
		Me._cmdBiOp_3.Enabled = True
		Me._cmdBiOp_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_3.TabStop = True
		Me._cmdBiOp_3.Name = "_cmdBiOp_3"
		Me._cmdBiOp_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdBiOp_1.Text = "/"
		Me._cmdBiOp_1.Size = New System.Drawing.Size(42, 42)
		Me._cmdBiOp_1.Location = New System.Drawing.Point(360, 170)
		Me._cmdBiOp_1.TabIndex = 20
		Me._cmdBiOp_1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_1.CausesValidation = True
		Me._cmdBiOp_1.Enabled = True
		Me._cmdBiOp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_1.TabStop = True
		Me._cmdBiOp_1.Name = "_cmdBiOp_1"
		Me.cmdCE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCE.Text = "CE"
		Me.cmdCE.Size = New System.Drawing.Size(54, 42)
		Me.cmdCE.Location = New System.Drawing.Point(350, 120)
		Me.cmdCE.TabIndex = 2
		Me.cmdCE.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCE.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCE.CausesValidation = True
		Me.cmdCE.Enabled = True
		Me.cmdCE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCE.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCE.TabStop = True
		Me.cmdCE.Name = "cmdCE"
		Me.cmdDecimal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdDecimal.Text = "."
		Me.cmdDecimal.Size = New System.Drawing.Size(42, 42)
		Me.cmdDecimal.Location = New System.Drawing.Point(310, 320)
		Me.cmdDecimal.TabIndex = 19
		Me.cmdDecimal.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDecimal.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDecimal.CausesValidation = True
		Me.cmdDecimal.Enabled = True
		Me.cmdDecimal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDecimal.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDecimal.TabStop = True
		Me.cmdDecimal.Name = "cmdDecimal"
		Me._cmdDigit_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_5.Text = "5"
		Me._cmdDigit_5.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_5.Location = New System.Drawing.Point(260, 220)
		Me._cmdDigit_5.TabIndex = 12
		Me._cmdDigit_5.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_5.CausesValidation = True
		Me._cmdDigit_5.Enabled = True
		Me._cmdDigit_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_5.TabStop = True
		Me._cmdDigit_5.Name = "_cmdDigit_5"
		Me._cmdDigit_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_7.Text = "7"
		Me._cmdDigit_7.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_7.Location = New System.Drawing.Point(210, 170)
		Me._cmdDigit_7.TabIndex = 8
		Me._cmdDigit_7.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_7.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_7.CausesValidation = True
		Me._cmdDigit_7.Enabled = True
		Me._cmdDigit_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_7.TabStop = True
		Me._cmdDigit_7.Name = "_cmdDigit_7"
		Me._cmdDigit_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_8.Text = "8"
		Me._cmdDigit_8.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_8.Location = New System.Drawing.Point(260, 170)
		Me._cmdDigit_8.TabIndex = 9
		Me._cmdDigit_8.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_8.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_8.CausesValidation = True
		Me._cmdDigit_8.Enabled = True
		Me._cmdDigit_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_8.TabStop = True
		Me._cmdDigit_8.Name = "_cmdDigit_8"
		Me._cmdDigit_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_9.Text = "9"
		Me._cmdDigit_9.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_9.Location = New System.Drawing.Point(310, 170)
		Me._cmdDigit_9.TabIndex = 10
		Me._cmdDigit_9.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_9.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_9.CausesValidation = True
		Me._cmdDigit_9.Enabled = True
		Me._cmdDigit_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_9.TabStop = True
		Me._cmdDigit_9.Name = "_cmdDigit_9"
		Me._cmdDigit_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_1.Text = "1"
		Me._cmdDigit_1.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_1.Location = New System.Drawing.Point(210, 270)
		Me._cmdDigit_1.TabIndex = 14
		Me._cmdDigit_1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_1.CausesValidation = True
		Me._cmdDigit_1.Enabled = True
		Me._cmdDigit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_1.TabStop = True
		Me._cmdDigit_1.Name = "_cmdDigit_1"
		Me._cmdDigit_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_2.Text = "2"
		Me._cmdDigit_2.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_2.Location = New System.Drawing.Point(260, 270)
		Me._cmdDigit_2.TabIndex = 15
		Me._cmdDigit_2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_2.CausesValidation = True
		Me._cmdDigit_2.Enabled = True
		Me._cmdDigit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_2.TabStop = True
		Me._cmdDigit_2.Name = "_cmdDigit_2"
		Me._cmdDigit_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_4.Text = "4"
		Me._cmdDigit_4.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_4.Location = New System.Drawing.Point(210, 220)
		Me._cmdDigit_4.TabIndex = 11
		Me._cmdDigit_4.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_4.CausesValidation = True
		Me._cmdDigit_4.Enabled = True
		Me._cmdDigit_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_4.TabStop = True
		Me._cmdDigit_4.Name = "_cmdDigit_4"
		Me._cmdDigit_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_6.Text = "6"
		Me._cmdDigit_6.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_6.Location = New System.Drawing.Point(310, 220)
		Me._cmdDigit_6.TabIndex = 13
		Me._cmdDigit_6.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_6.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_6.CausesValidation = True
		Me._cmdDigit_6.Enabled = True
		Me._cmdDigit_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_6.TabStop = True
		Me._cmdDigit_6.Name = "_cmdDigit_6"
		Me._cmdDigit_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_0.Text = "0"
		Me._cmdDigit_0.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_0.Location = New System.Drawing.Point(210, 320)
		Me._cmdDigit_0.TabIndex = 17
		Me._cmdDigit_0.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_0.CausesValidation = True
		Me._cmdDigit_0.Enabled = True
		Me._cmdDigit_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_0.TabStop = True
		Me._cmdDigit_0.Name = "_cmdDigit_0"
		Me._cmdDigit_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdDigit_3.Text = "3"
		Me._cmdDigit_3.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_3.Location = New System.Drawing.Point(310, 270)
		Me._cmdDigit_3.TabIndex = 16
		Me._cmdDigit_3.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_3.CausesValidation = True
		Me._cmdDigit_3.Enabled = True
		Me._cmdDigit_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_3.TabStop = True
		Me._cmdDigit_3.Name = "_cmdDigit_3"
		Me.cmdEqual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdEqual.Text = "="
		Me.AcceptButton = Me.cmdEqual
		Me.cmdEqual.Size = New System.Drawing.Size(57, 42)
		Me.cmdEqual.Location = New System.Drawing.Point(420, 320)
		Me.cmdEqual.TabIndex = 27
		Me.cmdEqual.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEqual.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEqual.CausesValidation = True
		Me.cmdEqual.Enabled = True
		Me.cmdEqual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEqual.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEqual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEqual.TabStop = True
		Me.cmdEqual.Name = "cmdEqual"
		Me.txtDisplay.AutoSize = False
		Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtDisplay.Size = New System.Drawing.Size(372, 42)
		Me.txtDisplay.Location = New System.Drawing.Point(110, 60)
		Me.txtDisplay.TabIndex = 0
		Me.txtDisplay.Text = "0"
		Me.txtDisplay.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDisplay.AcceptsReturn = True
		Me.txtDisplay.BackColor = System.Drawing.SystemColors.Window
		Me.txtDisplay.CausesValidation = True
		Me.txtDisplay.Enabled = True
		Me.txtDisplay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDisplay.HideSelection = True
		Me.txtDisplay.ReadOnly = False
		Me.txtDisplay.MaxLength = 0
		Me.txtDisplay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDisplay.Multiline = False
		Me.txtDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtDisplay.TabStop = True
		Me.txtDisplay.Visible = True
		Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtDisplay.Name = "txtDisplay"
		Me.AppSpy.OcxState = CType(resources.GetObject("AppSpy.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AppSpy.Location = New System.Drawing.Point(50, 120)
		Me.AppSpy.Name = "AppSpy"
        Me.Controls.Add(Me.cbInvertKeypad)
        Me.Controls.Add(Me.cbSpeak)
        Me.Controls.Add(Me.txtResult)
		Me.Controls.Add(Me.txtMemory)
		Me.Controls.Add(Me._cmdUOp_3)
		Me.Controls.Add(Me.cmdBackspace)
		Me.Controls.Add(Me._cmdMemory_4)
		Me.Controls.Add(Me._cmdMemory_3)
		Me.Controls.Add(Me._cmdMemory_2)
		Me.Controls.Add(Me._cmdMemory_1)
		Me.Controls.Add(Me._cmdMemory_0)
		Me.Controls.Add(Me._cmdUOp_2)
		Me.Controls.Add(Me._cmdUOp_0)
		Me.Controls.Add(Me._cmdUOp_1)
		Me.Controls.Add(Me._cmdBiOp_0)
		Me.Controls.Add(Me._cmdBiOp_2)
		Me.Controls.Add(Me._cmdBiOp_3)
		Me.Controls.Add(Me._cmdBiOp_1)
		Me.Controls.Add(Me.cmdCE)
		Me.Controls.Add(Me.cmdDecimal)
		Me.Controls.Add(Me._cmdDigit_5)
		Me.Controls.Add(Me._cmdDigit_7)
		Me.Controls.Add(Me._cmdDigit_8)
		Me.Controls.Add(Me._cmdDigit_9)
		Me.Controls.Add(Me._cmdDigit_1)
		Me.Controls.Add(Me._cmdDigit_2)
		Me.Controls.Add(Me._cmdDigit_4)
		Me.Controls.Add(Me._cmdDigit_6)
		Me.Controls.Add(Me._cmdDigit_0)
		Me.Controls.Add(Me._cmdDigit_3)
		Me.Controls.Add(Me.cmdEqual)
		Me.Controls.Add(Me.txtDisplay)
		Me.Controls.Add(Me.AppSpy)
		CType(Me.AppSpy, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnView, Me.mnHelp})
		Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFileExit})
		Me.mnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSci, Me.mnSta, Me.mnStd, Me.mnBsn})
		Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnHelpAbout, Me.mnHotKey})
        Me.Controls.Add(Me.MainMenu1)
		Me.MainMenu1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
    End Sub
#End Region
End Class
