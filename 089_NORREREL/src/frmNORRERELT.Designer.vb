<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORREREL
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
	Public WithEvents OptK3 As System.Windows.Forms.RadioButton
	Public WithEvents optK1 As System.Windows.Forms.RadioButton
	Public WithEvents frmProduct As System.Windows.Forms.GroupBox
	Public WithEvents atxBox2 As AxATX45Lib.AxATX45
	Public WithEvents txtStatus As System.Windows.Forms.TextBox
	Public WithEvents frmStatus As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents chkSideBars As System.Windows.Forms.CheckBox
	Public WithEvents chkDescriptions As System.Windows.Forms.CheckBox
	Public WithEvents chkCaptions As System.Windows.Forms.CheckBox
    Public WithEvents chkSeparate As System.Windows.Forms.CheckBox
	Public WithEvents frmOptions As System.Windows.Forms.GroupBox
	Public WithEvents cmdFrontBrowse As System.Windows.Forms.Button
	Public WithEvents txtFrontMatter As System.Windows.Forms.TextBox
	Public WithEvents frmFrontMatter As System.Windows.Forms.GroupBox
	Public WithEvents cmdOutBrowse As System.Windows.Forms.Button
	Public WithEvents txtOutgoing As System.Windows.Forms.TextBox
	Public WithEvents frmOutgoing As System.Windows.Forms.GroupBox
	Public WithEvents cmdInBrowse As System.Windows.Forms.Button
	Public WithEvents txtIncoming As System.Windows.Forms.TextBox
	Public WithEvents frmIncoming As System.Windows.Forms.GroupBox
    Public WithEvents atxBox As AxATX45Lib.AxATX45
    Public cmnDlgOpen As System.Windows.Forms.OpenFileDialog
    Public cmnDlgSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents OCRInterface As AxOCRINTERFACELib.AxOCRInterface
    Public WithEvents pageMan As AxFILESYSTEMLib.AxPageManager
    Public WithEvents RTFPageSplitter As AxRTFPAGESPLITTERLib.AxRTFPageSplitter
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNORREREL))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frmProduct = New System.Windows.Forms.GroupBox
        Me.OptK3 = New System.Windows.Forms.RadioButton
        Me.optK1 = New System.Windows.Forms.RadioButton
        Me.atxBox2 = New AxATX45Lib.AxATX45
        Me.frmStatus = New System.Windows.Forms.GroupBox
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.frmOptions = New System.Windows.Forms.GroupBox
        Me.chkImages = New System.Windows.Forms.CheckBox
        Me.chkSideBars = New System.Windows.Forms.CheckBox
        Me.chkDescriptions = New System.Windows.Forms.CheckBox
        Me.chkCaptions = New System.Windows.Forms.CheckBox
        Me.chkSeparate = New System.Windows.Forms.CheckBox
        Me.frmFrontMatter = New System.Windows.Forms.GroupBox
        Me.cmdFrontBrowse = New System.Windows.Forms.Button
        Me.txtFrontMatter = New System.Windows.Forms.TextBox
        Me.frmOutgoing = New System.Windows.Forms.GroupBox
        Me.cmdOutBrowse = New System.Windows.Forms.Button
        Me.txtOutgoing = New System.Windows.Forms.TextBox
        Me.frmIncoming = New System.Windows.Forms.GroupBox
        Me.cmdInBrowse = New System.Windows.Forms.Button
        Me.txtIncoming = New System.Windows.Forms.TextBox
        Me.atxBox = New AxATX45Lib.AxATX45
        Me.cmnDlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.cmnDlgSave = New System.Windows.Forms.SaveFileDialog
        Me.OCRInterface = New AxOCRINTERFACELib.AxOCRInterface
        Me.pageMan = New AxFILESYSTEMLib.AxPageManager
        Me.RTFPageSplitter = New AxRTFPAGESPLITTERLib.AxRTFPageSplitter
        Me.frmProduct.SuspendLayout()
        CType(Me.atxBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmStatus.SuspendLayout()
        Me.frmOptions.SuspendLayout()
        Me.frmFrontMatter.SuspendLayout()
        Me.frmOutgoing.SuspendLayout()
        Me.frmIncoming.SuspendLayout()
        CType(Me.atxBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OCRInterface, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageMan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RTFPageSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmProduct
        '
        Me.frmProduct.BackColor = System.Drawing.SystemColors.Control
        Me.frmProduct.Controls.Add(Me.OptK3)
        Me.frmProduct.Controls.Add(Me.optK1)
        Me.frmProduct.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmProduct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmProduct.Location = New System.Drawing.Point(16, 326)
        Me.frmProduct.Name = "frmProduct"
        Me.frmProduct.Padding = New System.Windows.Forms.Padding(0)
        Me.frmProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmProduct.Size = New System.Drawing.Size(273, 41)
        Me.frmProduct.TabIndex = 15
        Me.frmProduct.TabStop = False
        Me.frmProduct.Text = "Prod&uct"
        '
        'OptK3
        '
        Me.OptK3.AutoSize = True
        Me.OptK3.BackColor = System.Drawing.SystemColors.Control
        Me.OptK3.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptK3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptK3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptK3.Location = New System.Drawing.Point(168, 16)
        Me.OptK3.Name = "OptK3"
        Me.OptK3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptK3.Size = New System.Drawing.Size(95, 18)
        Me.OptK3.TabIndex = 17
        Me.OptK3.TabStop = True
        Me.OptK3.Text = "Welnemex 3000"
        Me.OptK3.UseVisualStyleBackColor = False
        '
        'optK1
        '
        Me.optK1.AutoSize = True
        Me.optK1.BackColor = System.Drawing.SystemColors.Control
        Me.optK1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optK1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optK1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optK1.Location = New System.Drawing.Point(56, 16)
        Me.optK1.Name = "optK1"
        Me.optK1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optK1.Size = New System.Drawing.Size(95, 18)
        Me.optK1.TabIndex = 16
        Me.optK1.TabStop = True
        Me.optK1.Text = "Welnemex 1000"
        Me.optK1.UseVisualStyleBackColor = False
        '
        'atxBox2
        '
        Me.atxBox2.Location = New System.Drawing.Point(432, 382)
        Me.atxBox2.Name = "atxBox2"
        Me.atxBox2.OcxState = CType(resources.GetObject("atxBox2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.atxBox2.Size = New System.Drawing.Size(33, 25)
        Me.atxBox2.TabIndex = 22
        Me.atxBox2.Visible = False
        '
        'frmStatus
        '
        Me.frmStatus.BackColor = System.Drawing.SystemColors.Control
        Me.frmStatus.Controls.Add(Me.txtStatus)
        Me.frmStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmStatus.Location = New System.Drawing.Point(16, 422)
        Me.frmStatus.Name = "frmStatus"
        Me.frmStatus.Padding = New System.Windows.Forms.Padding(0)
        Me.frmStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmStatus.Size = New System.Drawing.Size(601, 121)
        Me.frmStatus.TabIndex = 20
        Me.frmStatus.TabStop = False
        Me.frmStatus.Text = "S&tatus"
        '
        'txtStatus
        '
        Me.txtStatus.AcceptsReturn = True
        Me.txtStatus.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStatus.Location = New System.Drawing.Point(16, 16)
        Me.txtStatus.MaxLength = 0
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(569, 97)
        Me.txtStatus.TabIndex = 21
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(472, 382)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(145, 25)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(16, 382)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(145, 25)
        Me.cmdOK.TabIndex = 18
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmOptions
        '
        Me.frmOptions.BackColor = System.Drawing.SystemColors.Control
        Me.frmOptions.Controls.Add(Me.chkImages)
        Me.frmOptions.Controls.Add(Me.chkSideBars)
        Me.frmOptions.Controls.Add(Me.chkDescriptions)
        Me.frmOptions.Controls.Add(Me.chkCaptions)
        Me.frmOptions.Controls.Add(Me.chkSeparate)
        Me.frmOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOptions.Location = New System.Drawing.Point(16, 200)
        Me.frmOptions.Name = "frmOptions"
        Me.frmOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.frmOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmOptions.Size = New System.Drawing.Size(601, 111)
        Me.frmOptions.TabIndex = 9
        Me.frmOptions.TabStop = False
        Me.frmOptions.Text = "O&ptions"
        '
        'chkImages
        '
        Me.chkImages.AutoSize = True
        Me.chkImages.Location = New System.Drawing.Point(16, 83)
        Me.chkImages.Name = "chkImages"
        Me.chkImages.Size = New System.Drawing.Size(88, 18)
        Me.chkImages.TabIndex = 15
        Me.chkImages.Text = "Keep &Images"
        Me.chkImages.UseVisualStyleBackColor = True
        '
        'chkSideBars
        '
        Me.chkSideBars.BackColor = System.Drawing.SystemColors.Control
        Me.chkSideBars.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSideBars.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSideBars.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSideBars.Location = New System.Drawing.Point(304, 56)
        Me.chkSideBars.Name = "chkSideBars"
        Me.chkSideBars.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSideBars.Size = New System.Drawing.Size(225, 17)
        Me.chkSideBars.TabIndex = 14
        Me.chkSideBars.Text = "Treat &Sidebars as Notes"
        Me.chkSideBars.UseVisualStyleBackColor = False
        '
        'chkDescriptions
        '
        Me.chkDescriptions.BackColor = System.Drawing.SystemColors.Control
        Me.chkDescriptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDescriptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDescriptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDescriptions.Location = New System.Drawing.Point(16, 56)
        Me.chkDescriptions.Name = "chkDescriptions"
        Me.chkDescriptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDescriptions.Size = New System.Drawing.Size(209, 17)
        Me.chkDescriptions.TabIndex = 13
        Me.chkDescriptions.Text = "Treat Picture &Descriptions as Notes"
        Me.chkDescriptions.UseVisualStyleBackColor = False
        '
        'chkCaptions
        '
        Me.chkCaptions.BackColor = System.Drawing.SystemColors.Control
        Me.chkCaptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCaptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCaptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCaptions.Location = New System.Drawing.Point(304, 24)
        Me.chkCaptions.Name = "chkCaptions"
        Me.chkCaptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCaptions.Size = New System.Drawing.Size(273, 17)
        Me.chkCaptions.TabIndex = 12
        Me.chkCaptions.Text = "Treat Picture &Captions as Notes"
        Me.chkCaptions.UseVisualStyleBackColor = False
        '
        'chkSeparate
        '
        Me.chkSeparate.BackColor = System.Drawing.SystemColors.Control
        Me.chkSeparate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSeparate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeparate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSeparate.Location = New System.Drawing.Point(16, 24)
        Me.chkSeparate.Name = "chkSeparate"
        Me.chkSeparate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSeparate.Size = New System.Drawing.Size(257, 17)
        Me.chkSeparate.TabIndex = 11
        Me.chkSeparate.Text = "&Separate Documents by Chapter"
        Me.chkSeparate.UseVisualStyleBackColor = False
        '
        'frmFrontMatter
        '
        Me.frmFrontMatter.BackColor = System.Drawing.SystemColors.Control
        Me.frmFrontMatter.Controls.Add(Me.cmdFrontBrowse)
        Me.frmFrontMatter.Controls.Add(Me.txtFrontMatter)
        Me.frmFrontMatter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmFrontMatter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmFrontMatter.Location = New System.Drawing.Point(16, 144)
        Me.frmFrontMatter.Name = "frmFrontMatter"
        Me.frmFrontMatter.Padding = New System.Windows.Forms.Padding(0)
        Me.frmFrontMatter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmFrontMatter.Size = New System.Drawing.Size(601, 46)
        Me.frmFrontMatter.TabIndex = 6
        Me.frmFrontMatter.TabStop = False
        Me.frmFrontMatter.Text = "&Front Matter File (optional input)"
        '
        'cmdFrontBrowse
        '
        Me.cmdFrontBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFrontBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFrontBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFrontBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFrontBrowse.Location = New System.Drawing.Point(512, 14)
        Me.cmdFrontBrowse.Name = "cmdFrontBrowse"
        Me.cmdFrontBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFrontBrowse.Size = New System.Drawing.Size(81, 25)
        Me.cmdFrontBrowse.TabIndex = 8
        Me.cmdFrontBrowse.Text = "Bro&wse"
        Me.cmdFrontBrowse.UseVisualStyleBackColor = False
        '
        'txtFrontMatter
        '
        Me.txtFrontMatter.AcceptsReturn = True
        Me.txtFrontMatter.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrontMatter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrontMatter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontMatter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrontMatter.Location = New System.Drawing.Point(8, 16)
        Me.txtFrontMatter.MaxLength = 0
        Me.txtFrontMatter.Name = "txtFrontMatter"
        Me.txtFrontMatter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrontMatter.Size = New System.Drawing.Size(489, 20)
        Me.txtFrontMatter.TabIndex = 7
        '
        'frmOutgoing
        '
        Me.frmOutgoing.BackColor = System.Drawing.SystemColors.Control
        Me.frmOutgoing.Controls.Add(Me.cmdOutBrowse)
        Me.frmOutgoing.Controls.Add(Me.txtOutgoing)
        Me.frmOutgoing.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOutgoing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOutgoing.Location = New System.Drawing.Point(16, 80)
        Me.frmOutgoing.Name = "frmOutgoing"
        Me.frmOutgoing.Padding = New System.Windows.Forms.Padding(0)
        Me.frmOutgoing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmOutgoing.Size = New System.Drawing.Size(601, 49)
        Me.frmOutgoing.TabIndex = 3
        Me.frmOutgoing.TabStop = False
        Me.frmOutgoing.Text = "&TELSAVIA File or Files (output)"
        '
        'cmdOutBrowse
        '
        Me.cmdOutBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOutBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOutBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOutBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOutBrowse.Location = New System.Drawing.Point(512, 14)
        Me.cmdOutBrowse.Name = "cmdOutBrowse"
        Me.cmdOutBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOutBrowse.Size = New System.Drawing.Size(81, 25)
        Me.cmdOutBrowse.TabIndex = 5
        Me.cmdOutBrowse.Text = "B&rowse"
        Me.cmdOutBrowse.UseVisualStyleBackColor = False
        '
        'txtOutgoing
        '
        Me.txtOutgoing.AcceptsReturn = True
        Me.txtOutgoing.BackColor = System.Drawing.SystemColors.Window
        Me.txtOutgoing.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOutgoing.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutgoing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOutgoing.Location = New System.Drawing.Point(8, 16)
        Me.txtOutgoing.MaxLength = 0
        Me.txtOutgoing.Name = "txtOutgoing"
        Me.txtOutgoing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOutgoing.Size = New System.Drawing.Size(489, 20)
        Me.txtOutgoing.TabIndex = 4
        '
        'frmIncoming
        '
        Me.frmIncoming.BackColor = System.Drawing.SystemColors.Control
        Me.frmIncoming.Controls.Add(Me.cmdInBrowse)
        Me.frmIncoming.Controls.Add(Me.txtIncoming)
        Me.frmIncoming.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmIncoming.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmIncoming.Location = New System.Drawing.Point(16, 16)
        Me.frmIncoming.Name = "frmIncoming"
        Me.frmIncoming.Padding = New System.Windows.Forms.Padding(0)
        Me.frmIncoming.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmIncoming.Size = New System.Drawing.Size(601, 49)
        Me.frmIncoming.TabIndex = 0
        Me.frmIncoming.TabStop = False
        Me.frmIncoming.Text = "&Nimas File (input)"
        '
        'cmdInBrowse
        '
        Me.cmdInBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInBrowse.Location = New System.Drawing.Point(512, 14)
        Me.cmdInBrowse.Name = "cmdInBrowse"
        Me.cmdInBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInBrowse.Size = New System.Drawing.Size(81, 25)
        Me.cmdInBrowse.TabIndex = 2
        Me.cmdInBrowse.Text = "&Browse"
        Me.cmdInBrowse.UseVisualStyleBackColor = False
        '
        'txtIncoming
        '
        Me.txtIncoming.AcceptsReturn = True
        Me.txtIncoming.BackColor = System.Drawing.SystemColors.Window
        Me.txtIncoming.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIncoming.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncoming.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIncoming.Location = New System.Drawing.Point(8, 16)
        Me.txtIncoming.MaxLength = 0
        Me.txtIncoming.Name = "txtIncoming"
        Me.txtIncoming.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIncoming.Size = New System.Drawing.Size(489, 20)
        Me.txtIncoming.TabIndex = 1
        '
        'atxBox
        '
        Me.atxBox.Location = New System.Drawing.Point(288, 390)
        Me.atxBox.Name = "atxBox"
        Me.atxBox.OcxState = CType(resources.GetObject("atxBox.OcxState"), System.Windows.Forms.AxHost.State)
        Me.atxBox.Size = New System.Drawing.Size(33, 25)
        Me.atxBox.TabIndex = 10
        Me.atxBox.Visible = False
        '
        'OCRInterface
        '
        Me.OCRInterface.Enabled = True
        Me.OCRInterface.Location = New System.Drawing.Point(400, 382)
        Me.OCRInterface.Name = "OCRInterface"
        Me.OCRInterface.OcxState = CType(resources.GetObject("OCRInterface.OcxState"), System.Windows.Forms.AxHost.State)
        Me.OCRInterface.Size = New System.Drawing.Size(25, 25)
        Me.OCRInterface.TabIndex = 23
        '
        'pageMan
        '
        Me.pageMan.Enabled = True
        Me.pageMan.Location = New System.Drawing.Point(224, 382)
        Me.pageMan.Name = "pageMan"
        Me.pageMan.OcxState = CType(resources.GetObject("pageMan.OcxState"), System.Windows.Forms.AxHost.State)
        Me.pageMan.Size = New System.Drawing.Size(25, 25)
        Me.pageMan.TabIndex = 26
        '
        'RTFPageSplitter
        '
        Me.RTFPageSplitter.Enabled = True
        Me.RTFPageSplitter.Location = New System.Drawing.Point(256, 382)
        Me.RTFPageSplitter.Name = "RTFPageSplitter"
        Me.RTFPageSplitter.OcxState = CType(resources.GetObject("RTFPageSplitter.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RTFPageSplitter.Size = New System.Drawing.Size(25, 25)
        Me.RTFPageSplitter.TabIndex = 27
        '
        'frmNORREREL
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(642, 557)
        Me.Controls.Add(Me.frmProduct)
        Me.Controls.Add(Me.atxBox2)
        Me.Controls.Add(Me.frmStatus)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.frmOptions)
        Me.Controls.Add(Me.frmFrontMatter)
        Me.Controls.Add(Me.frmOutgoing)
        Me.Controls.Add(Me.frmIncoming)
        Me.Controls.Add(Me.atxBox)
        Me.Controls.Add(Me.OCRInterface)
        Me.Controls.Add(Me.pageMan)
        Me.Controls.Add(Me.RTFPageSplitter)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(8, 28)
        Me.Name = "frmNORREREL"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "NIMAS to DALNELIO Converter"
        Me.frmProduct.ResumeLayout(False)
        Me.frmProduct.PerformLayout()
        CType(Me.atxBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmStatus.ResumeLayout(False)
        Me.frmStatus.PerformLayout()
        Me.frmOptions.ResumeLayout(False)
        Me.frmOptions.PerformLayout()
        Me.frmFrontMatter.ResumeLayout(False)
        Me.frmFrontMatter.PerformLayout()
        Me.frmOutgoing.ResumeLayout(False)
        Me.frmOutgoing.PerformLayout()
        Me.frmIncoming.ResumeLayout(False)
        Me.frmIncoming.PerformLayout()
        CType(Me.atxBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OCRInterface, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageMan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RTFPageSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkImages As System.Windows.Forms.CheckBox
#End Region 
End Class
