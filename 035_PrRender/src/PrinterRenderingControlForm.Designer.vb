<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PrinterRenderingControlForm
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
    Public WithEvents HelpBtn As System.Windows.Forms.Button
    Public WithEvents ColorDepth As System.Windows.Forms.ComboBox
    Public WithEvents AnnotatedOnlyCheck As System.Windows.Forms.CheckBox
    Public WithEvents CancelBtn As System.Windows.Forms.Button
    Public WithEvents OKBtn As System.Windows.Forms.Button
    Public WithEvents AccImage As AxACCESSIBLEIMAGELib.AxAccessibleImageCtrl
    Public WithEvents PrinterList As System.Windows.Forms.CheckedListBox
    Public WithEvents DepthLabel As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrinterRenderingControlForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.HelpBtn = New System.Windows.Forms.Button()
        Me.ColorDepth = New System.Windows.Forms.ComboBox()
        Me.AnnotatedOnlyCheck = New System.Windows.Forms.CheckBox()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.OKBtn = New System.Windows.Forms.Button()
        Me.AccImage = New AxACCESSIBLEIMAGELib.AxAccessibleImageCtrl()
        Me.PrinterList = New System.Windows.Forms.CheckedListBox()
        Me.DepthLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.AccImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HelpBtn
        '
        Me.HelpBtn.BackColor = System.Drawing.SystemColors.Control
        Me.HelpBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpBtn.Location = New System.Drawing.Point(620, 180)
        Me.HelpBtn.Name = "HelpBtn"
        Me.HelpBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpBtn.Size = New System.Drawing.Size(82, 32)
        Me.HelpBtn.TabIndex = 8
        Me.HelpBtn.Text = "Help"
        Me.HelpBtn.UseVisualStyleBackColor = False
        '
        'ColorDepth
        '
        Me.ColorDepth.BackColor = System.Drawing.SystemColors.Window
        Me.ColorDepth.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColorDepth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ColorDepth.Enabled = False
        Me.ColorDepth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorDepth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ColorDepth.Items.AddRange(New Object() {"Image's Depth", "Black & White", "Gray scale", "Color"})
        Me.ColorDepth.Location = New System.Drawing.Point(440, 88)
        Me.ColorDepth.Name = "ColorDepth"
        Me.ColorDepth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColorDepth.Size = New System.Drawing.Size(162, 22)
        Me.ColorDepth.TabIndex = 4
        '
        'AnnotatedOnlyCheck
        '
        Me.AnnotatedOnlyCheck.BackColor = System.Drawing.SystemColors.Control
        Me.AnnotatedOnlyCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.AnnotatedOnlyCheck.Enabled = False
        Me.AnnotatedOnlyCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnotatedOnlyCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AnnotatedOnlyCheck.Location = New System.Drawing.Point(350, 40)
        Me.AnnotatedOnlyCheck.Name = "AnnotatedOnlyCheck"
        Me.AnnotatedOnlyCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AnnotatedOnlyCheck.Size = New System.Drawing.Size(252, 42)
        Me.AnnotatedOnlyCheck.TabIndex = 2
        Me.AnnotatedOnlyCheck.Text = "Use memory only if the page has &annotations."
        Me.AnnotatedOnlyCheck.UseVisualStyleBackColor = False
        '
        'CancelBtn
        '
        Me.CancelBtn.BackColor = System.Drawing.SystemColors.Control
        Me.CancelBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelBtn.Location = New System.Drawing.Point(620, 60)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelBtn.Size = New System.Drawing.Size(82, 32)
        Me.CancelBtn.TabIndex = 6
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = False
        '
        'OKBtn
        '
        Me.OKBtn.BackColor = System.Drawing.SystemColors.Control
        Me.OKBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKBtn.Location = New System.Drawing.Point(620, 10)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKBtn.Size = New System.Drawing.Size(82, 32)
        Me.OKBtn.TabIndex = 5
        Me.OKBtn.Text = "OK"
        Me.OKBtn.UseVisualStyleBackColor = False
        '
        'AccImage
        '
        Me.AccImage.Enabled = True
        Me.AccImage.Location = New System.Drawing.Point(360, 150)
        Me.AccImage.Name = "AccImage"
        Me.AccImage.OcxState = CType(resources.GetObject("AccImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AccImage.Size = New System.Drawing.Size(52, 52)
        Me.AccImage.TabIndex = 7
        Me.AccImage.Visible = False
        '
        'PrinterList
        '
        Me.PrinterList.BackColor = System.Drawing.SystemColors.Window
        Me.PrinterList.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrinterList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrinterList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PrinterList.Location = New System.Drawing.Point(10, 40)
        Me.PrinterList.Name = "PrinterList"
        Me.PrinterList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrinterList.Size = New System.Drawing.Size(322, 169)
        Me.PrinterList.TabIndex = 1
        '
        'DepthLabel
        '
        Me.DepthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DepthLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.DepthLabel.Enabled = False
        Me.DepthLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DepthLabel.Location = New System.Drawing.Point(350, 90)
        Me.DepthLabel.Name = "DepthLabel"
        Me.DepthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthLabel.Size = New System.Drawing.Size(82, 22)
        Me.DepthLabel.TabIndex = 3
        Me.DepthLabel.Text = "Color &Depth:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(182, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Printers:"
        '
        'PrinterRenderingControlForm
        '
        Me.AcceptButton = Me.OKBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(712, 225)
        Me.Controls.Add(Me.HelpBtn)
        Me.Controls.Add(Me.ColorDepth)
        Me.Controls.Add(Me.AnnotatedOnlyCheck)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.AccImage)
        Me.Controls.Add(Me.PrinterList)
        Me.Controls.Add(Me.DepthLabel)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 37)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrinterRenderingControlForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Printer Rendering Control"
        CType(Me.AccImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
