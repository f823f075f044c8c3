<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmStatistics
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		IsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		IsInitializing = False
	End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents mnImport As System.Windows.Forms.ToolStripMenuItem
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
    Public WithEvents cbUseList2 As System.Windows.Forms.CheckBox
	Public WithEvents cbIgnoreZero As System.Windows.Forms.CheckBox
    Public WithEvents cmdRun As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdSign As System.Windows.Forms.Button
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents cmdBackspace As System.Windows.Forms.Button
	Public WithEvents cmdCE As System.Windows.Forms.Button
    Public WithEvents cmdDecimal As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_5 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_4 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_6 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_0 As System.Windows.Forms.Button
    Public WithEvents txtDisplay As System.Windows.Forms.TextBox
    Public WithEvents lvwData As System.Windows.Forms.ListView
    Public WithEvents lvwData2 As System.Windows.Forms.ListView
    Public WithEvents FSFileDlg As AxACCESSIBLEDIALOGSLib.AxFixedSizeFileDialog
    Public WithEvents AccDlg As AxACCESSIBLEDIALOGSLib.AxAccessibleDialogCtrl
    Public WithEvents AppSpy As AxAPPWMSPYLib.AxAppWMSpy
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStatistics))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSci = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnStd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBsn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHotKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbSpeak = New System.Windows.Forms.CheckBox()
        Me.cbUseList2 = New System.Windows.Forms.CheckBox()
        Me.cbIgnoreZero = New System.Windows.Forms.CheckBox()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdSign = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdBackspace = New System.Windows.Forms.Button()
        Me.cmdCE = New System.Windows.Forms.Button()
        Me.cmdDecimal = New System.Windows.Forms.Button()
        Me._cmdDigit_5 = New System.Windows.Forms.Button()
        Me._cmdDigit_7 = New System.Windows.Forms.Button()
        Me._cmdDigit_8 = New System.Windows.Forms.Button()
        Me._cmdDigit_9 = New System.Windows.Forms.Button()
        Me._cmdDigit_1 = New System.Windows.Forms.Button()
        Me._cmdDigit_2 = New System.Windows.Forms.Button()
        Me._cmdDigit_4 = New System.Windows.Forms.Button()
        Me._cmdDigit_6 = New System.Windows.Forms.Button()
        Me._cmdDigit_0 = New System.Windows.Forms.Button()
        Me._cmdDigit_3 = New System.Windows.Forms.Button()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.lvwData = New System.Windows.Forms.ListView()
        Me.lvwData2 = New System.Windows.Forms.ListView()
        Me.FSFileDlg = New AxACCESSIBLEDIALOGSLib.AxFixedSizeFileDialog()
        Me.AccDlg = New AxACCESSIBLEDIALOGSLib.AxAccessibleDialogCtrl()
        Me.AppSpy = New AxAPPWMSPYLib.AxAppWMSpy()
        Me.cbInvertKeypad = New System.Windows.Forms.CheckBox()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        CType(Me.FSFileDlg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccDlg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppSpy, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'frmStatistics
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "DALNELIO Calculator"
        Me.ClientSize = New System.Drawing.Size(696, 471)
        Me.Location = New System.Drawing.Point(10, 72)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("frmStatistics.Icon"), System.Drawing.Icon)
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
        Me.Name = "frmStatistics"
        '
        'mnFile
        '
        Me.mnFile.Name = "mnFile"
        Me.mnFile.Text = "&File"
        Me.mnFile.Checked = False
        Me.mnFile.Enabled = True
        Me.mnFile.Visible = True
        '
        'mnImport
        '
        Me.mnImport.Name = "mnImport"
        Me.mnImport.Text = "Import Data List"
        Me.mnImport.Checked = False
        Me.mnImport.Enabled = True
        Me.mnImport.Visible = True
        '
        'mnFileExit
        '
        Me.mnFileExit.Name = "mnFileExit"
        Me.mnFileExit.Text = "E&xit"
        Me.mnFileExit.Checked = False
        Me.mnFileExit.Enabled = True
        Me.mnFileExit.Visible = True
        '
        'mnView
        '
        Me.mnView.Name = "mnView"
        Me.mnView.Text = "&View"
        Me.mnView.Checked = False
        Me.mnView.Enabled = True
        Me.mnView.Visible = True
        '
        'mnSci
        '
        Me.mnSci.Name = "mnSci"
        Me.mnSci.Text = "Scientific"
        Me.mnSci.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnSci.Checked = False
        Me.mnSci.Enabled = True
        Me.mnSci.Visible = True
        '
        'mnSta
        '
        Me.mnSta.Name = "mnSta"
        Me.mnSta.Text = "Statistics"
        Me.mnSta.Checked = True
        Me.mnSta.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnSta.Enabled = True
        Me.mnSta.Visible = True
        '
        'mnStd
        '
        Me.mnStd.Name = "mnStd"
        Me.mnStd.Text = "Standard"
        Me.mnStd.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnStd.Checked = False
        Me.mnStd.Enabled = True
        Me.mnStd.Visible = True
        '
        'mnBsn
        '
        Me.mnBsn.Name = "mnBsn"
        Me.mnBsn.Text = "Business"
        Me.mnBsn.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnBsn.Checked = False
        Me.mnBsn.Enabled = True
        Me.mnBsn.Visible = True
        '
        'mnHelp
        '
        Me.mnHelp.Name = "mnHelp"
        Me.mnHelp.Text = "&Help"
        Me.mnHelp.Checked = False
        Me.mnHelp.Enabled = True
        Me.mnHelp.Visible = True
        '
        'mnHelpAbout
        '
        Me.mnHelpAbout.Name = "mnHelpAbout"
        Me.mnHelpAbout.Text = "&About Statistics..."
        Me.mnHelpAbout.Checked = False
        Me.mnHelpAbout.Enabled = True
        Me.mnHelpAbout.Visible = True
        '
        'mnHotKey
        '
        Me.mnHotKey.Name = "mnHotKey"
        Me.mnHotKey.Text = "Statistics Hot Keys..."
        Me.mnHotKey.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnHotKey.Checked = False
        Me.mnHotKey.Enabled = True
        Me.mnHotKey.Visible = True
        '
        'cbSpeak
        '
        Me.cbSpeak.Text = "Speech"
        Me.cbSpeak.Size = New System.Drawing.Size(141, 25)
        Me.cbSpeak.Location = New System.Drawing.Point(40, 430)
        Me.cbSpeak.TabIndex = 23
        Me.cbSpeak.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSpeak.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cbInvertKeypad.Location = New System.Drawing.Point(220, 430)
        Me.cbInvertKeypad.Name = "cbInvertKeypad"
        Me.cbInvertKeypad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbInvertKeypad.Size = New System.Drawing.Size(141, 25)
        Me.cbInvertKeypad.TabIndex = 64
        Me.cbInvertKeypad.Text = "Invert Keypad"
        Me.cbInvertKeypad.UseVisualStyleBackColor = False
        '
        'cbUseList2
        '
        Me.cbUseList2.Text = "Use List 2"
        Me.cbUseList2.Size = New System.Drawing.Size(151, 29)
        Me.cbUseList2.Location = New System.Drawing.Point(300, 180)
        Me.cbUseList2.TabIndex = 4
        Me.cbUseList2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUseList2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbUseList2.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cbUseList2.BackColor = System.Drawing.SystemColors.Control
        Me.cbUseList2.CausesValidation = True
        Me.cbUseList2.Enabled = True
        Me.cbUseList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbUseList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbUseList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbUseList2.Appearance = System.Windows.Forms.Appearance.Normal
        Me.cbUseList2.TabStop = True
        Me.cbUseList2.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.cbUseList2.Visible = True
        Me.cbUseList2.Name = "cbUseList2"
        '
        'cbIgnoreZero
        '
        Me.cbIgnoreZero.Text = "Ignore 0"
        Me.cbIgnoreZero.Size = New System.Drawing.Size(141, 35)
        Me.cbIgnoreZero.Location = New System.Drawing.Point(300, 140)
        Me.cbIgnoreZero.TabIndex = 3
        Me.cbIgnoreZero.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIgnoreZero.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbIgnoreZero.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cbIgnoreZero.BackColor = System.Drawing.SystemColors.Control
        Me.cbIgnoreZero.CausesValidation = True
        Me.cbIgnoreZero.Enabled = True
        Me.cbIgnoreZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbIgnoreZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbIgnoreZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbIgnoreZero.Appearance = System.Windows.Forms.Appearance.Normal
        Me.cbIgnoreZero.TabStop = True
        Me.cbIgnoreZero.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.cbIgnoreZero.Visible = True
        Me.cbIgnoreZero.Name = "cbIgnoreZero"
        '
        'cmdRun
        '
        Me.cmdRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRun.Text = "Run"
        Me.AcceptButton = Me.cmdRun
        Me.cmdRun.Size = New System.Drawing.Size(146, 42)
        Me.cmdRun.Location = New System.Drawing.Point(300, 370)
        Me.cmdRun.TabIndex = 8
        Me.cmdRun.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRun.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRun.CausesValidation = True
        Me.cmdRun.Enabled = True
        Me.cmdRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRun.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRun.TabStop = True
        Me.cmdRun.Name = "cmdRun"
        '
        'cmdRemove
        '
        Me.cmdRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.Size = New System.Drawing.Size(146, 42)
        Me.cmdRemove.Location = New System.Drawing.Point(300, 270)
        Me.cmdRemove.TabIndex = 6
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.CausesValidation = True
        Me.cmdRemove.Enabled = True
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.TabStop = True
        Me.cmdRemove.Name = "cmdRemove"
        '
        'cmdClear
        '
        Me.cmdClear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdClear.Text = "Clear "
        Me.cmdClear.Size = New System.Drawing.Size(146, 42)
        Me.cmdClear.Location = New System.Drawing.Point(300, 320)
        Me.cmdClear.TabIndex = 7
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.CausesValidation = True
        Me.cmdClear.Enabled = True
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.TabStop = True
        Me.cmdClear.Name = "cmdClear"
        '
        'cmdSign
        '
        Me.cmdSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdSign.Text = "+/-"
        Me.cmdSign.Size = New System.Drawing.Size(42, 42)
        Me.cmdSign.Location = New System.Drawing.Point(550, 370)
        Me.cmdSign.TabIndex = 21
        Me.cmdSign.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSign.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSign.CausesValidation = True
        Me.cmdSign.Enabled = True
        Me.cmdSign.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSign.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSign.TabStop = True
        Me.cmdSign.Name = "cmdSign"
        '
        'cmdAdd
        '
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.Size = New System.Drawing.Size(146, 42)
        Me.cmdAdd.Location = New System.Drawing.Point(300, 220)
        Me.cmdAdd.TabIndex = 5
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.CausesValidation = True
        Me.cmdAdd.Enabled = True
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.TabStop = True
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdBackspace
        '
        Me.cmdBackspace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdBackspace.Text = "Backspace"
        Me.cmdBackspace.Size = New System.Drawing.Size(132, 42)
        Me.cmdBackspace.Location = New System.Drawing.Point(460, 140)
        Me.cmdBackspace.TabIndex = 9
        Me.cmdBackspace.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBackspace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBackspace.CausesValidation = True
        Me.cmdBackspace.Enabled = True
        Me.cmdBackspace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBackspace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBackspace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBackspace.TabStop = True
        Me.cmdBackspace.Name = "cmdBackspace"
        '
        'cmdCE
        '
        Me.cmdCE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdCE.Text = "CE"
        Me.cmdCE.Size = New System.Drawing.Size(54, 42)
        Me.cmdCE.Location = New System.Drawing.Point(600, 140)
        Me.cmdCE.TabIndex = 10
        Me.cmdCE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCE.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCE.CausesValidation = True
        Me.cmdCE.Enabled = True
        Me.cmdCE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCE.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCE.TabStop = True
        Me.cmdCE.Name = "cmdCE"
        '
        'cmdDecimal
        '
        Me.cmdDecimal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdDecimal.Text = "."
        Me.cmdDecimal.Size = New System.Drawing.Size(42, 42)
        Me.cmdDecimal.Location = New System.Drawing.Point(610, 370)
        Me.cmdDecimal.TabIndex = 22
        Me.cmdDecimal.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDecimal.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDecimal.CausesValidation = True
        Me.cmdDecimal.Enabled = True
        Me.cmdDecimal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDecimal.TabStop = True
        Me.cmdDecimal.Name = "cmdDecimal"
        '
        '_cmdDigit_5
        '
        Me._cmdDigit_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_5.Text = "5"
        Me._cmdDigit_5.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_5.Location = New System.Drawing.Point(550, 270)
        Me._cmdDigit_5.TabIndex = 15
        Me._cmdDigit_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_5.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_5.CausesValidation = True
        Me._cmdDigit_5.Enabled = True
        Me._cmdDigit_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_5.TabStop = True
        Me._cmdDigit_5.Name = "_cmdDigit_5"
        '
        '_cmdDigit_7
        '
        Me._cmdDigit_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_7.Text = "7"
        Me._cmdDigit_7.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_7.Location = New System.Drawing.Point(490, 220)
        Me._cmdDigit_7.TabIndex = 11
        Me._cmdDigit_7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_7.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_7.CausesValidation = True
        Me._cmdDigit_7.Enabled = True
        Me._cmdDigit_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_7.TabStop = True
        Me._cmdDigit_7.Name = "_cmdDigit_7"
        '
        '_cmdDigit_8
        '
        Me._cmdDigit_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_8.Text = "8"
        Me._cmdDigit_8.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_8.Location = New System.Drawing.Point(550, 220)
        Me._cmdDigit_8.TabIndex = 12
        Me._cmdDigit_8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_8.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_8.CausesValidation = True
        Me._cmdDigit_8.Enabled = True
        Me._cmdDigit_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_8.TabStop = True
        Me._cmdDigit_8.Name = "_cmdDigit_8"
        '
        '_cmdDigit_9
        '
        Me._cmdDigit_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_9.Text = "9"
        Me._cmdDigit_9.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_9.Location = New System.Drawing.Point(610, 220)
        Me._cmdDigit_9.TabIndex = 13
        Me._cmdDigit_9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_9.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_9.CausesValidation = True
        Me._cmdDigit_9.Enabled = True
        Me._cmdDigit_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_9.TabStop = True
        Me._cmdDigit_9.Name = "_cmdDigit_9"
        '
        '_cmdDigit_1
        '
        Me._cmdDigit_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_1.Text = "1"
        Me._cmdDigit_1.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_1.Location = New System.Drawing.Point(490, 320)
        Me._cmdDigit_1.TabIndex = 17
        Me._cmdDigit_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_1.CausesValidation = True
        Me._cmdDigit_1.Enabled = True
        Me._cmdDigit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_1.TabStop = True
        Me._cmdDigit_1.Name = "_cmdDigit_1"
        '
        '_cmdDigit_2
        '
        Me._cmdDigit_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_2.Text = "2"
        Me._cmdDigit_2.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_2.Location = New System.Drawing.Point(550, 320)
        Me._cmdDigit_2.TabIndex = 18
        Me._cmdDigit_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_2.CausesValidation = True
        Me._cmdDigit_2.Enabled = True
        Me._cmdDigit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_2.TabStop = True
        Me._cmdDigit_2.Name = "_cmdDigit_2"
        '
        '_cmdDigit_4
        '
        Me._cmdDigit_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_4.Text = "4"
        Me._cmdDigit_4.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_4.Location = New System.Drawing.Point(490, 270)
        Me._cmdDigit_4.TabIndex = 14
        Me._cmdDigit_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_4.CausesValidation = True
        Me._cmdDigit_4.Enabled = True
        Me._cmdDigit_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_4.TabStop = True
        Me._cmdDigit_4.Name = "_cmdDigit_4"
        '
        '_cmdDigit_6
        '
        Me._cmdDigit_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_6.Text = "6"
        Me._cmdDigit_6.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_6.Location = New System.Drawing.Point(610, 270)
        Me._cmdDigit_6.TabIndex = 16
        Me._cmdDigit_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_6.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_6.CausesValidation = True
        Me._cmdDigit_6.Enabled = True
        Me._cmdDigit_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_6.TabStop = True
        Me._cmdDigit_6.Name = "_cmdDigit_6"
        '
        '_cmdDigit_0
        '
        Me._cmdDigit_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_0.Text = "0"
        Me._cmdDigit_0.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_0.Location = New System.Drawing.Point(490, 370)
        Me._cmdDigit_0.TabIndex = 20
        Me._cmdDigit_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_0.CausesValidation = True
        Me._cmdDigit_0.Enabled = True
        Me._cmdDigit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_0.TabStop = True
        Me._cmdDigit_0.Name = "_cmdDigit_0"
        '
        '_cmdDigit_3
        '
        Me._cmdDigit_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._cmdDigit_3.Text = "3"
        Me._cmdDigit_3.Size = New System.Drawing.Size(42, 42)
        Me._cmdDigit_3.Location = New System.Drawing.Point(610, 320)
        Me._cmdDigit_3.TabIndex = 19
        Me._cmdDigit_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDigit_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDigit_3.CausesValidation = True
        Me._cmdDigit_3.Enabled = True
        Me._cmdDigit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDigit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDigit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDigit_3.TabStop = True
        Me._cmdDigit_3.Name = "_cmdDigit_3"
        '
        'txtDisplay
        '
        Me.txtDisplay.AutoSize = False
        Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDisplay.Size = New System.Drawing.Size(611, 42)
        Me.txtDisplay.Location = New System.Drawing.Point(40, 60)
        Me.txtDisplay.TabIndex = 0
        Me.txtDisplay.Text = "0"
        Me.txtDisplay.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        '
        'lvwData
        '
        Me.lvwData.Size = New System.Drawing.Size(121, 271)
        Me.lvwData.Location = New System.Drawing.Point(40, 140)
        Me.lvwData.TabIndex = 1
        Me.lvwData.View = System.Windows.Forms.View.Details
        Me.lvwData.LabelWrap = True
        Me.lvwData.HideSelection = False
        Me.lvwData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwData.BackColor = System.Drawing.SystemColors.Window
        Me.lvwData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwData.LabelEdit = True
        Me.lvwData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lvwData.Name = "lvwData"
        '
        'lvwData2
        '
        Me.lvwData2.Size = New System.Drawing.Size(121, 271)
        Me.lvwData2.Location = New System.Drawing.Point(170, 140)
        Me.lvwData2.TabIndex = 2
        Me.lvwData2.View = System.Windows.Forms.View.Details
        Me.lvwData2.LabelWrap = True
        Me.lvwData2.HideSelection = False
        Me.lvwData2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwData2.BackColor = System.Drawing.SystemColors.Window
        Me.lvwData2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwData2.LabelEdit = True
        Me.lvwData2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lvwData2.Name = "lvwData2"
        '
        'FSFileDlg
        '
        Me.FSFileDlg.OcxState = CType(resources.GetObject("FSFileDlg.OcxState"), System.Windows.Forms.AxHost.State)
        Me.FSFileDlg.Location = New System.Drawing.Point(370, 430)
        Me.FSFileDlg.Name = "FSFileDlg"
        '
        'AccDlg
        '
        Me.AccDlg.OcxState = CType(resources.GetObject("AccDlg.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AccDlg.Location = New System.Drawing.Point(310, 420)
        Me.AccDlg.Name = "AccDlg"
        '
        'AppSpy
        '
        Me.AppSpy.OcxState = CType(resources.GetObject("AppSpy.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AppSpy.Location = New System.Drawing.Point(230, 430)
        Me.AppSpy.Name = "AppSpy"
        '
        'frmStatistics
        '
        Me.Controls.Add(Me.cbInvertKeypad)
        Me.Controls.Add(Me.cbSpeak)
        Me.Controls.Add(Me.cbUseList2)
        Me.Controls.Add(Me.cbIgnoreZero)
        Me.Controls.Add(Me.cmdRun)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSign)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdBackspace)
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
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.lvwData)
        Me.Controls.Add(Me.lvwData2)
        Me.Controls.Add(Me.FSFileDlg)
        Me.Controls.Add(Me.AccDlg)
        Me.Controls.Add(Me.AppSpy)
        CType(Me.AppSpy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccDlg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FSFileDlg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnView, Me.mnHelp})
        Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnImport, Me.mnFileExit})
        Me.mnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSci, Me.mnSta, Me.mnStd, Me.mnBsn})
        Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnHelpAbout, Me.mnHotKey})
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
