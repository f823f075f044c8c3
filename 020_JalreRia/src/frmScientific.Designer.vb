Partial Class frmScientific
    Inherits JalreRia.frmCalculatorBase

    'NOTE: This procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScientific))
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
        Me.mnInv = New System.Windows.Forms.ToolStripMenuItem
        Me.cbSpeak = New System.Windows.Forms.CheckBox
        Me.txtMemory = New System.Windows.Forms.TextBox
        Me._cmdUOp_16 = New System.Windows.Forms.Button
        Me._cmdUOp_15 = New System.Windows.Forms.Button
        Me._cmdUOp_14 = New System.Windows.Forms.Button
        Me._cmdUOp_13 = New System.Windows.Forms.Button
        Me._cmdDigit_15 = New System.Windows.Forms.Button
        Me._cmdDigit_14 = New System.Windows.Forms.Button
        Me._cmdDigit_13 = New System.Windows.Forms.Button
        Me._cmdDigit_12 = New System.Windows.Forms.Button
        Me._cmdDigit_11 = New System.Windows.Forms.Button
        Me._cmdDigit_10 = New System.Windows.Forms.Button
        Me._cmdUOp_3 = New System.Windows.Forms.Button
        Me._cmdBiOp_9 = New System.Windows.Forms.Button
        Me._cmdBiOp_8 = New System.Windows.Forms.Button
        Me._cmdUOp_12 = New System.Windows.Forms.Button
        Me._cmdUOp_11 = New System.Windows.Forms.Button
        Me._cmdUOp_10 = New System.Windows.Forms.Button
        Me._cmdUOp_9 = New System.Windows.Forms.Button
        Me._cmdUOp_8 = New System.Windows.Forms.Button
        Me._cmdBiOp_7 = New System.Windows.Forms.Button
        Me._cmdUOp_7 = New System.Windows.Forms.Button
        Me._cmdBiOp_6 = New System.Windows.Forms.Button
        Me._cmdBiOp_5 = New System.Windows.Forms.Button
        Me._cmdBiOp_4 = New System.Windows.Forms.Button
        Me.cbHyp = New System.Windows.Forms.CheckBox
        Me.cbInv = New System.Windows.Forms.CheckBox
        Me._cmdUOp_6 = New System.Windows.Forms.Button
        Me._cmdUOp_5 = New System.Windows.Forms.Button
        Me._cmdUOp_4 = New System.Windows.Forms.Button
        Me.lltTrigMode = New LoudControls.LoudListBox
        Me._cmdMemory_5 = New System.Windows.Forms.Button
        Me.cmdRightParen = New System.Windows.Forms.Button
        Me.cmdLeftParen = New System.Windows.Forms.Button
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
        Me.lltNumBase = New LoudControls.LoudListBox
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
        Me.MainMenu1.Size = New System.Drawing.Size(699, 24)
        Me.MainMenu1.TabIndex = 63
        '
        'mnFile
        '
        Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFileExit})
        Me.mnFile.Name = "mnFile"
        Me.mnFile.Size = New System.Drawing.Size(37, 20)
        Me.mnFile.Text = "&File"
        '
        'mnFileExit
        '
        Me.mnFileExit.Name = "mnFileExit"
        Me.mnFileExit.Size = New System.Drawing.Size(92, 22)
        Me.mnFileExit.Text = "E&xit"
        '
        'mnView
        '
        Me.mnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSci, Me.mnSta, Me.mnStd, Me.mnBsn})
        Me.mnView.Name = "mnView"
        Me.mnView.Size = New System.Drawing.Size(44, 20)
        Me.mnView.Text = "&View"
        '
        'mnSci
        '
        Me.mnSci.Checked = True
        Me.mnSci.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnSci.Name = "mnSci"
        Me.mnSci.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnSci.Size = New System.Drawing.Size(141, 22)
        Me.mnSci.Text = "Scientific"
        '
        'mnSta
        '
        Me.mnSta.Name = "mnSta"
        Me.mnSta.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnSta.Size = New System.Drawing.Size(141, 22)
        Me.mnSta.Text = "Statistics"
        '
        'mnStd
        '
        Me.mnStd.Name = "mnStd"
        Me.mnStd.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnStd.Size = New System.Drawing.Size(141, 22)
        Me.mnStd.Text = "Standard"
        '
        'mnBsn
        '
        Me.mnBsn.Name = "mnBsn"
        Me.mnBsn.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnBsn.Size = New System.Drawing.Size(141, 22)
        Me.mnBsn.Text = "Business"
        '
        'mnHelp
        '
        Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnHelpAbout, Me.mnHotKey, Me.mnInv})
        Me.mnHelp.Name = "mnHelp"
        Me.mnHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnHelp.Text = "&Help"
        '
        'mnHelpAbout
        '
        Me.mnHelpAbout.Name = "mnHelpAbout"
        Me.mnHelpAbout.Size = New System.Drawing.Size(262, 22)
        Me.mnHelpAbout.Text = "&About DALNELIO Calculator Application..."
        '
        'mnHotKey
        '
        Me.mnHotKey.Name = "mnHotKey"
        Me.mnHotKey.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnHotKey.Size = New System.Drawing.Size(262, 22)
        Me.mnHotKey.Text = "Calculator Hot Keys..."
        '
        'mnInv
        '
        Me.mnInv.Name = "mnInv"
        Me.mnInv.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnInv.Size = New System.Drawing.Size(262, 22)
        Me.mnInv.Text = "Calculator Inverse Functions..."
        '
        'cbSpeak
        '
        Me.cbSpeak.BackColor = System.Drawing.SystemColors.Control
        Me.cbSpeak.Checked = True
        Me.cbSpeak.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSpeak.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpeak.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSpeak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbSpeak.Location = New System.Drawing.Point(40, 490)
        Me.cbSpeak.Name = "cbSpeak"
        Me.cbSpeak.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbSpeak.Size = New System.Drawing.Size(141, 25)
        Me.cbSpeak.TabIndex = 61
        Me.cbSpeak.Text = "Speech"
        Me.cbSpeak.UseVisualStyleBackColor = False
        '
        'txtMemory
        '
        Me.txtMemory.AcceptsReturn = True
        Me.txtMemory.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtMemory.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMemory.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMemory.Location = New System.Drawing.Point(250, 170)
        Me.txtMemory.MaxLength = 0
        Me.txtMemory.Name = "txtMemory"
        Me.txtMemory.ReadOnly = True
        Me.txtMemory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMemory.Size = New System.Drawing.Size(52, 26)
        Me.txtMemory.TabIndex = 60
        Me.txtMemory.TabStop = False
        Me.txtMemory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_cmdUOp_16
        '
        Me._cmdUOp_16.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_16.Location = New System.Drawing.Point(160, 220)
        Me._cmdUOp_16.Name = "_cmdUOp_16"
        Me._cmdUOp_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_16.Size = New System.Drawing.Size(57, 42)
        Me._cmdUOp_16.TabIndex = 20
        Me._cmdUOp_16.Text = "Rnd"
        Me._cmdUOp_16.UseVisualStyleBackColor = False
        '
        '_cmdUOp_15
        '
        Me._cmdUOp_15.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_15.Location = New System.Drawing.Point(100, 220)
        Me._cmdUOp_15.Name = "_cmdUOp_15"
        Me._cmdUOp_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_15.Size = New System.Drawing.Size(52, 42)
        Me._cmdUOp_15.TabIndex = 15
        Me._cmdUOp_15.Text = "Exp"
        Me._cmdUOp_15.UseVisualStyleBackColor = False
        '
        '_cmdUOp_14
        '
        Me._cmdUOp_14.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_14.Location = New System.Drawing.Point(100, 270)
        Me._cmdUOp_14.Name = "_cmdUOp_14"
        Me._cmdUOp_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_14.Size = New System.Drawing.Size(52, 42)
        Me._cmdUOp_14.TabIndex = 16
        Me._cmdUOp_14.Text = "e^x"
        Me._cmdUOp_14.UseVisualStyleBackColor = False
        '
        '_cmdUOp_13
        '
        Me._cmdUOp_13.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_13.Location = New System.Drawing.Point(40, 220)
        Me._cmdUOp_13.Name = "_cmdUOp_13"
        Me._cmdUOp_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_13.Size = New System.Drawing.Size(54, 42)
        Me._cmdUOp_13.TabIndex = 10
        Me._cmdUOp_13.Text = "F-E"
        Me._cmdUOp_13.UseVisualStyleBackColor = False
        '
        '_cmdDigit_15
        '
        Me._cmdDigit_15.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_15.Enabled = False
        Me._cmdDigit_15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_15.Location = New System.Drawing.Point(570, 420)
        Me._cmdDigit_15.Name = "_cmdDigit_15"
        Me._cmdDigit_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_15.Size = New System.Drawing.Size(54, 42)
        Me._cmdDigit_15.TabIndex = 59
        Me._cmdDigit_15.Text = "F"
        Me._cmdDigit_15.UseVisualStyleBackColor = False
        '
        '_cmdDigit_14
        '
        Me._cmdDigit_14.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_14.Enabled = False
        Me._cmdDigit_14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_14.Location = New System.Drawing.Point(500, 420)
        Me._cmdDigit_14.Name = "_cmdDigit_14"
        Me._cmdDigit_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_14.Size = New System.Drawing.Size(57, 42)
        Me._cmdDigit_14.TabIndex = 58
        Me._cmdDigit_14.Text = "E"
        Me._cmdDigit_14.UseVisualStyleBackColor = False
        '
        '_cmdDigit_13
        '
        Me._cmdDigit_13.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_13.Enabled = False
        Me._cmdDigit_13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_13.Location = New System.Drawing.Point(444, 420)
        Me._cmdDigit_13.Name = "_cmdDigit_13"
        Me._cmdDigit_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_13.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_13.TabIndex = 57
        Me._cmdDigit_13.Text = "D"
        Me._cmdDigit_13.UseVisualStyleBackColor = False
        '
        '_cmdDigit_12
        '
        Me._cmdDigit_12.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_12.Enabled = False
        Me._cmdDigit_12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_12.Location = New System.Drawing.Point(394, 420)
        Me._cmdDigit_12.Name = "_cmdDigit_12"
        Me._cmdDigit_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_12.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_12.TabIndex = 56
        Me._cmdDigit_12.Text = "C"
        Me._cmdDigit_12.UseVisualStyleBackColor = False
        '
        '_cmdDigit_11
        '
        Me._cmdDigit_11.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_11.Enabled = False
        Me._cmdDigit_11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_11.Location = New System.Drawing.Point(344, 420)
        Me._cmdDigit_11.Name = "_cmdDigit_11"
        Me._cmdDigit_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_11.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_11.TabIndex = 55
        Me._cmdDigit_11.Text = "B"
        Me._cmdDigit_11.UseVisualStyleBackColor = False
        '
        '_cmdDigit_10
        '
        Me._cmdDigit_10.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_10.Enabled = False
        Me._cmdDigit_10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_10.Location = New System.Drawing.Point(294, 420)
        Me._cmdDigit_10.Name = "_cmdDigit_10"
        Me._cmdDigit_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_10.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_10.TabIndex = 54
        Me._cmdDigit_10.Text = "A"
        Me._cmdDigit_10.UseVisualStyleBackColor = False
        '
        '_cmdUOp_3
        '
        Me._cmdUOp_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_3.Location = New System.Drawing.Point(500, 270)
        Me._cmdUOp_3.Name = "_cmdUOp_3"
        Me._cmdUOp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_3.Size = New System.Drawing.Size(57, 42)
        Me._cmdUOp_3.TabIndex = 47
        Me._cmdUOp_3.Text = "Int"
        Me._cmdUOp_3.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_9
        '
        Me._cmdBiOp_9.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_9.Location = New System.Drawing.Point(500, 320)
        Me._cmdBiOp_9.Name = "_cmdBiOp_9"
        Me._cmdBiOp_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_9.Size = New System.Drawing.Size(57, 42)
        Me._cmdBiOp_9.TabIndex = 48
        Me._cmdBiOp_9.Text = "Lsh"
        Me._cmdBiOp_9.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_8
        '
        Me._cmdBiOp_8.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_8.Location = New System.Drawing.Point(100, 320)
        Me._cmdBiOp_8.Name = "_cmdBiOp_8"
        Me._cmdBiOp_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_8.Size = New System.Drawing.Size(52, 42)
        Me._cmdBiOp_8.TabIndex = 17
        Me._cmdBiOp_8.Text = "x^y"
        Me._cmdBiOp_8.UseVisualStyleBackColor = False
        '
        '_cmdUOp_12
        '
        Me._cmdUOp_12.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_12.Location = New System.Drawing.Point(160, 320)
        Me._cmdUOp_12.Name = "_cmdUOp_12"
        Me._cmdUOp_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_12.Size = New System.Drawing.Size(57, 42)
        Me._cmdUOp_12.TabIndex = 22
        Me._cmdUOp_12.Text = "log"
        Me._cmdUOp_12.UseVisualStyleBackColor = False
        '
        '_cmdUOp_11
        '
        Me._cmdUOp_11.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_11.Location = New System.Drawing.Point(160, 270)
        Me._cmdUOp_11.Name = "_cmdUOp_11"
        Me._cmdUOp_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_11.Size = New System.Drawing.Size(57, 42)
        Me._cmdUOp_11.TabIndex = 21
        Me._cmdUOp_11.Text = "ln"
        Me._cmdUOp_11.UseVisualStyleBackColor = False
        '
        '_cmdUOp_10
        '
        Me._cmdUOp_10.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_10.Location = New System.Drawing.Point(100, 370)
        Me._cmdUOp_10.Name = "_cmdUOp_10"
        Me._cmdUOp_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_10.Size = New System.Drawing.Size(52, 42)
        Me._cmdUOp_10.TabIndex = 18
        Me._cmdUOp_10.Text = "x^3"
        Me._cmdUOp_10.UseVisualStyleBackColor = False
        '
        '_cmdUOp_9
        '
        Me._cmdUOp_9.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_9.Location = New System.Drawing.Point(100, 420)
        Me._cmdUOp_9.Name = "_cmdUOp_9"
        Me._cmdUOp_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_9.Size = New System.Drawing.Size(52, 42)
        Me._cmdUOp_9.TabIndex = 19
        Me._cmdUOp_9.Text = "x^2"
        Me._cmdUOp_9.UseVisualStyleBackColor = False
        '
        '_cmdUOp_8
        '
        Me._cmdUOp_8.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_8.Location = New System.Drawing.Point(160, 370)
        Me._cmdUOp_8.Name = "_cmdUOp_8"
        Me._cmdUOp_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_8.Size = New System.Drawing.Size(57, 42)
        Me._cmdUOp_8.TabIndex = 23
        Me._cmdUOp_8.Text = "n!"
        Me._cmdUOp_8.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_7
        '
        Me._cmdBiOp_7.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_7.Location = New System.Drawing.Point(500, 220)
        Me._cmdBiOp_7.Name = "_cmdBiOp_7"
        Me._cmdBiOp_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_7.Size = New System.Drawing.Size(57, 42)
        Me._cmdBiOp_7.TabIndex = 46
        Me._cmdBiOp_7.Text = "Mod"
        Me._cmdBiOp_7.UseVisualStyleBackColor = False
        '
        '_cmdUOp_7
        '
        Me._cmdUOp_7.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_7.Location = New System.Drawing.Point(570, 320)
        Me._cmdUOp_7.Name = "_cmdUOp_7"
        Me._cmdUOp_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_7.Size = New System.Drawing.Size(54, 42)
        Me._cmdUOp_7.TabIndex = 52
        Me._cmdUOp_7.Text = "Not"
        Me._cmdUOp_7.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_6
        '
        Me._cmdBiOp_6.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_6.Location = New System.Drawing.Point(570, 270)
        Me._cmdBiOp_6.Name = "_cmdBiOp_6"
        Me._cmdBiOp_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_6.Size = New System.Drawing.Size(54, 42)
        Me._cmdBiOp_6.TabIndex = 51
        Me._cmdBiOp_6.Text = "Xor"
        Me._cmdBiOp_6.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_5
        '
        Me._cmdBiOp_5.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_5.Location = New System.Drawing.Point(570, 370)
        Me._cmdBiOp_5.Name = "_cmdBiOp_5"
        Me._cmdBiOp_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_5.Size = New System.Drawing.Size(54, 42)
        Me._cmdBiOp_5.TabIndex = 53
        Me._cmdBiOp_5.Text = "Or"
        Me._cmdBiOp_5.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_4
        '
        Me._cmdBiOp_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_4.Location = New System.Drawing.Point(570, 220)
        Me._cmdBiOp_4.Name = "_cmdBiOp_4"
        Me._cmdBiOp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_4.Size = New System.Drawing.Size(54, 42)
        Me._cmdBiOp_4.TabIndex = 50
        Me._cmdBiOp_4.Text = "And"
        Me._cmdBiOp_4.UseVisualStyleBackColor = False
        '
        'cbHyp
        '
        Me.cbHyp.BackColor = System.Drawing.SystemColors.Control
        Me.cbHyp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbHyp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbHyp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbHyp.Location = New System.Drawing.Point(130, 120)
        Me.cbHyp.Name = "cbHyp"
        Me.cbHyp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbHyp.Size = New System.Drawing.Size(72, 35)
        Me.cbHyp.TabIndex = 2
        Me.cbHyp.Text = "hyp"
        Me.cbHyp.UseVisualStyleBackColor = False
        '
        'cbInv
        '
        Me.cbInv.BackColor = System.Drawing.SystemColors.Control
        Me.cbInv.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbInv.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbInv.Location = New System.Drawing.Point(40, 120)
        Me.cbInv.Name = "cbInv"
        Me.cbInv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbInv.Size = New System.Drawing.Size(72, 35)
        Me.cbInv.TabIndex = 1
        Me.cbInv.Text = "inv"
        Me.cbInv.UseVisualStyleBackColor = False
        '
        '_cmdUOp_6
        '
        Me._cmdUOp_6.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_6.Location = New System.Drawing.Point(40, 420)
        Me._cmdUOp_6.Name = "_cmdUOp_6"
        Me._cmdUOp_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_6.Size = New System.Drawing.Size(54, 42)
        Me._cmdUOp_6.TabIndex = 14
        Me._cmdUOp_6.Text = "tan"
        Me._cmdUOp_6.UseVisualStyleBackColor = False
        '
        '_cmdUOp_5
        '
        Me._cmdUOp_5.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_5.Location = New System.Drawing.Point(40, 370)
        Me._cmdUOp_5.Name = "_cmdUOp_5"
        Me._cmdUOp_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_5.Size = New System.Drawing.Size(54, 42)
        Me._cmdUOp_5.TabIndex = 13
        Me._cmdUOp_5.Text = "cos"
        Me._cmdUOp_5.UseVisualStyleBackColor = False
        '
        '_cmdUOp_4
        '
        Me._cmdUOp_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_4.Location = New System.Drawing.Point(40, 320)
        Me._cmdUOp_4.Name = "_cmdUOp_4"
        Me._cmdUOp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_4.Size = New System.Drawing.Size(54, 42)
        Me._cmdUOp_4.TabIndex = 12
        Me._cmdUOp_4.Text = "sin"
        Me._cmdUOp_4.UseVisualStyleBackColor = False
        '
        'lltTrigMode
        '
        Me.lltTrigMode.Announcement = Nothing
        Me.lltTrigMode.AnnounceNil = Nothing
        Me.lltTrigMode.Circular = False
        Me.lltTrigMode.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lltTrigMode.HelpString = Nothing
        Me.lltTrigMode.ItemHeight = 21
        Me.lltTrigMode.ListPosAct = CType(0, Short)
        Me.lltTrigMode.ListPosStr = Nothing
        Me.lltTrigMode.Location = New System.Drawing.Point(430, 120)
        Me.lltTrigMode.Mnemonic = Nothing
        Me.lltTrigMode.MsgBase = CType(0, Short)
        Me.lltTrigMode.Name = "lltTrigMode"
        Me.lltTrigMode.Quiescent = False
        Me.lltTrigMode.Size = New System.Drawing.Size(132, 28)
        Me.lltTrigMode.TabIndex = 4
        '
        '_cmdMemory_5
        '
        Me._cmdMemory_5.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMemory_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMemory_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdMemory_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMemory_5.Location = New System.Drawing.Point(230, 420)
        Me._cmdMemory_5.Name = "_cmdMemory_5"
        Me._cmdMemory_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMemory_5.Size = New System.Drawing.Size(52, 42)
        Me._cmdMemory_5.TabIndex = 29
        Me._cmdMemory_5.Text = "Pi"
        Me._cmdMemory_5.UseVisualStyleBackColor = False
        '
        'cmdRightParen
        '
        Me.cmdRightParen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRightParen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRightParen.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRightParen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRightParen.Location = New System.Drawing.Point(160, 170)
        Me.cmdRightParen.Name = "cmdRightParen"
        Me.cmdRightParen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRightParen.Size = New System.Drawing.Size(52, 42)
        Me.cmdRightParen.TabIndex = 6
        Me.cmdRightParen.Text = ")"
        Me.cmdRightParen.UseVisualStyleBackColor = False
        '
        'cmdLeftParen
        '
        Me.cmdLeftParen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLeftParen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLeftParen.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLeftParen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLeftParen.Location = New System.Drawing.Point(100, 170)
        Me.cmdLeftParen.Name = "cmdLeftParen"
        Me.cmdLeftParen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLeftParen.Size = New System.Drawing.Size(52, 42)
        Me.cmdLeftParen.TabIndex = 5
        Me.cmdLeftParen.Text = "("
        Me.cmdLeftParen.UseVisualStyleBackColor = False
        '
        'cmdBackspace
        '
        Me.cmdBackspace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBackspace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBackspace.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBackspace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBackspace.Location = New System.Drawing.Point(350, 170)
        Me.cmdBackspace.Name = "cmdBackspace"
        Me.cmdBackspace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBackspace.Size = New System.Drawing.Size(132, 42)
        Me.cmdBackspace.TabIndex = 7
        Me.cmdBackspace.Text = "Backspace"
        Me.cmdBackspace.UseVisualStyleBackColor = False
        '
        '_cmdMemory_4
        '
        Me._cmdMemory_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMemory_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMemory_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdMemory_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMemory_4.Location = New System.Drawing.Point(570, 170)
        Me._cmdMemory_4.Name = "_cmdMemory_4"
        Me._cmdMemory_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMemory_4.Size = New System.Drawing.Size(54, 42)
        Me._cmdMemory_4.TabIndex = 9
        Me._cmdMemory_4.Text = "C"
        Me._cmdMemory_4.UseVisualStyleBackColor = False
        '
        '_cmdMemory_3
        '
        Me._cmdMemory_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMemory_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMemory_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdMemory_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMemory_3.Location = New System.Drawing.Point(230, 370)
        Me._cmdMemory_3.Name = "_cmdMemory_3"
        Me._cmdMemory_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMemory_3.Size = New System.Drawing.Size(52, 42)
        Me._cmdMemory_3.TabIndex = 28
        Me._cmdMemory_3.Text = "M+"
        Me._cmdMemory_3.UseVisualStyleBackColor = False
        '
        '_cmdMemory_2
        '
        Me._cmdMemory_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMemory_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMemory_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdMemory_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMemory_2.Location = New System.Drawing.Point(230, 320)
        Me._cmdMemory_2.Name = "_cmdMemory_2"
        Me._cmdMemory_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMemory_2.Size = New System.Drawing.Size(52, 42)
        Me._cmdMemory_2.TabIndex = 27
        Me._cmdMemory_2.Text = "MS"
        Me._cmdMemory_2.UseVisualStyleBackColor = False
        '
        '_cmdMemory_1
        '
        Me._cmdMemory_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMemory_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMemory_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdMemory_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMemory_1.Location = New System.Drawing.Point(230, 270)
        Me._cmdMemory_1.Name = "_cmdMemory_1"
        Me._cmdMemory_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMemory_1.Size = New System.Drawing.Size(52, 42)
        Me._cmdMemory_1.TabIndex = 26
        Me._cmdMemory_1.Text = "MR"
        Me._cmdMemory_1.UseVisualStyleBackColor = False
        '
        '_cmdMemory_0
        '
        Me._cmdMemory_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMemory_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMemory_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdMemory_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMemory_0.Location = New System.Drawing.Point(230, 220)
        Me._cmdMemory_0.Name = "_cmdMemory_0"
        Me._cmdMemory_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMemory_0.Size = New System.Drawing.Size(52, 42)
        Me._cmdMemory_0.TabIndex = 25
        Me._cmdMemory_0.Text = "MC"
        Me._cmdMemory_0.UseVisualStyleBackColor = False
        '
        '_cmdUOp_2
        '
        Me._cmdUOp_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_2.Location = New System.Drawing.Point(160, 420)
        Me._cmdUOp_2.Name = "_cmdUOp_2"
        Me._cmdUOp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_2.Size = New System.Drawing.Size(57, 42)
        Me._cmdUOp_2.TabIndex = 24
        Me._cmdUOp_2.Text = "1/x"
        Me._cmdUOp_2.UseVisualStyleBackColor = False
        '
        '_cmdUOp_0
        '
        Me._cmdUOp_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_0.Location = New System.Drawing.Point(40, 270)
        Me._cmdUOp_0.Name = "_cmdUOp_0"
        Me._cmdUOp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_0.Size = New System.Drawing.Size(54, 42)
        Me._cmdUOp_0.TabIndex = 11
        Me._cmdUOp_0.Text = "sqrt"
        Me._cmdUOp_0.UseVisualStyleBackColor = False
        '
        '_cmdUOp_1
        '
        Me._cmdUOp_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdUOp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdUOp_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdUOp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdUOp_1.Location = New System.Drawing.Point(344, 370)
        Me._cmdUOp_1.Name = "_cmdUOp_1"
        Me._cmdUOp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdUOp_1.Size = New System.Drawing.Size(42, 42)
        Me._cmdUOp_1.TabIndex = 40
        Me._cmdUOp_1.Text = "+/-"
        Me._cmdUOp_1.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_0
        '
        Me._cmdBiOp_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_0.Location = New System.Drawing.Point(444, 270)
        Me._cmdBiOp_0.Name = "_cmdBiOp_0"
        Me._cmdBiOp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_0.Size = New System.Drawing.Size(42, 42)
        Me._cmdBiOp_0.TabIndex = 43
        Me._cmdBiOp_0.Text = "*"
        Me._cmdBiOp_0.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_2
        '
        Me._cmdBiOp_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_2.Location = New System.Drawing.Point(444, 320)
        Me._cmdBiOp_2.Name = "_cmdBiOp_2"
        Me._cmdBiOp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_2.Size = New System.Drawing.Size(42, 42)
        Me._cmdBiOp_2.TabIndex = 44
        Me._cmdBiOp_2.Text = "-"
        Me._cmdBiOp_2.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_3
        '
        Me._cmdBiOp_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_3.Location = New System.Drawing.Point(444, 370)
        Me._cmdBiOp_3.Name = "_cmdBiOp_3"
        Me._cmdBiOp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_3.Size = New System.Drawing.Size(42, 42)
        Me._cmdBiOp_3.TabIndex = 45
        Me._cmdBiOp_3.Text = "+"
        Me._cmdBiOp_3.UseVisualStyleBackColor = False
        '
        '_cmdBiOp_1
        '
        Me._cmdBiOp_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBiOp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBiOp_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBiOp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdBiOp_1.Location = New System.Drawing.Point(444, 220)
        Me._cmdBiOp_1.Name = "_cmdBiOp_1"
        Me._cmdBiOp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBiOp_1.Size = New System.Drawing.Size(42, 42)
        Me._cmdBiOp_1.TabIndex = 42
        Me._cmdBiOp_1.Text = "/"
        Me._cmdBiOp_1.UseVisualStyleBackColor = False
        '
        'cmdCE
        '
        Me.cmdCE.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCE.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCE.Location = New System.Drawing.Point(500, 170)
        Me.cmdCE.Name = "cmdCE"
        Me.cmdCE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCE.Size = New System.Drawing.Size(54, 42)
        Me.cmdCE.TabIndex = 8
        Me.cmdCE.Text = "CE"
        Me.cmdCE.UseVisualStyleBackColor = False
        '
        'cmdDecimal
        '
        Me.cmdDecimal.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDecimal.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDecimal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDecimal.Location = New System.Drawing.Point(394, 370)
        Me.cmdDecimal.Name = "cmdDecimal"
        Me.cmdDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDecimal.Size = New System.Drawing.Size(42, 42)
        Me.cmdDecimal.TabIndex = 41
        Me.cmdDecimal.Text = "."
        Me.cmdDecimal.UseVisualStyleBackColor = False
        '
        '_cmdDigit_5
        '
        Me._cmdDigit_5.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_5.Location = New System.Drawing.Point(344, 270)
        Me._cmdDigit_5.Name = "_cmdDigit_5"
        Me._cmdDigit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_5.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_5.TabIndex = 34
        Me._cmdDigit_5.Text = "5"
        Me._cmdDigit_5.UseVisualStyleBackColor = False
        '
        '_cmdDigit_7
        '
        Me._cmdDigit_7.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_7.Location = New System.Drawing.Point(294, 220)
        Me._cmdDigit_7.Name = "_cmdDigit_7"
        Me._cmdDigit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_7.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_7.TabIndex = 30
        Me._cmdDigit_7.Text = "7"
        Me._cmdDigit_7.UseVisualStyleBackColor = False
        '
        '_cmdDigit_8
        '
        Me._cmdDigit_8.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_8.Location = New System.Drawing.Point(344, 220)
        Me._cmdDigit_8.Name = "_cmdDigit_8"
        Me._cmdDigit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_8.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_8.TabIndex = 31
        Me._cmdDigit_8.Text = "8"
        Me._cmdDigit_8.UseVisualStyleBackColor = False
        '
        '_cmdDigit_9
        '
        Me._cmdDigit_9.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_9.Location = New System.Drawing.Point(394, 220)
        Me._cmdDigit_9.Name = "_cmdDigit_9"
        Me._cmdDigit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_9.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_9.TabIndex = 32
        Me._cmdDigit_9.Text = "9"
        Me._cmdDigit_9.UseVisualStyleBackColor = False
        '
        '_cmdDigit_1
        '
        Me._cmdDigit_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_1.Location = New System.Drawing.Point(294, 320)
        Me._cmdDigit_1.Name = "_cmdDigit_1"
        Me._cmdDigit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_1.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_1.TabIndex = 36
        Me._cmdDigit_1.Text = "1"
        Me._cmdDigit_1.UseVisualStyleBackColor = False
        '
        '_cmdDigit_2
        '
        Me._cmdDigit_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_2.Location = New System.Drawing.Point(344, 320)
        Me._cmdDigit_2.Name = "_cmdDigit_2"
        Me._cmdDigit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_2.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_2.TabIndex = 37
        Me._cmdDigit_2.Text = "2"
        Me._cmdDigit_2.UseVisualStyleBackColor = False
        '
        '_cmdDigit_4
        '
        Me._cmdDigit_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_4.Location = New System.Drawing.Point(294, 270)
        Me._cmdDigit_4.Name = "_cmdDigit_4"
        Me._cmdDigit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_4.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_4.TabIndex = 33
        Me._cmdDigit_4.Text = "4"
        Me._cmdDigit_4.UseVisualStyleBackColor = False
        '
        '_cmdDigit_6
        '
        Me._cmdDigit_6.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_6.Location = New System.Drawing.Point(394, 270)
        Me._cmdDigit_6.Name = "_cmdDigit_6"
        Me._cmdDigit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_6.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_6.TabIndex = 35
        Me._cmdDigit_6.Text = "6"
        Me._cmdDigit_6.UseVisualStyleBackColor = False
        '
        '_cmdDigit_0
        '
        Me._cmdDigit_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_0.Location = New System.Drawing.Point(294, 370)
        Me._cmdDigit_0.Name = "_cmdDigit_0"
        Me._cmdDigit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_0.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_0.TabIndex = 39
        Me._cmdDigit_0.Text = "0"
        Me._cmdDigit_0.UseVisualStyleBackColor = False
        '
        '_cmdDigit_3
        '
        Me._cmdDigit_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_3.Location = New System.Drawing.Point(394, 320)
        Me._cmdDigit_3.Name = "_cmdDigit_3"
        Me._cmdDigit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_3.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_3.TabIndex = 38
        Me._cmdDigit_3.Text = "3"
        Me._cmdDigit_3.UseVisualStyleBackColor = False
        '
        'cmdEqual
        '
        Me.cmdEqual.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEqual.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEqual.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEqual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEqual.Location = New System.Drawing.Point(500, 370)
        Me.cmdEqual.Name = "cmdEqual"
        Me.cmdEqual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEqual.Size = New System.Drawing.Size(57, 42)
        Me.cmdEqual.TabIndex = 49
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
        Me.txtDisplay.Location = New System.Drawing.Point(40, 60)
        Me.txtDisplay.MaxLength = 0
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisplay.Size = New System.Drawing.Size(572, 26)
        Me.txtDisplay.TabIndex = 0
        Me.txtDisplay.Text = "0"
        Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lltNumBase
        '
        Me.lltNumBase.Announcement = Nothing
        Me.lltNumBase.AnnounceNil = Nothing
        Me.lltNumBase.Circular = False
        Me.lltNumBase.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lltNumBase.HelpString = Nothing
        Me.lltNumBase.ItemHeight = 21
        Me.lltNumBase.ListPosAct = CType(0, Short)
        Me.lltNumBase.ListPosStr = Nothing
        Me.lltNumBase.Location = New System.Drawing.Point(250, 120)
        Me.lltNumBase.Mnemonic = Nothing
        Me.lltNumBase.MsgBase = CType(0, Short)
        Me.lltNumBase.Name = "lltNumBase"
        Me.lltNumBase.Quiescent = False
        Me.lltNumBase.Size = New System.Drawing.Size(122, 28)
        Me.lltNumBase.TabIndex = 3
        '
        'AppSpy
        '
        Me.AppSpy.Enabled = True
        Me.AppSpy.Location = New System.Drawing.Point(0, 0)
        Me.AppSpy.Name = "AppSpy"
        Me.AppSpy.TabIndex = 0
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
        'frmScientific
        '
        Me.AcceptButton = Me.cmdEqual
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(699, 542)
        Me.Controls.Add(Me.cbInvertKeypad)
        Me.Controls.Add(Me.cbSpeak)
        Me.Controls.Add(Me.txtMemory)
        Me.Controls.Add(Me._cmdUOp_16)
        Me.Controls.Add(Me._cmdUOp_15)
        Me.Controls.Add(Me._cmdUOp_14)
        Me.Controls.Add(Me._cmdUOp_13)
        Me.Controls.Add(Me._cmdDigit_15)
        Me.Controls.Add(Me._cmdDigit_14)
        Me.Controls.Add(Me._cmdDigit_13)
        Me.Controls.Add(Me._cmdDigit_12)
        Me.Controls.Add(Me._cmdDigit_11)
        Me.Controls.Add(Me._cmdDigit_10)
        Me.Controls.Add(Me._cmdUOp_3)
        Me.Controls.Add(Me._cmdBiOp_9)
        Me.Controls.Add(Me._cmdBiOp_8)
        Me.Controls.Add(Me._cmdUOp_12)
        Me.Controls.Add(Me._cmdUOp_11)
        Me.Controls.Add(Me._cmdUOp_10)
        Me.Controls.Add(Me._cmdUOp_9)
        Me.Controls.Add(Me._cmdUOp_8)
        Me.Controls.Add(Me._cmdBiOp_7)
        Me.Controls.Add(Me._cmdUOp_7)
        Me.Controls.Add(Me._cmdBiOp_6)
        Me.Controls.Add(Me._cmdBiOp_5)
        Me.Controls.Add(Me._cmdBiOp_4)
        Me.Controls.Add(Me.cbHyp)
        Me.Controls.Add(Me.cbInv)
        Me.Controls.Add(Me._cmdUOp_6)
        Me.Controls.Add(Me._cmdUOp_5)
        Me.Controls.Add(Me._cmdUOp_4)
        Me.Controls.Add(Me.lltTrigMode)
        Me.Controls.Add(Me._cmdMemory_5)
        Me.Controls.Add(Me.cmdRightParen)
        Me.Controls.Add(Me.cmdLeftParen)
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
        Me.Controls.Add(Me.lltNumBase)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(10, 72)
        Me.MaximizeBox = False
        Me.Name = "frmScientific"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "DALNELIO Calculator"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.AppSpy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
