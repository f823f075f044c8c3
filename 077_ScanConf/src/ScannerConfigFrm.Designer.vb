<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScannerConfigFrm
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
	Public WithEvents KeepForegroundCombo As System.Windows.Forms.ComboBox
	Public WithEvents InitADFCombo As System.Windows.Forms.ComboBox
	Public WithEvents ReconfigureButton As System.Windows.Forms.CheckBox
	Public WithEvents DeleteTWAINBtn As System.Windows.Forms.Button
	Public WithEvents IgnoreScannerCheck As System.Windows.Forms.CheckBox
	Public WithEvents DuplexSupportedCombo As System.Windows.Forms.ComboBox
	Public WithEvents RequireADFCombo As System.Windows.Forms.ComboBox
	Public WithEvents SimulateTransferReadyCombo As System.Windows.Forms.ComboBox
	Public WithEvents ADFReadyCombo As System.Windows.Forms.ComboBox
	Public WithEvents ThresholdCombo As System.Windows.Forms.ComboBox
	Public WithEvents HoldScannerCombo As System.Windows.Forms.ComboBox
	Public WithEvents NativeScanCombo As System.Windows.Forms.ComboBox
	Public WithEvents CancelScanCombo As System.Windows.Forms.ComboBox
	Public WithEvents InitTimeout As System.Windows.Forms.ComboBox
	Public WithEvents ScannerReadyCombo As System.Windows.Forms.ComboBox
	Public WithEvents ADFEnabledCombo As System.Windows.Forms.ComboBox
	Public WithEvents ADFLoadedCombo As System.Windows.Forms.ComboBox
	Public WithEvents HelpBtn As System.Windows.Forms.Button
	Public WithEvents DebugScans As System.Windows.Forms.CheckBox
	Public WithEvents ShowUICombo As System.Windows.Forms.ComboBox
	Public WithEvents PlatenHeight As System.Windows.Forms.TextBox
	Public WithEvents PlatenWidth As System.Windows.Forms.TextBox
	Public WithEvents PlatenSetSize As System.Windows.Forms.RadioButton
	Public WithEvents PlatenDefaultSize As System.Windows.Forms.RadioButton
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents ExitBtn As System.Windows.Forms.Button
	Public WithEvents ScannerSelection As System.Windows.Forms.ComboBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Reg As AxREGISTRYLib.AxRegistry
    Public WithEvents Dir_Renamed As AxDIRECTORYMANAGERLib.AxDirectoryManager
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TWAIN As AxTWAININTERFACELib.AxTWAINInterface
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScannerConfigFrm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeepForegroundCombo = New System.Windows.Forms.ComboBox
        Me.InitADFCombo = New System.Windows.Forms.ComboBox
        Me.ReconfigureButton = New System.Windows.Forms.CheckBox
        Me.DeleteTWAINBtn = New System.Windows.Forms.Button
        Me.IgnoreScannerCheck = New System.Windows.Forms.CheckBox
        Me.DuplexSupportedCombo = New System.Windows.Forms.ComboBox
        Me.RequireADFCombo = New System.Windows.Forms.ComboBox
        Me.SimulateTransferReadyCombo = New System.Windows.Forms.ComboBox
        Me.ADFReadyCombo = New System.Windows.Forms.ComboBox
        Me.ThresholdCombo = New System.Windows.Forms.ComboBox
        Me.HoldScannerCombo = New System.Windows.Forms.ComboBox
        Me.NativeScanCombo = New System.Windows.Forms.ComboBox
        Me.CancelScanCombo = New System.Windows.Forms.ComboBox
        Me.InitTimeout = New System.Windows.Forms.ComboBox
        Me.ScannerReadyCombo = New System.Windows.Forms.ComboBox
        Me.ADFEnabledCombo = New System.Windows.Forms.ComboBox
        Me.ADFLoadedCombo = New System.Windows.Forms.ComboBox
        Me.HelpBtn = New System.Windows.Forms.Button
        Me.DebugScans = New System.Windows.Forms.CheckBox
        Me.ShowUICombo = New System.Windows.Forms.ComboBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.PlatenHeight = New System.Windows.Forms.TextBox
        Me.PlatenWidth = New System.Windows.Forms.TextBox
        Me.PlatenSetSize = New System.Windows.Forms.RadioButton
        Me.PlatenDefaultSize = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ExitBtn = New System.Windows.Forms.Button
        Me.ScannerSelection = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Reg = New AxREGISTRYLib.AxRegistry
        Me.Dir_Renamed = New AxDIRECTORYMANAGERLib.AxDirectoryManager
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TWAIN = New AxTWAININTERFACELib.AxTWAINInterface
        Me.Frame1.SuspendLayout()
        CType(Me.Reg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dir_Renamed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TWAIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KeepForegroundCombo
        '
        Me.KeepForegroundCombo.BackColor = System.Drawing.SystemColors.Window
        Me.KeepForegroundCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeepForegroundCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KeepForegroundCombo.Enabled = False
        Me.KeepForegroundCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeepForegroundCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.KeepForegroundCombo.Items.AddRange(New Object() {"Always", "Never"})
        Me.KeepForegroundCombo.Location = New System.Drawing.Point(590, 270)
        Me.KeepForegroundCombo.Name = "KeepForegroundCombo"
        Me.KeepForegroundCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KeepForegroundCombo.Size = New System.Drawing.Size(182, 22)
        Me.KeepForegroundCombo.TabIndex = 29
        '
        'InitADFCombo
        '
        Me.InitADFCombo.BackColor = System.Drawing.SystemColors.Window
        Me.InitADFCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.InitADFCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InitADFCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitADFCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InitADFCombo.Items.AddRange(New Object() {"Default", "Initially Disable ADF", "Initially Enable ADF"})
        Me.InitADFCombo.Location = New System.Drawing.Point(200, 120)
        Me.InitADFCombo.Name = "InitADFCombo"
        Me.InitADFCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InitADFCombo.Size = New System.Drawing.Size(182, 22)
        Me.InitADFCombo.TabIndex = 5
        '
        'ReconfigureButton
        '
        Me.ReconfigureButton.BackColor = System.Drawing.SystemColors.Control
        Me.ReconfigureButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReconfigureButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReconfigureButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReconfigureButton.Location = New System.Drawing.Point(20, 450)
        Me.ReconfigureButton.Name = "ReconfigureButton"
        Me.ReconfigureButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReconfigureButton.Size = New System.Drawing.Size(292, 22)
        Me.ReconfigureButton.TabIndex = 39
        Me.ReconfigureButton.Text = "Reconfigure Next Scanner B&utton"
        Me.ReconfigureButton.UseVisualStyleBackColor = False
        '
        'DeleteTWAINBtn
        '
        Me.DeleteTWAINBtn.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteTWAINBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteTWAINBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteTWAINBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteTWAINBtn.Location = New System.Drawing.Point(20, 540)
        Me.DeleteTWAINBtn.Name = "DeleteTWAINBtn"
        Me.DeleteTWAINBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteTWAINBtn.Size = New System.Drawing.Size(92, 42)
        Me.DeleteTWAINBtn.TabIndex = 43
        Me.DeleteTWAINBtn.Text = "Delete TWAIN"
        Me.DeleteTWAINBtn.UseVisualStyleBackColor = False
        '
        'IgnoreScannerCheck
        '
        Me.IgnoreScannerCheck.BackColor = System.Drawing.SystemColors.Control
        Me.IgnoreScannerCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.IgnoreScannerCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IgnoreScannerCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IgnoreScannerCheck.Location = New System.Drawing.Point(20, 60)
        Me.IgnoreScannerCheck.Name = "IgnoreScannerCheck"
        Me.IgnoreScannerCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IgnoreScannerCheck.Size = New System.Drawing.Size(152, 22)
        Me.IgnoreScannerCheck.TabIndex = 1
        Me.IgnoreScannerCheck.Text = "&Ignore this Scanner"
        Me.IgnoreScannerCheck.UseVisualStyleBackColor = False
        '
        'DuplexSupportedCombo
        '
        Me.DuplexSupportedCombo.BackColor = System.Drawing.SystemColors.Window
        Me.DuplexSupportedCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.DuplexSupportedCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DuplexSupportedCombo.Enabled = False
        Me.DuplexSupportedCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DuplexSupportedCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DuplexSupportedCombo.Items.AddRange(New Object() {"Default", "Off", "On"})
        Me.DuplexSupportedCombo.Location = New System.Drawing.Point(590, 180)
        Me.DuplexSupportedCombo.Name = "DuplexSupportedCombo"
        Me.DuplexSupportedCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DuplexSupportedCombo.Size = New System.Drawing.Size(182, 22)
        Me.DuplexSupportedCombo.TabIndex = 23
        '
        'RequireADFCombo
        '
        Me.RequireADFCombo.BackColor = System.Drawing.SystemColors.Window
        Me.RequireADFCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.RequireADFCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RequireADFCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequireADFCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RequireADFCombo.Items.AddRange(New Object() {"Default", "Off", "On"})
        Me.RequireADFCombo.Location = New System.Drawing.Point(200, 240)
        Me.RequireADFCombo.Name = "RequireADFCombo"
        Me.RequireADFCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RequireADFCombo.Size = New System.Drawing.Size(182, 22)
        Me.RequireADFCombo.TabIndex = 13
        '
        'SimulateTransferReadyCombo
        '
        Me.SimulateTransferReadyCombo.BackColor = System.Drawing.SystemColors.Window
        Me.SimulateTransferReadyCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.SimulateTransferReadyCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SimulateTransferReadyCombo.Enabled = False
        Me.SimulateTransferReadyCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimulateTransferReadyCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SimulateTransferReadyCombo.Items.AddRange(New Object() {"Default", "Off", "On for Single-Sided", "On for Duplex", "Always On"})
        Me.SimulateTransferReadyCombo.Location = New System.Drawing.Point(590, 210)
        Me.SimulateTransferReadyCombo.Name = "SimulateTransferReadyCombo"
        Me.SimulateTransferReadyCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SimulateTransferReadyCombo.Size = New System.Drawing.Size(182, 22)
        Me.SimulateTransferReadyCombo.TabIndex = 25
        '
        'ADFReadyCombo
        '
        Me.ADFReadyCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ADFReadyCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ADFReadyCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ADFReadyCombo.Enabled = False
        Me.ADFReadyCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADFReadyCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ADFReadyCombo.Items.AddRange(New Object() {"Default", "Off", "On"})
        Me.ADFReadyCombo.Location = New System.Drawing.Point(200, 150)
        Me.ADFReadyCombo.Name = "ADFReadyCombo"
        Me.ADFReadyCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ADFReadyCombo.Size = New System.Drawing.Size(182, 22)
        Me.ADFReadyCombo.TabIndex = 7
        '
        'ThresholdCombo
        '
        Me.ThresholdCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ThresholdCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThresholdCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThresholdCombo.Enabled = False
        Me.ThresholdCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ThresholdCombo.Items.AddRange(New Object() {"Default", "Off", "On"})
        Me.ThresholdCombo.Location = New System.Drawing.Point(200, 270)
        Me.ThresholdCombo.Name = "ThresholdCombo"
        Me.ThresholdCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThresholdCombo.Size = New System.Drawing.Size(182, 22)
        Me.ThresholdCombo.TabIndex = 15
        '
        'HoldScannerCombo
        '
        Me.HoldScannerCombo.BackColor = System.Drawing.SystemColors.Window
        Me.HoldScannerCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.HoldScannerCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HoldScannerCombo.Enabled = False
        Me.HoldScannerCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoldScannerCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HoldScannerCombo.Items.AddRange(New Object() {"Default", "Never", "Always"})
        Me.HoldScannerCombo.Location = New System.Drawing.Point(590, 90)
        Me.HoldScannerCombo.Name = "HoldScannerCombo"
        Me.HoldScannerCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HoldScannerCombo.Size = New System.Drawing.Size(182, 22)
        Me.HoldScannerCombo.TabIndex = 17
        '
        'NativeScanCombo
        '
        Me.NativeScanCombo.BackColor = System.Drawing.SystemColors.Window
        Me.NativeScanCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.NativeScanCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NativeScanCombo.Enabled = False
        Me.NativeScanCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NativeScanCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NativeScanCombo.Items.AddRange(New Object() {"Default", "Off", "On"})
        Me.NativeScanCombo.Location = New System.Drawing.Point(590, 120)
        Me.NativeScanCombo.Name = "NativeScanCombo"
        Me.NativeScanCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NativeScanCombo.Size = New System.Drawing.Size(182, 22)
        Me.NativeScanCombo.TabIndex = 19
        '
        'CancelScanCombo
        '
        Me.CancelScanCombo.BackColor = System.Drawing.SystemColors.Window
        Me.CancelScanCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelScanCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CancelScanCombo.Enabled = False
        Me.CancelScanCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelScanCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CancelScanCombo.Items.AddRange(New Object() {"Default", "Fast Cancel", "Slow Cancel"})
        Me.CancelScanCombo.Location = New System.Drawing.Point(590, 150)
        Me.CancelScanCombo.Name = "CancelScanCombo"
        Me.CancelScanCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelScanCombo.Size = New System.Drawing.Size(182, 22)
        Me.CancelScanCombo.TabIndex = 21
        '
        'InitTimeout
        '
        Me.InitTimeout.BackColor = System.Drawing.SystemColors.Window
        Me.InitTimeout.Cursor = System.Windows.Forms.Cursors.Default
        Me.InitTimeout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InitTimeout.Enabled = False
        Me.InitTimeout.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InitTimeout.Items.AddRange(New Object() {"No Timeout", "5 seconds", "10 seconds", "30 seconds", "1 minute"})
        Me.InitTimeout.Location = New System.Drawing.Point(590, 240)
        Me.InitTimeout.Name = "InitTimeout"
        Me.InitTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InitTimeout.Size = New System.Drawing.Size(182, 22)
        Me.InitTimeout.TabIndex = 27
        '
        'ScannerReadyCombo
        '
        Me.ScannerReadyCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ScannerReadyCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScannerReadyCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ScannerReadyCombo.Enabled = False
        Me.ScannerReadyCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerReadyCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ScannerReadyCombo.Items.AddRange(New Object() {"Default", "Off", "On"})
        Me.ScannerReadyCombo.Location = New System.Drawing.Point(200, 90)
        Me.ScannerReadyCombo.Name = "ScannerReadyCombo"
        Me.ScannerReadyCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScannerReadyCombo.Size = New System.Drawing.Size(182, 22)
        Me.ScannerReadyCombo.TabIndex = 3
        '
        'ADFEnabledCombo
        '
        Me.ADFEnabledCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ADFEnabledCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ADFEnabledCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ADFEnabledCombo.Enabled = False
        Me.ADFEnabledCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADFEnabledCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ADFEnabledCombo.Items.AddRange(New Object() {"Default", "Off", "On"})
        Me.ADFEnabledCombo.Location = New System.Drawing.Point(200, 180)
        Me.ADFEnabledCombo.Name = "ADFEnabledCombo"
        Me.ADFEnabledCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ADFEnabledCombo.Size = New System.Drawing.Size(182, 22)
        Me.ADFEnabledCombo.TabIndex = 9
        '
        'ADFLoadedCombo
        '
        Me.ADFLoadedCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ADFLoadedCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ADFLoadedCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ADFLoadedCombo.Enabled = False
        Me.ADFLoadedCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADFLoadedCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ADFLoadedCombo.Items.AddRange(New Object() {"Default", "Off", "On"})
        Me.ADFLoadedCombo.Location = New System.Drawing.Point(200, 210)
        Me.ADFLoadedCombo.Name = "ADFLoadedCombo"
        Me.ADFLoadedCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ADFLoadedCombo.Size = New System.Drawing.Size(182, 22)
        Me.ADFLoadedCombo.TabIndex = 11
        '
        'HelpBtn
        '
        Me.HelpBtn.BackColor = System.Drawing.SystemColors.Control
        Me.HelpBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpBtn.Location = New System.Drawing.Point(300, 540)
        Me.HelpBtn.Name = "HelpBtn"
        Me.HelpBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpBtn.Size = New System.Drawing.Size(82, 42)
        Me.HelpBtn.TabIndex = 42
        Me.HelpBtn.Text = "&Help"
        Me.HelpBtn.UseVisualStyleBackColor = False
        '
        'DebugScans
        '
        Me.DebugScans.BackColor = System.Drawing.SystemColors.Control
        Me.DebugScans.Cursor = System.Windows.Forms.Cursors.Default
        Me.DebugScans.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DebugScans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DebugScans.Location = New System.Drawing.Point(20, 490)
        Me.DebugScans.Name = "DebugScans"
        Me.DebugScans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DebugScans.Size = New System.Drawing.Size(112, 22)
        Me.DebugScans.TabIndex = 40
        Me.DebugScans.Text = "Debu&g Scans"
        Me.DebugScans.UseVisualStyleBackColor = False
        '
        'ShowUICombo
        '
        Me.ShowUICombo.BackColor = System.Drawing.SystemColors.Window
        Me.ShowUICombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowUICombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShowUICombo.Enabled = False
        Me.ShowUICombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowUICombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ShowUICombo.Items.AddRange(New Object() {"Default", "Do Not Show UI", "Show UI"})
        Me.ShowUICombo.Location = New System.Drawing.Point(200, 415)
        Me.ShowUICombo.Name = "ShowUICombo"
        Me.ShowUICombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowUICombo.Size = New System.Drawing.Size(182, 22)
        Me.ShowUICombo.TabIndex = 38
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.PlatenHeight)
        Me.Frame1.Controls.Add(Me.PlatenWidth)
        Me.Frame1.Controls.Add(Me.PlatenSetSize)
        Me.Frame1.Controls.Add(Me.PlatenDefaultSize)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(20, 320)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(362, 82)
        Me.Frame1.TabIndex = 30
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Platen Size"
        '
        'PlatenHeight
        '
        Me.PlatenHeight.AcceptsReturn = True
        Me.PlatenHeight.BackColor = System.Drawing.SystemColors.Window
        Me.PlatenHeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PlatenHeight.Enabled = False
        Me.PlatenHeight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlatenHeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PlatenHeight.Location = New System.Drawing.Point(250, 49)
        Me.PlatenHeight.MaxLength = 0
        Me.PlatenHeight.Name = "PlatenHeight"
        Me.PlatenHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PlatenHeight.Size = New System.Drawing.Size(42, 24)
        Me.PlatenHeight.TabIndex = 35
        '
        'PlatenWidth
        '
        Me.PlatenWidth.AcceptsReturn = True
        Me.PlatenWidth.BackColor = System.Drawing.SystemColors.Window
        Me.PlatenWidth.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PlatenWidth.Enabled = False
        Me.PlatenWidth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlatenWidth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PlatenWidth.Location = New System.Drawing.Point(90, 49)
        Me.PlatenWidth.MaxLength = 0
        Me.PlatenWidth.Name = "PlatenWidth"
        Me.PlatenWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PlatenWidth.Size = New System.Drawing.Size(42, 24)
        Me.PlatenWidth.TabIndex = 33
        '
        'PlatenSetSize
        '
        Me.PlatenSetSize.BackColor = System.Drawing.SystemColors.Control
        Me.PlatenSetSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.PlatenSetSize.Enabled = False
        Me.PlatenSetSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlatenSetSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PlatenSetSize.Location = New System.Drawing.Point(20, 50)
        Me.PlatenSetSize.Name = "PlatenSetSize"
        Me.PlatenSetSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PlatenSetSize.Size = New System.Drawing.Size(72, 22)
        Me.PlatenSetSize.TabIndex = 32
        Me.PlatenSetSize.TabStop = True
        Me.PlatenSetSize.Text = "&Width:"
        Me.PlatenSetSize.UseVisualStyleBackColor = False
        '
        'PlatenDefaultSize
        '
        Me.PlatenDefaultSize.BackColor = System.Drawing.SystemColors.Control
        Me.PlatenDefaultSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.PlatenDefaultSize.Enabled = False
        Me.PlatenDefaultSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlatenDefaultSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PlatenDefaultSize.Location = New System.Drawing.Point(20, 20)
        Me.PlatenDefaultSize.Name = "PlatenDefaultSize"
        Me.PlatenDefaultSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PlatenDefaultSize.Size = New System.Drawing.Size(92, 22)
        Me.PlatenDefaultSize.TabIndex = 31
        Me.PlatenDefaultSize.TabStop = True
        Me.PlatenDefaultSize.Text = "&Default"
        Me.PlatenDefaultSize.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(300, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(52, 22)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "inches"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(140, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(102, 22)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "inches x &Height:"
        '
        'ExitBtn
        '
        Me.ExitBtn.BackColor = System.Drawing.SystemColors.Control
        Me.ExitBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExitBtn.Location = New System.Drawing.Point(180, 540)
        Me.ExitBtn.Name = "ExitBtn"
        Me.ExitBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExitBtn.Size = New System.Drawing.Size(112, 42)
        Me.ExitBtn.TabIndex = 41
        Me.ExitBtn.Text = "Done"
        Me.ExitBtn.UseVisualStyleBackColor = False
        '
        'ScannerSelection
        '
        Me.ScannerSelection.BackColor = System.Drawing.SystemColors.Window
        Me.ScannerSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScannerSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ScannerSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerSelection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ScannerSelection.Location = New System.Drawing.Point(10, 10)
        Me.ScannerSelection.Name = "ScannerSelection"
        Me.ScannerSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScannerSelection.Size = New System.Drawing.Size(322, 22)
        Me.ScannerSelection.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(410, 275)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(182, 17)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "Keep Welnemex in &Foreground:"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(20, 123)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(142, 22)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "&Initialize ADF:"
        '
        'Reg
        '
        Me.Reg.Enabled = True
        Me.Reg.Location = New System.Drawing.Point(710, 480)
        Me.Reg.Name = "Reg"
        Me.Reg.OcxState = CType(resources.GetObject("Reg.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Reg.Size = New System.Drawing.Size(33, 33)
        Me.Reg.TabIndex = 44
        '
        'Dir_Renamed
        '
        Me.Dir_Renamed.Enabled = True
        Me.Dir_Renamed.Location = New System.Drawing.Point(650, 480)
        Me.Dir_Renamed.Name = "Dir_Renamed"
        Me.Dir_Renamed.OcxState = CType(resources.GetObject("Dir_Renamed.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Dir_Renamed.Size = New System.Drawing.Size(33, 33)
        Me.Dir_Renamed.TabIndex = 45
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(410, 185)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(127, 14)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Force &Duplex Supported:"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(20, 243)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(152, 22)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Re&quire ADF Ready:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(410, 213)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(182, 22)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Simulate &Xfer Ready:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(20, 215)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(100, 14)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Force ADF &Loaded:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(20, 185)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(102, 14)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Force ADF &Enabled:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(20, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(116, 14)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Force Scanner &Ready:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(20, 420)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(142, 17)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Show &UI:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(410, 245)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(162, 17)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Initialization &Timeout:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(410, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(85, 14)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "&Canceling Scan:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(410, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(68, 14)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "&Native Scan:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(410, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(75, 14)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "&Hold Scanner:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(141, 14)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "&Brightness Uses Threshold:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(95, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Force &ADF Ready:"
        '
        'TWAIN
        '
        Me.TWAIN.Enabled = True
        Me.TWAIN.Location = New System.Drawing.Point(590, 480)
        Me.TWAIN.Name = "TWAIN"
        Me.TWAIN.OcxState = CType(resources.GetObject("TWAIN.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TWAIN.Size = New System.Drawing.Size(33, 33)
        Me.TWAIN.TabIndex = 46
        '
        'ScannerConfigFrm
        '
        Me.AcceptButton = Me.ExitBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(798, 593)
        Me.Controls.Add(Me.KeepForegroundCombo)
        Me.Controls.Add(Me.InitADFCombo)
        Me.Controls.Add(Me.ReconfigureButton)
        Me.Controls.Add(Me.DeleteTWAINBtn)
        Me.Controls.Add(Me.IgnoreScannerCheck)
        Me.Controls.Add(Me.DuplexSupportedCombo)
        Me.Controls.Add(Me.RequireADFCombo)
        Me.Controls.Add(Me.SimulateTransferReadyCombo)
        Me.Controls.Add(Me.ADFReadyCombo)
        Me.Controls.Add(Me.ThresholdCombo)
        Me.Controls.Add(Me.HoldScannerCombo)
        Me.Controls.Add(Me.NativeScanCombo)
        Me.Controls.Add(Me.CancelScanCombo)
        Me.Controls.Add(Me.InitTimeout)
        Me.Controls.Add(Me.ScannerReadyCombo)
        Me.Controls.Add(Me.ADFEnabledCombo)
        Me.Controls.Add(Me.ADFLoadedCombo)
        Me.Controls.Add(Me.HelpBtn)
        Me.Controls.Add(Me.DebugScans)
        Me.Controls.Add(Me.ShowUICombo)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.ExitBtn)
        Me.Controls.Add(Me.ScannerSelection)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Reg)
        Me.Controls.Add(Me.Dir_Renamed)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TWAIN)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScannerConfigFrm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Scanner Configuration"
        Me.Frame1.ResumeLayout(False)
        CType(Me.Reg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dir_Renamed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TWAIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
