Partial Class frmBusiness
	Inherits frmCalculatorBase

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBusiness))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
		Me._cmdUOp_15 = New System.Windows.Forms.Button
		Me._cmdFinancial_10 = New System.Windows.Forms.Button
		Me._cmdFinancial_9 = New System.Windows.Forms.Button
		Me._cmdUOp_14 = New System.Windows.Forms.Button
		Me._cmdUOp_13 = New System.Windows.Forms.Button
		Me._cmdBiOp_5 = New System.Windows.Forms.Button
		Me._cmdBiOp_6 = New System.Windows.Forms.Button
		Me._cmdBiOp_4 = New System.Windows.Forms.Button
		Me.cmdXchange = New System.Windows.Forms.Button
		Me._cmdUOp_12 = New System.Windows.Forms.Button
		Me._cmdUOp_10 = New System.Windows.Forms.Button
		Me._cmdUOp_11 = New System.Windows.Forms.Button
		Me._cmdUOp_9 = New System.Windows.Forms.Button
		Me.cmdSTO = New System.Windows.Forms.Button
		Me._cmdFinancial_8 = New System.Windows.Forms.Button
		Me._cmdUOp_8 = New System.Windows.Forms.Button
		Me._cmdFinancial_7 = New System.Windows.Forms.Button
		Me._cmdFinancial_6 = New System.Windows.Forms.Button
		Me._cmdFinancial_5 = New System.Windows.Forms.Button
		Me._cmdUOp_7 = New System.Windows.Forms.Button
		Me._cmdMemory_5 = New System.Windows.Forms.Button
		Me._cmdUOp_6 = New System.Windows.Forms.Button
		Me._cmdUOp_5 = New System.Windows.Forms.Button
		Me._cmdUOp_4 = New System.Windows.Forms.Button
		Me.cmdCal = New System.Windows.Forms.Button
		Me.cmdRecall = New System.Windows.Forms.Button
		Me._cmdFinancial_4 = New System.Windows.Forms.Button
		Me._cmdFinancial_3 = New System.Windows.Forms.Button
		Me._cmdFinancial_2 = New System.Windows.Forms.Button
		Me._cmdFinancial_1 = New System.Windows.Forms.Button
		Me._cmdFinancial_0 = New System.Windows.Forms.Button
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
		Me.lltINTBase = New LoudControls.LoudListBox
		Me.lltPMTMode = New LoudControls.LoudListBox
		Me.lltOddPeriod = New LoudControls.LoudListBox
		Me.AppSpy = New AxAPPWMSPYLib.AxAppWMSpy
		Me.cbInvertKeypad = New System.Windows.Forms.CheckBox
		Me.MainMenu1.SuspendLayout()
		CType(Me.AppSpy, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnView, Me.mnHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(699, 28)
		Me.MainMenu1.TabIndex = 65
		'
		'mnFile
		'
		Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFileExit})
		Me.mnFile.Name = "mnFile"
		Me.mnFile.Size = New System.Drawing.Size(44, 24)
		Me.mnFile.Text = "&File"
		'
		'mnFileExit
		'
		Me.mnFileExit.Name = "mnFileExit"
		Me.mnFileExit.Size = New System.Drawing.Size(108, 26)
		Me.mnFileExit.Text = "E&xit"
		'
		'mnView
		'
		Me.mnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSci, Me.mnSta, Me.mnStd, Me.mnBsn})
		Me.mnView.Name = "mnView"
		Me.mnView.Size = New System.Drawing.Size(53, 24)
		Me.mnView.Text = "&View"
		'
		'mnSci
		'
		Me.mnSci.Name = "mnSci"
		Me.mnSci.ShortcutKeys = System.Windows.Forms.Keys.F5
		Me.mnSci.Size = New System.Drawing.Size(168, 26)
		Me.mnSci.Text = "Scientific"
		'
		'mnSta
		'
		Me.mnSta.Name = "mnSta"
		Me.mnSta.ShortcutKeys = System.Windows.Forms.Keys.F6
		Me.mnSta.Size = New System.Drawing.Size(168, 26)
		Me.mnSta.Text = "Statistics"
		'
		'mnStd
		'
		Me.mnStd.Name = "mnStd"
		Me.mnStd.ShortcutKeys = System.Windows.Forms.Keys.F8
		Me.mnStd.Size = New System.Drawing.Size(168, 26)
		Me.mnStd.Text = "Standard"
		'
		'mnBsn
		'
		Me.mnBsn.Checked = True
		Me.mnBsn.CheckState = System.Windows.Forms.CheckState.Checked
		Me.mnBsn.Name = "mnBsn"
		Me.mnBsn.ShortcutKeys = System.Windows.Forms.Keys.F9
		Me.mnBsn.Size = New System.Drawing.Size(168, 26)
		Me.mnBsn.Text = "Business"
		'
		'mnHelp
		'
		Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnHelpAbout, Me.mnHotKey})
		Me.mnHelp.Name = "mnHelp"
		Me.mnHelp.Size = New System.Drawing.Size(53, 24)
		Me.mnHelp.Text = "&Help"
		'
		'mnHelpAbout
		'
		Me.mnHelpAbout.Name = "mnHelpAbout"
		Me.mnHelpAbout.Size = New System.Drawing.Size(319, 26)
		Me.mnHelpAbout.Text = "&About DALNELIO Calculator Application..."
		'
		'mnHotKey
		'
		Me.mnHotKey.Name = "mnHotKey"
		Me.mnHotKey.ShortcutKeys = System.Windows.Forms.Keys.F3
		Me.mnHotKey.Size = New System.Drawing.Size(319, 26)
		Me.mnHotKey.Text = "Calculator Hot Keys..."
		'
		'cbSpeak
		'
		Me.cbSpeak.BackColor = System.Drawing.SystemColors.Control
		Me.cbSpeak.Checked = True
		Me.cbSpeak.CheckState = System.Windows.Forms.CheckState.Checked
		Me.cbSpeak.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbSpeak.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSpeak.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbSpeak.Location = New System.Drawing.Point(50, 490)
		Me.cbSpeak.Name = "cbSpeak"
		Me.cbSpeak.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbSpeak.Size = New System.Drawing.Size(141, 25)
		Me.cbSpeak.TabIndex = 63
		Me.cbSpeak.Text = "Speech"
		Me.cbSpeak.UseVisualStyleBackColor = False
		'
		'cbInvertKeypad
		'
		Me.cbInvertKeypad.BackColor = System.Drawing.SystemColors.Control
		Me.cbInvertKeypad.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbInvertKeypad.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbInvertKeypad.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbInvertKeypad.Location = New System.Drawing.Point(230, 490)
		Me.cbInvertKeypad.Name = "cbInvertKeypad"
		Me.cbInvertKeypad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbInvertKeypad.Size = New System.Drawing.Size(141, 25)
		Me.cbInvertKeypad.TabIndex = 64
		Me.cbInvertKeypad.Text = "Invert Keypad"
		Me.cbInvertKeypad.UseVisualStyleBackColor = False
		'
		'_cmdUOp_15
		'
		Me._cmdUOp_15.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_15.Location = New System.Drawing.Point(170, 220)
		Me._cmdUOp_15.Name = "_cmdUOp_15"
		Me._cmdUOp_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_15.Size = New System.Drawing.Size(64, 42)
		Me._cmdUOp_15.TabIndex = 11
		Me._cmdUOp_15.Text = "DYS"
		Me._cmdUOp_15.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_10
		'
		Me._cmdFinancial_10.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_10.Location = New System.Drawing.Point(110, 220)
		Me._cmdFinancial_10.Name = "_cmdFinancial_10"
		Me._cmdFinancial_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_10.Size = New System.Drawing.Size(54, 42)
		Me._cmdFinancial_10.TabIndex = 10
		Me._cmdFinancial_10.Text = "end"
		Me._cmdFinancial_10.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_9
		'
		Me._cmdFinancial_9.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_9.Location = New System.Drawing.Point(50, 220)
		Me._cmdFinancial_9.Name = "_cmdFinancial_9"
		Me._cmdFinancial_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_9.Size = New System.Drawing.Size(54, 42)
		Me._cmdFinancial_9.TabIndex = 9
		Me._cmdFinancial_9.Text = "beg"
		Me._cmdFinancial_9.UseVisualStyleBackColor = False
		'
		'_cmdUOp_14
		'
		Me._cmdUOp_14.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_14.Location = New System.Drawing.Point(310, 220)
		Me._cmdUOp_14.Name = "_cmdUOp_14"
		Me._cmdUOp_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_14.Size = New System.Drawing.Size(64, 42)
		Me._cmdUOp_14.TabIndex = 13
		Me._cmdUOp_14.Text = "YTM"
		Me._cmdUOp_14.UseVisualStyleBackColor = False
		'
		'_cmdUOp_13
		'
		Me._cmdUOp_13.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_13.Location = New System.Drawing.Point(240, 220)
		Me._cmdUOp_13.Name = "_cmdUOp_13"
		Me._cmdUOp_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_13.Size = New System.Drawing.Size(64, 42)
		Me._cmdUOp_13.TabIndex = 12
		Me._cmdUOp_13.Text = "Price"
		Me._cmdUOp_13.UseVisualStyleBackColor = False
		'
		'_cmdBiOp_5
		'
		Me._cmdBiOp_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_5.Location = New System.Drawing.Point(240, 320)
		Me._cmdBiOp_5.Name = "_cmdBiOp_5"
		Me._cmdBiOp_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_5.Size = New System.Drawing.Size(64, 42)
		Me._cmdBiOp_5.TabIndex = 22
		Me._cmdBiOp_5.Text = "%T"
		Me._cmdBiOp_5.UseVisualStyleBackColor = False
		'
		'_cmdBiOp_6
		'
		Me._cmdBiOp_6.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_6.Location = New System.Drawing.Point(310, 320)
		Me._cmdBiOp_6.Name = "_cmdBiOp_6"
		Me._cmdBiOp_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_6.Size = New System.Drawing.Size(64, 42)
		Me._cmdBiOp_6.TabIndex = 23
		Me._cmdBiOp_6.Text = "d%"
		Me._cmdBiOp_6.UseVisualStyleBackColor = False
		'
		'_cmdBiOp_4
		'
		Me._cmdBiOp_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_4.Location = New System.Drawing.Point(170, 320)
		Me._cmdBiOp_4.Name = "_cmdBiOp_4"
		Me._cmdBiOp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_4.Size = New System.Drawing.Size(64, 42)
		Me._cmdBiOp_4.TabIndex = 21
		Me._cmdBiOp_4.Text = "date"
		Me._cmdBiOp_4.UseVisualStyleBackColor = False
		'
		'cmdXchange
		'
		Me.cmdXchange.BackColor = System.Drawing.SystemColors.Control
		Me.cmdXchange.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdXchange.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdXchange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdXchange.Location = New System.Drawing.Point(310, 370)
		Me.cmdXchange.Name = "cmdXchange"
		Me.cmdXchange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdXchange.Size = New System.Drawing.Size(64, 42)
		Me.cmdXchange.TabIndex = 28
		Me.cmdXchange.Text = "x<>y"
		Me.cmdXchange.UseVisualStyleBackColor = False
		'
		'_cmdUOp_12
		'
		Me._cmdUOp_12.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_12.Location = New System.Drawing.Point(240, 370)
		Me._cmdUOp_12.Name = "_cmdUOp_12"
		Me._cmdUOp_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_12.Size = New System.Drawing.Size(64, 42)
		Me._cmdUOp_12.TabIndex = 27
		Me._cmdUOp_12.Text = "AMT"
		Me._cmdUOp_12.UseVisualStyleBackColor = False
		'
		'_cmdUOp_10
		'
		Me._cmdUOp_10.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_10.Location = New System.Drawing.Point(110, 370)
		Me._cmdUOp_10.Name = "_cmdUOp_10"
		Me._cmdUOp_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_10.Size = New System.Drawing.Size(54, 42)
		Me._cmdUOp_10.TabIndex = 25
		Me._cmdUOp_10.Text = "SL"
		Me._cmdUOp_10.UseVisualStyleBackColor = False
		'
		'_cmdUOp_11
		'
		Me._cmdUOp_11.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_11.Location = New System.Drawing.Point(170, 370)
		Me._cmdUOp_11.Name = "_cmdUOp_11"
		Me._cmdUOp_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_11.Size = New System.Drawing.Size(64, 42)
		Me._cmdUOp_11.TabIndex = 26
		Me._cmdUOp_11.Text = "SY"
		Me._cmdUOp_11.UseVisualStyleBackColor = False
		'
		'_cmdUOp_9
		'
		Me._cmdUOp_9.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_9.Location = New System.Drawing.Point(50, 370)
		Me._cmdUOp_9.Name = "_cmdUOp_9"
		Me._cmdUOp_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_9.Size = New System.Drawing.Size(54, 42)
		Me._cmdUOp_9.TabIndex = 24
		Me._cmdUOp_9.Text = "DB"
		Me._cmdUOp_9.UseVisualStyleBackColor = False
		'
		'cmdSTO
		'
		Me.cmdSTO.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSTO.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSTO.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSTO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSTO.Location = New System.Drawing.Point(170, 420)
		Me.cmdSTO.Name = "cmdSTO"
		Me.cmdSTO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSTO.Size = New System.Drawing.Size(64, 42)
		Me.cmdSTO.TabIndex = 31
		Me.cmdSTO.Text = "STO"
		Me.cmdSTO.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_8
		'
		Me._cmdFinancial_8.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_8.Location = New System.Drawing.Point(50, 270)
		Me._cmdFinancial_8.Name = "_cmdFinancial_8"
		Me._cmdFinancial_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_8.Size = New System.Drawing.Size(54, 42)
		Me._cmdFinancial_8.TabIndex = 14
		Me._cmdFinancial_8.Text = "j"
		Me._cmdFinancial_8.UseVisualStyleBackColor = False
		'
		'_cmdUOp_8
		'
		Me._cmdUOp_8.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_8.Location = New System.Drawing.Point(50, 320)
		Me._cmdUOp_8.Name = "_cmdUOp_8"
		Me._cmdUOp_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_8.Size = New System.Drawing.Size(54, 42)
		Me._cmdUOp_8.TabIndex = 19
		Me._cmdUOp_8.Text = "IRR"
		Me._cmdUOp_8.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_7
		'
		Me._cmdFinancial_7.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_7.Location = New System.Drawing.Point(110, 270)
		Me._cmdFinancial_7.Name = "_cmdFinancial_7"
		Me._cmdFinancial_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_7.Size = New System.Drawing.Size(54, 42)
		Me._cmdFinancial_7.TabIndex = 15
		Me._cmdFinancial_7.Text = "Nj"
		Me._cmdFinancial_7.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_6
		'
		Me._cmdFinancial_6.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_6.Location = New System.Drawing.Point(240, 270)
		Me._cmdFinancial_6.Name = "_cmdFinancial_6"
		Me._cmdFinancial_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_6.Size = New System.Drawing.Size(64, 42)
		Me._cmdFinancial_6.TabIndex = 17
		Me._cmdFinancial_6.Text = "CFj"
		Me._cmdFinancial_6.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_5
		'
		Me._cmdFinancial_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_5.Location = New System.Drawing.Point(170, 270)
		Me._cmdFinancial_5.Name = "_cmdFinancial_5"
		Me._cmdFinancial_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_5.Size = New System.Drawing.Size(64, 42)
		Me._cmdFinancial_5.TabIndex = 16
		Me._cmdFinancial_5.Text = "CF0"
		Me._cmdFinancial_5.UseVisualStyleBackColor = False
		'
		'_cmdUOp_7
		'
		Me._cmdUOp_7.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_7.Location = New System.Drawing.Point(310, 270)
		Me._cmdUOp_7.Name = "_cmdUOp_7"
		Me._cmdUOp_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_7.Size = New System.Drawing.Size(64, 42)
		Me._cmdUOp_7.TabIndex = 18
		Me._cmdUOp_7.Text = "NPV"
		Me._cmdUOp_7.UseVisualStyleBackColor = False
		'
		'_cmdMemory_5
		'
		Me._cmdMemory_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_5.Location = New System.Drawing.Point(590, 120)
		Me._cmdMemory_5.Name = "_cmdMemory_5"
		Me._cmdMemory_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_5.Size = New System.Drawing.Size(57, 42)
		Me._cmdMemory_5.TabIndex = 34
		Me._cmdMemory_5.Text = "CF"
		Me._cmdMemory_5.UseVisualStyleBackColor = False
		'
		'_cmdUOp_6
		'
		Me._cmdUOp_6.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_6.Location = New System.Drawing.Point(110, 420)
		Me._cmdUOp_6.Name = "_cmdUOp_6"
		Me._cmdUOp_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_6.Size = New System.Drawing.Size(54, 42)
		Me._cmdUOp_6.TabIndex = 30
		Me._cmdUOp_6.Text = "/12"
		Me._cmdUOp_6.UseVisualStyleBackColor = False
		'
		'_cmdUOp_5
		'
		Me._cmdUOp_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_5.Location = New System.Drawing.Point(50, 420)
		Me._cmdUOp_5.Name = "_cmdUOp_5"
		Me._cmdUOp_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_5.Size = New System.Drawing.Size(54, 42)
		Me._cmdUOp_5.TabIndex = 29
		Me._cmdUOp_5.Text = "x12"
		Me._cmdUOp_5.UseVisualStyleBackColor = False
		'
		'_cmdUOp_4
		'
		Me._cmdUOp_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_4.Location = New System.Drawing.Point(110, 320)
		Me._cmdUOp_4.Name = "_cmdUOp_4"
		Me._cmdUOp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_4.Size = New System.Drawing.Size(54, 42)
		Me._cmdUOp_4.TabIndex = 20
		Me._cmdUOp_4.Text = "INT"
		Me._cmdUOp_4.UseVisualStyleBackColor = False
		'
		'cmdCal
		'
		Me.cmdCal.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCal.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCal.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCal.Location = New System.Drawing.Point(310, 420)
		Me.cmdCal.Name = "cmdCal"
		Me.cmdCal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCal.Size = New System.Drawing.Size(64, 42)
		Me.cmdCal.TabIndex = 33
		Me.cmdCal.Text = "CAL"
		Me.cmdCal.UseVisualStyleBackColor = False
		'
		'cmdRecall
		'
		Me.cmdRecall.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRecall.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRecall.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRecall.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRecall.Location = New System.Drawing.Point(240, 420)
		Me.cmdRecall.Name = "cmdRecall"
		Me.cmdRecall.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRecall.Size = New System.Drawing.Size(64, 42)
		Me.cmdRecall.TabIndex = 32
		Me.cmdRecall.Text = "RCL"
		Me.cmdRecall.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_4
		'
		Me._cmdFinancial_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_4.Location = New System.Drawing.Point(310, 170)
		Me._cmdFinancial_4.Name = "_cmdFinancial_4"
		Me._cmdFinancial_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_4.Size = New System.Drawing.Size(64, 42)
		Me._cmdFinancial_4.TabIndex = 8
		Me._cmdFinancial_4.Text = "FV"
		Me._cmdFinancial_4.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_3
		'
		Me._cmdFinancial_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_3.Location = New System.Drawing.Point(240, 170)
		Me._cmdFinancial_3.Name = "_cmdFinancial_3"
		Me._cmdFinancial_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_3.Size = New System.Drawing.Size(64, 42)
		Me._cmdFinancial_3.TabIndex = 7
		Me._cmdFinancial_3.Text = "PMT"
		Me._cmdFinancial_3.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_2
		'
		Me._cmdFinancial_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_2.Location = New System.Drawing.Point(170, 170)
		Me._cmdFinancial_2.Name = "_cmdFinancial_2"
		Me._cmdFinancial_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_2.Size = New System.Drawing.Size(64, 42)
		Me._cmdFinancial_2.TabIndex = 6
		Me._cmdFinancial_2.Text = "PV"
		Me._cmdFinancial_2.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_1
		'
		Me._cmdFinancial_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_1.Location = New System.Drawing.Point(110, 170)
		Me._cmdFinancial_1.Name = "_cmdFinancial_1"
		Me._cmdFinancial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_1.Size = New System.Drawing.Size(54, 42)
		Me._cmdFinancial_1.TabIndex = 5
		Me._cmdFinancial_1.Text = "i"
		Me._cmdFinancial_1.UseVisualStyleBackColor = False
		'
		'_cmdFinancial_0
		'
		Me._cmdFinancial_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdFinancial_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdFinancial_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdFinancial_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdFinancial_0.Location = New System.Drawing.Point(50, 170)
		Me._cmdFinancial_0.Name = "_cmdFinancial_0"
		Me._cmdFinancial_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdFinancial_0.Size = New System.Drawing.Size(54, 42)
		Me._cmdFinancial_0.TabIndex = 4
		Me._cmdFinancial_0.Text = "n"
		Me._cmdFinancial_0.UseVisualStyleBackColor = False
		'
		'txtMemory
		'
		Me.txtMemory.AcceptsReturn = True
		Me.txtMemory.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtMemory.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMemory.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMemory.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMemory.Location = New System.Drawing.Point(390, 120)
		Me.txtMemory.MaxLength = 0
		Me.txtMemory.Name = "txtMemory"
		Me.txtMemory.ReadOnly = True
		Me.txtMemory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMemory.Size = New System.Drawing.Size(52, 23)
		Me.txtMemory.TabIndex = 62
		Me.txtMemory.TabStop = False
		Me.txtMemory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_cmdUOp_3
		'
		Me._cmdUOp_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_3.Location = New System.Drawing.Point(590, 270)
		Me._cmdUOp_3.Name = "_cmdUOp_3"
		Me._cmdUOp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_3.Size = New System.Drawing.Size(57, 42)
		Me._cmdUOp_3.TabIndex = 55
		Me._cmdUOp_3.Text = "%"
		Me._cmdUOp_3.UseVisualStyleBackColor = False
		'
		'cmdBackspace
		'
		Me.cmdBackspace.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBackspace.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBackspace.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBackspace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBackspace.Location = New System.Drawing.Point(390, 170)
		Me.cmdBackspace.Name = "cmdBackspace"
		Me.cmdBackspace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBackspace.Size = New System.Drawing.Size(132, 42)
		Me.cmdBackspace.TabIndex = 35
		Me.cmdBackspace.Text = "Backspace"
		Me.cmdBackspace.UseVisualStyleBackColor = False
		'
		'_cmdMemory_4
		'
		Me._cmdMemory_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_4.Location = New System.Drawing.Point(590, 170)
		Me._cmdMemory_4.Name = "_cmdMemory_4"
		Me._cmdMemory_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_4.Size = New System.Drawing.Size(57, 42)
		Me._cmdMemory_4.TabIndex = 37
		Me._cmdMemory_4.Text = "C"
		Me._cmdMemory_4.UseVisualStyleBackColor = False
		'
		'_cmdMemory_3
		'
		Me._cmdMemory_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_3.Location = New System.Drawing.Point(520, 420)
		Me._cmdMemory_3.Name = "_cmdMemory_3"
		Me._cmdMemory_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_3.Size = New System.Drawing.Size(52, 42)
		Me._cmdMemory_3.TabIndex = 60
		Me._cmdMemory_3.Text = "M+"
		Me._cmdMemory_3.UseVisualStyleBackColor = False
		'
		'_cmdMemory_2
		'
		Me._cmdMemory_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_2.Location = New System.Drawing.Point(450, 420)
		Me._cmdMemory_2.Name = "_cmdMemory_2"
		Me._cmdMemory_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_2.Size = New System.Drawing.Size(52, 42)
		Me._cmdMemory_2.TabIndex = 59
		Me._cmdMemory_2.Text = "MS"
		Me._cmdMemory_2.UseVisualStyleBackColor = False
		'
		'_cmdMemory_1
		'
		Me._cmdMemory_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_1.Location = New System.Drawing.Point(390, 420)
		Me._cmdMemory_1.Name = "_cmdMemory_1"
		Me._cmdMemory_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_1.Size = New System.Drawing.Size(52, 42)
		Me._cmdMemory_1.TabIndex = 58
		Me._cmdMemory_1.Text = "MR"
		Me._cmdMemory_1.UseVisualStyleBackColor = False
		'
		'_cmdMemory_0
		'
		Me._cmdMemory_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMemory_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMemory_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMemory_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMemory_0.Location = New System.Drawing.Point(590, 420)
		Me._cmdMemory_0.Name = "_cmdMemory_0"
		Me._cmdMemory_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMemory_0.Size = New System.Drawing.Size(52, 42)
		Me._cmdMemory_0.TabIndex = 61
		Me._cmdMemory_0.Text = "MC"
		Me._cmdMemory_0.UseVisualStyleBackColor = False
		'
		'_cmdUOp_2
		'
		Me._cmdUOp_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_2.Location = New System.Drawing.Point(590, 320)
		Me._cmdUOp_2.Name = "_cmdUOp_2"
		Me._cmdUOp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_2.Size = New System.Drawing.Size(57, 42)
		Me._cmdUOp_2.TabIndex = 56
		Me._cmdUOp_2.Text = "1/x"
		Me._cmdUOp_2.UseVisualStyleBackColor = False
		'
		'_cmdUOp_0
		'
		Me._cmdUOp_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_0.Location = New System.Drawing.Point(590, 220)
		Me._cmdUOp_0.Name = "_cmdUOp_0"
		Me._cmdUOp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_0.Size = New System.Drawing.Size(57, 42)
		Me._cmdUOp_0.TabIndex = 54
		Me._cmdUOp_0.Text = "sqrt"
		Me._cmdUOp_0.UseVisualStyleBackColor = False
		'
		'_cmdUOp_1
		'
		Me._cmdUOp_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUOp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUOp_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUOp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdUOp_1.Location = New System.Drawing.Point(440, 370)
		Me._cmdUOp_1.Name = "_cmdUOp_1"
		Me._cmdUOp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUOp_1.Size = New System.Drawing.Size(42, 42)
		Me._cmdUOp_1.TabIndex = 48
		Me._cmdUOp_1.Text = "+/-"
		Me._cmdUOp_1.UseVisualStyleBackColor = False
		'
		'_cmdBiOp_0
		'
		Me._cmdBiOp_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_0.Location = New System.Drawing.Point(540, 270)
		Me._cmdBiOp_0.Name = "_cmdBiOp_0"
		Me._cmdBiOp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_0.Size = New System.Drawing.Size(42, 42)
		Me._cmdBiOp_0.TabIndex = 51
		Me._cmdBiOp_0.Text = "*"
		Me._cmdBiOp_0.UseVisualStyleBackColor = False
		'
		'_cmdBiOp_2
		'
		Me._cmdBiOp_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_2.Location = New System.Drawing.Point(540, 320)
		Me._cmdBiOp_2.Name = "_cmdBiOp_2"
		Me._cmdBiOp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_2.Size = New System.Drawing.Size(42, 42)
		Me._cmdBiOp_2.TabIndex = 52
		Me._cmdBiOp_2.Text = "-"
		Me._cmdBiOp_2.UseVisualStyleBackColor = False
		'
		'_cmdBiOp_3
		'
		Me._cmdBiOp_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_3.Location = New System.Drawing.Point(540, 370)
		Me._cmdBiOp_3.Name = "_cmdBiOp_3"
		Me._cmdBiOp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_3.Size = New System.Drawing.Size(42, 42)
		Me._cmdBiOp_3.TabIndex = 53
		Me._cmdBiOp_3.Text = "+"
		Me._cmdBiOp_3.UseVisualStyleBackColor = False
		'
		'_cmdBiOp_1
		'
		Me._cmdBiOp_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBiOp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBiOp_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBiOp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdBiOp_1.Location = New System.Drawing.Point(540, 220)
		Me._cmdBiOp_1.Name = "_cmdBiOp_1"
		Me._cmdBiOp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBiOp_1.Size = New System.Drawing.Size(42, 42)
		Me._cmdBiOp_1.TabIndex = 50
		Me._cmdBiOp_1.Text = "/"
		Me._cmdBiOp_1.UseVisualStyleBackColor = False
		'
		'cmdCE
		'
		Me.cmdCE.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCE.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCE.Location = New System.Drawing.Point(530, 170)
		Me.cmdCE.Name = "cmdCE"
		Me.cmdCE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCE.Size = New System.Drawing.Size(54, 42)
		Me.cmdCE.TabIndex = 36
		Me.cmdCE.Text = "CE"
		Me.cmdCE.UseVisualStyleBackColor = False
		'
		'cmdDecimal
		'
		Me.cmdDecimal.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDecimal.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDecimal.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDecimal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDecimal.Location = New System.Drawing.Point(490, 370)
		Me.cmdDecimal.Name = "cmdDecimal"
		Me.cmdDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDecimal.Size = New System.Drawing.Size(42, 42)
		Me.cmdDecimal.TabIndex = 49
		Me.cmdDecimal.Text = "."
		Me.cmdDecimal.UseVisualStyleBackColor = False
		'
		'_cmdDigit_5
		'
		Me._cmdDigit_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_5.Location = New System.Drawing.Point(440, 270)
		Me._cmdDigit_5.Name = "_cmdDigit_5"
		Me._cmdDigit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_5.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_5.TabIndex = 42
		Me._cmdDigit_5.Text = "5"
		Me._cmdDigit_5.UseVisualStyleBackColor = False
		'
		'_cmdDigit_7
		'
		Me._cmdDigit_7.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_7.Location = New System.Drawing.Point(390, 220)
		Me._cmdDigit_7.Name = "_cmdDigit_7"
		Me._cmdDigit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_7.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_7.TabIndex = 38
		Me._cmdDigit_7.Text = "7"
		Me._cmdDigit_7.UseVisualStyleBackColor = False
		'
		'_cmdDigit_8
		'
		Me._cmdDigit_8.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_8.Location = New System.Drawing.Point(440, 220)
		Me._cmdDigit_8.Name = "_cmdDigit_8"
		Me._cmdDigit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_8.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_8.TabIndex = 39
		Me._cmdDigit_8.Text = "8"
		Me._cmdDigit_8.UseVisualStyleBackColor = False
		'
		'_cmdDigit_9
		'
		Me._cmdDigit_9.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_9.Location = New System.Drawing.Point(490, 220)
		Me._cmdDigit_9.Name = "_cmdDigit_9"
		Me._cmdDigit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_9.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_9.TabIndex = 40
		Me._cmdDigit_9.Text = "9"
		Me._cmdDigit_9.UseVisualStyleBackColor = False
		'
		'_cmdDigit_1
		'
		Me._cmdDigit_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_1.Location = New System.Drawing.Point(390, 320)
		Me._cmdDigit_1.Name = "_cmdDigit_1"
		Me._cmdDigit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_1.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_1.TabIndex = 44
		Me._cmdDigit_1.Text = "1"
		Me._cmdDigit_1.UseVisualStyleBackColor = False
		'
		'_cmdDigit_2
		'
		Me._cmdDigit_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_2.Location = New System.Drawing.Point(440, 320)
		Me._cmdDigit_2.Name = "_cmdDigit_2"
		Me._cmdDigit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_2.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_2.TabIndex = 45
		Me._cmdDigit_2.Text = "2"
		Me._cmdDigit_2.UseVisualStyleBackColor = False
		'
		'_cmdDigit_4
		'
		Me._cmdDigit_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_4.Location = New System.Drawing.Point(390, 270)
		Me._cmdDigit_4.Name = "_cmdDigit_4"
		Me._cmdDigit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_4.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_4.TabIndex = 41
		Me._cmdDigit_4.Text = "4"
		Me._cmdDigit_4.UseVisualStyleBackColor = False
		'
		'_cmdDigit_6
		'
		Me._cmdDigit_6.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_6.Location = New System.Drawing.Point(490, 270)
		Me._cmdDigit_6.Name = "_cmdDigit_6"
		Me._cmdDigit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_6.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_6.TabIndex = 43
		Me._cmdDigit_6.Text = "6"
		Me._cmdDigit_6.UseVisualStyleBackColor = False
		'
		'_cmdDigit_0
		'
		Me._cmdDigit_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_0.Location = New System.Drawing.Point(390, 370)
		Me._cmdDigit_0.Name = "_cmdDigit_0"
		Me._cmdDigit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_0.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_0.TabIndex = 47
		Me._cmdDigit_0.Text = "0"
		Me._cmdDigit_0.UseVisualStyleBackColor = False
		'
		'_cmdDigit_3
		'
		Me._cmdDigit_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdDigit_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdDigit_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdDigit_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdDigit_3.Location = New System.Drawing.Point(490, 320)
		Me._cmdDigit_3.Name = "_cmdDigit_3"
		Me._cmdDigit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdDigit_3.Size = New System.Drawing.Size(42, 42)
		Me._cmdDigit_3.TabIndex = 46
		Me._cmdDigit_3.Text = "3"
		Me._cmdDigit_3.UseVisualStyleBackColor = False
		'
		'cmdEqual
		'
		Me.cmdEqual.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEqual.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEqual.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEqual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEqual.Location = New System.Drawing.Point(590, 370)
		Me.cmdEqual.Name = "cmdEqual"
		Me.cmdEqual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEqual.Size = New System.Drawing.Size(57, 42)
		Me.cmdEqual.TabIndex = 57
		Me.cmdEqual.Text = "="
		Me.cmdEqual.UseVisualStyleBackColor = False
		'
		'txtDisplay
		'
		Me.txtDisplay.AcceptsReturn = True
		Me.txtDisplay.BackColor = System.Drawing.SystemColors.Window
		Me.txtDisplay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDisplay.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDisplay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDisplay.Location = New System.Drawing.Point(50, 60)
		Me.txtDisplay.MaxLength = 0
		Me.txtDisplay.Name = "txtDisplay"
		Me.txtDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDisplay.Size = New System.Drawing.Size(592, 23)
		Me.txtDisplay.TabIndex = 0
		Me.txtDisplay.Text = "0"
		Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lltINTBase
		'
		Me.lltINTBase.Circular = False
		Me.lltINTBase.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		Me.lltINTBase.HelpString = Nothing
		Me.lltINTBase.ItemHeight = 16
		Me.lltINTBase.ListPosAct = 0
		Me.lltINTBase.ListPosStr = Nothing
		Me.lltINTBase.Location = New System.Drawing.Point(50, 120)
		Me.lltINTBase.Mnemonic = Nothing
		Me.lltINTBase.MsgBase = 0
		Me.lltINTBase.Name = "lltINTBase"
		Me.lltINTBase.Quiescent = False
		Me.lltINTBase.Size = New System.Drawing.Size(72, 28)
		Me.lltINTBase.TabIndex = 1
		'
		'lltPMTMode
		'
		Me.lltPMTMode.Circular = False
		Me.lltPMTMode.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		Me.lltPMTMode.HelpString = Nothing
		Me.lltPMTMode.ItemHeight = 16
		Me.lltPMTMode.ListPosAct = 0
		Me.lltPMTMode.ListPosStr = Nothing
		Me.lltPMTMode.Location = New System.Drawing.Point(130, 120)
		Me.lltPMTMode.Mnemonic = Nothing
		Me.lltPMTMode.MsgBase = 0
		Me.lltPMTMode.Name = "lltPMTMode"
		Me.lltPMTMode.Quiescent = False
		Me.lltPMTMode.Size = New System.Drawing.Size(94, 28)
		Me.lltPMTMode.TabIndex = 2
		'
		'lltOddPeriod
		'
		Me.lltOddPeriod.Circular = False
		Me.lltOddPeriod.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		Me.lltOddPeriod.HelpString = Nothing
		Me.lltOddPeriod.ItemHeight = 16
		Me.lltOddPeriod.ListPosAct = 0
		Me.lltOddPeriod.ListPosStr = Nothing
		Me.lltOddPeriod.Location = New System.Drawing.Point(230, 120)
		Me.lltOddPeriod.Mnemonic = Nothing
		Me.lltOddPeriod.MsgBase = 0
		Me.lltOddPeriod.Name = "lltOddPeriod"
		Me.lltOddPeriod.Quiescent = False
		Me.lltOddPeriod.Size = New System.Drawing.Size(142, 28)
		Me.lltOddPeriod.TabIndex = 3
		'
		'AppSpy
		'
		Me.AppSpy.Enabled = True
		Me.AppSpy.Location = New System.Drawing.Point(460, 120)
		Me.AppSpy.Name = "AppSpy"
		Me.AppSpy.OcxState = CType(resources.GetObject("AppSpy.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AppSpy.Size = New System.Drawing.Size(41, 31)
		Me.AppSpy.TabIndex = 64
		'
		'frmBusiness
		'
		Me.AcceptButton = Me.cmdEqual
		Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(699, 542)
		Me.Controls.Add(Me.cbInvertKeypad)
		Me.Controls.Add(Me.cbSpeak)
		Me.Controls.Add(Me._cmdUOp_15)
		Me.Controls.Add(Me._cmdFinancial_10)
		Me.Controls.Add(Me._cmdFinancial_9)
		Me.Controls.Add(Me._cmdUOp_14)
		Me.Controls.Add(Me._cmdUOp_13)
		Me.Controls.Add(Me._cmdBiOp_5)
		Me.Controls.Add(Me._cmdBiOp_6)
		Me.Controls.Add(Me._cmdBiOp_4)
		Me.Controls.Add(Me.cmdXchange)
		Me.Controls.Add(Me._cmdUOp_12)
		Me.Controls.Add(Me._cmdUOp_10)
		Me.Controls.Add(Me._cmdUOp_11)
		Me.Controls.Add(Me._cmdUOp_9)
		Me.Controls.Add(Me.cmdSTO)
		Me.Controls.Add(Me._cmdFinancial_8)
		Me.Controls.Add(Me._cmdUOp_8)
		Me.Controls.Add(Me._cmdFinancial_7)
		Me.Controls.Add(Me._cmdFinancial_6)
		Me.Controls.Add(Me._cmdFinancial_5)
		Me.Controls.Add(Me._cmdUOp_7)
		Me.Controls.Add(Me._cmdMemory_5)
		Me.Controls.Add(Me._cmdUOp_6)
		Me.Controls.Add(Me._cmdUOp_5)
		Me.Controls.Add(Me._cmdUOp_4)
		Me.Controls.Add(Me.cmdCal)
		Me.Controls.Add(Me.cmdRecall)
		Me.Controls.Add(Me._cmdFinancial_4)
		Me.Controls.Add(Me._cmdFinancial_3)
		Me.Controls.Add(Me._cmdFinancial_2)
		Me.Controls.Add(Me._cmdFinancial_1)
		Me.Controls.Add(Me._cmdFinancial_0)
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
		Me.Controls.Add(Me.lltINTBase)
		Me.Controls.Add(Me.lltPMTMode)
		Me.Controls.Add(Me.lltOddPeriod)
		Me.Controls.Add(Me.AppSpy)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(10, 72)
		Me.MaximizeBox = False
		Me.Name = "frmBusiness"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "DALNELIO Calculator"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		CType(Me.AppSpy, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 

End Class
