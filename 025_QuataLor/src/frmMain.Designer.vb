<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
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
    Public WithEvents SearchBtn As System.Windows.Forms.Button
    Public WithEvents SearchText As System.Windows.Forms.TextBox
    Public WithEvents tbSearchbar As System.Windows.Forms.Panel
    Public WithEvents ImageListHot As System.Windows.Forms.ImageList
    Public WithEvents ImageList As System.Windows.Forms.ImageList
    Public WithEvents _tbToolbar_Back As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_Forward As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_Home As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_Index As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_ReadSeperator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _tbToolbar_Read As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_Pause As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_Seperator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _tbToolbar_Print As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_Seperator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _tbToolbar_Bigger As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_Smaller As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolbar_Seperator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _tbToolbar_SwitchToK3000 As System.Windows.Forms.ToolStripButton
    Public WithEvents tbToolbar As System.Windows.Forms.ToolStrip
    Public WithEvents HTMLCtrl As AxACCESSIBLEHTMLLib.AxAccessibleHTMLCtrl
    Public WithEvents TTS As AxTTSLib.AxTTS
    Public WithEvents CHMIndex As AxCHMINDEXLib.AxCHMIndexCtrl
    Public WithEvents KeyCapture1 As AxKEYCAPTURELib.AxKeyCapture
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbSearchbar = New System.Windows.Forms.Panel()
        Me.SearchBtn = New System.Windows.Forms.Button()
        Me.SearchText = New System.Windows.Forms.TextBox()
        Me.ImageListHot = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.tbToolbar = New System.Windows.Forms.ToolStrip()
        Me._tbToolbar_Back = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_Forward = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_Home = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_Index = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_ReadSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolbar_Read = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_Pause = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_Seperator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolbar_Print = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_Seperator3 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolbar_Bigger = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_Smaller = New System.Windows.Forms.ToolStripButton()
        Me._tbToolbar_Seperator4 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolbar_SwitchToK3000 = New System.Windows.Forms.ToolStripButton()
        Me.HTMLCtrl = New AxACCESSIBLEHTMLLib.AxAccessibleHTMLCtrl()
        Me.TTS = New AxTTSLib.AxTTS()
        Me.CHMIndex = New AxCHMINDEXLib.AxCHMIndexCtrl()
        Me.KeyCapture1 = New AxKEYCAPTURELib.AxKeyCapture()
        Me.tbSearchbar.SuspendLayout()
        Me.tbToolbar.SuspendLayout()
        CType(Me.HTMLCtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TTS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CHMIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KeyCapture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbSearchbar
        '
        Me.tbSearchbar.BackColor = System.Drawing.SystemColors.Control
        Me.tbSearchbar.Controls.Add(Me.SearchBtn)
        Me.tbSearchbar.Controls.Add(Me.SearchText)
        Me.tbSearchbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbSearchbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbSearchbar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSearchbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbSearchbar.Location = New System.Drawing.Point(0, 59)
        Me.tbSearchbar.Name = "tbSearchbar"
        Me.tbSearchbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbSearchbar.Size = New System.Drawing.Size(1412, 32)
        Me.tbSearchbar.TabIndex = 3
        Me.tbSearchbar.TabStop = True
        '
        'SearchBtn
        '
        Me.SearchBtn.BackColor = System.Drawing.SystemColors.Control
        Me.SearchBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SearchBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SearchBtn.Location = New System.Drawing.Point(210, 0)
        Me.SearchBtn.Name = "SearchBtn"
        Me.SearchBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchBtn.Size = New System.Drawing.Size(92, 29)
        Me.SearchBtn.TabIndex = 6
        Me.SearchBtn.Text = "Search"
        Me.SearchBtn.UseVisualStyleBackColor = False
        '
        'SearchText
        '
        Me.SearchText.AcceptsReturn = True
        Me.SearchText.BackColor = System.Drawing.SystemColors.Window
        Me.SearchText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SearchText.Location = New System.Drawing.Point(10, 0)
        Me.SearchText.MaxLength = 0
        Me.SearchText.Name = "SearchText"
        Me.SearchText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchText.Size = New System.Drawing.Size(192, 20)
        Me.SearchText.TabIndex = 5
        '
        'ImageListHot
        '
        Me.ImageListHot.ImageStream = CType(resources.GetObject("ImageListHot.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListHot.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageListHot.Images.SetKeyName(0, "Back")
        Me.ImageListHot.Images.SetKeyName(1, "Forward")
        Me.ImageListHot.Images.SetKeyName(2, "Home")
        Me.ImageListHot.Images.SetKeyName(3, "Index")
        Me.ImageListHot.Images.SetKeyName(4, "Read")
        Me.ImageListHot.Images.SetKeyName(5, "Pause")
        Me.ImageListHot.Images.SetKeyName(6, "Print")
        Me.ImageListHot.Images.SetKeyName(7, "Bigger")
        Me.ImageListHot.Images.SetKeyName(8, "Smaller")
        Me.ImageListHot.Images.SetKeyName(9, "K3000")
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList.Images.SetKeyName(0, "Back")
        Me.ImageList.Images.SetKeyName(1, "Forward")
        Me.ImageList.Images.SetKeyName(2, "Home")
        Me.ImageList.Images.SetKeyName(3, "Index")
        Me.ImageList.Images.SetKeyName(4, "Read")
        Me.ImageList.Images.SetKeyName(5, "Pause")
        Me.ImageList.Images.SetKeyName(6, "Print")
        Me.ImageList.Images.SetKeyName(7, "Bigger")
        Me.ImageList.Images.SetKeyName(8, "Smaller")
        Me.ImageList.Images.SetKeyName(9, "K3000")
        '
        'tbToolbar
        '
        Me.tbToolbar.ImageList = Me.ImageListHot
        Me.tbToolbar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolbar_Back, Me._tbToolbar_Forward, Me._tbToolbar_Home, Me._tbToolbar_Index, Me._tbToolbar_ReadSeperator, Me._tbToolbar_Read, Me._tbToolbar_Pause, Me._tbToolbar_Seperator2, Me._tbToolbar_Print, Me._tbToolbar_Seperator3, Me._tbToolbar_Bigger, Me._tbToolbar_Smaller, Me._tbToolbar_Seperator4, Me._tbToolbar_SwitchToK3000})
        Me.tbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tbToolbar.Name = "tbToolbar"
        Me.tbToolbar.Size = New System.Drawing.Size(1412, 59)
        Me.tbToolbar.TabIndex = 2
        '
        '_tbToolbar_Back
        '
        Me._tbToolbar_Back.AutoSize = False
        Me._tbToolbar_Back.Enabled = False
        Me._tbToolbar_Back.ImageKey = "Back"
        Me._tbToolbar_Back.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Back.Name = "_tbToolbar_Back"
        Me._tbToolbar_Back.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Back.Text = "&Back"
        Me._tbToolbar_Back.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '_tbToolbar_Forward
        '
        Me._tbToolbar_Forward.AutoSize = False
        Me._tbToolbar_Forward.Enabled = False
        Me._tbToolbar_Forward.ImageKey = "Forward"
        Me._tbToolbar_Forward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Forward.Name = "_tbToolbar_Forward"
        Me._tbToolbar_Forward.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Forward.Text = "&Forward"
        Me._tbToolbar_Forward.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '_tbToolbar_Home
        '
        Me._tbToolbar_Home.AutoSize = False
        Me._tbToolbar_Home.ImageKey = "Home"
        Me._tbToolbar_Home.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Home.Name = "_tbToolbar_Home"
        Me._tbToolbar_Home.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Home.Text = "&Home"
        Me._tbToolbar_Home.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '_tbToolbar_Index
        '
        Me._tbToolbar_Index.AutoSize = False
        Me._tbToolbar_Index.ImageKey = "Index"
        Me._tbToolbar_Index.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Index.Name = "_tbToolbar_Index"
        Me._tbToolbar_Index.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Index.Text = "&Index"
        Me._tbToolbar_Index.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '_tbToolbar_ReadSeperator
        '
        Me._tbToolbar_ReadSeperator.AutoSize = False
        Me._tbToolbar_ReadSeperator.Name = "_tbToolbar_ReadSeperator"
        Me._tbToolbar_ReadSeperator.Size = New System.Drawing.Size(111, 56)
        '
        '_tbToolbar_Read
        '
        Me._tbToolbar_Read.AutoSize = False
        Me._tbToolbar_Read.ImageKey = "Read"
        Me._tbToolbar_Read.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Read.Name = "_tbToolbar_Read"
        Me._tbToolbar_Read.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Read.Text = "&Read"
        Me._tbToolbar_Read.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '_tbToolbar_Pause
        '
        Me._tbToolbar_Pause.AutoSize = False
        Me._tbToolbar_Pause.ImageKey = "Pause"
        Me._tbToolbar_Pause.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Pause.Name = "_tbToolbar_Pause"
        Me._tbToolbar_Pause.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Pause.Text = "P&ause"
        Me._tbToolbar_Pause.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolbar_Pause.Visible = False
        '
        '_tbToolbar_Seperator2
        '
        Me._tbToolbar_Seperator2.AutoSize = False
        Me._tbToolbar_Seperator2.Name = "_tbToolbar_Seperator2"
        Me._tbToolbar_Seperator2.Size = New System.Drawing.Size(111, 56)
        '
        '_tbToolbar_Print
        '
        Me._tbToolbar_Print.AutoSize = False
        Me._tbToolbar_Print.ImageKey = "Print"
        Me._tbToolbar_Print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Print.Name = "_tbToolbar_Print"
        Me._tbToolbar_Print.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Print.Text = "&Print"
        Me._tbToolbar_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '_tbToolbar_Seperator3
        '
        Me._tbToolbar_Seperator3.AutoSize = False
        Me._tbToolbar_Seperator3.Name = "_tbToolbar_Seperator3"
        Me._tbToolbar_Seperator3.Size = New System.Drawing.Size(111, 56)
        '
        '_tbToolbar_Bigger
        '
        Me._tbToolbar_Bigger.AutoSize = False
        Me._tbToolbar_Bigger.ImageKey = "Bigger"
        Me._tbToolbar_Bigger.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Bigger.Name = "_tbToolbar_Bigger"
        Me._tbToolbar_Bigger.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Bigger.Text = "Bi&gger"
        Me._tbToolbar_Bigger.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '_tbToolbar_Smaller
        '
        Me._tbToolbar_Smaller.AutoSize = False
        Me._tbToolbar_Smaller.ImageKey = "Smaller"
        Me._tbToolbar_Smaller.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Smaller.Name = "_tbToolbar_Smaller"
        Me._tbToolbar_Smaller.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_Smaller.Text = "&Smaller"
        Me._tbToolbar_Smaller.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '_tbToolbar_Seperator4
        '
        Me._tbToolbar_Seperator4.AutoSize = False
        Me._tbToolbar_Seperator4.Name = "_tbToolbar_Seperator4"
        Me._tbToolbar_Seperator4.Size = New System.Drawing.Size(111, 56)
        '
        '_tbToolbar_SwitchToK3000
        '
        Me._tbToolbar_SwitchToK3000.AutoSize = False
        Me._tbToolbar_SwitchToK3000.Image = CType(resources.GetObject("_tbToolbar_SwitchToK3000.Image"), System.Drawing.Image)
        Me._tbToolbar_SwitchToK3000.ImageTransparentColor = System.Drawing.Color.White
        Me._tbToolbar_SwitchToK3000.Name = "_tbToolbar_SwitchToK3000"
        Me._tbToolbar_SwitchToK3000.Size = New System.Drawing.Size(111, 56)
        Me._tbToolbar_SwitchToK3000.Text = "&Welnemex 3000"
        Me._tbToolbar_SwitchToK3000.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'HTMLCtrl
        '
        Me.HTMLCtrl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HTMLCtrl.Enabled = True
        Me.HTMLCtrl.Location = New System.Drawing.Point(0, 97)
        Me.HTMLCtrl.Name = "HTMLCtrl"
        Me.HTMLCtrl.OcxState = CType(resources.GetObject("HTMLCtrl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.HTMLCtrl.Size = New System.Drawing.Size(1412, 528)
        '
        'TTS
        '
        Me.TTS.Enabled = True
        Me.TTS.Location = New System.Drawing.Point(130, 210)
        Me.TTS.Name = "TTS"
        Me.TTS.OcxState = CType(resources.GetObject("TTS.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TTS.Size = New System.Drawing.Size(41, 41)
        Me.TTS.TabIndex = 4
        '
        'CHMIndex
        '
        Me.CHMIndex.Enabled = True
        Me.CHMIndex.Location = New System.Drawing.Point(70, 210)
        Me.CHMIndex.Name = "CHMIndex"
        Me.CHMIndex.OcxState = CType(resources.GetObject("CHMIndex.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CHMIndex.Size = New System.Drawing.Size(41, 41)
        Me.CHMIndex.TabIndex = 7
        '
        'KeyCapture1
        '
        Me.KeyCapture1.Enabled = True
        Me.KeyCapture1.Location = New System.Drawing.Point(10, 210)
        Me.KeyCapture1.Name = "KeyCapture1"
        Me.KeyCapture1.OcxState = CType(resources.GetObject("KeyCapture1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.KeyCapture1.Size = New System.Drawing.Size(41, 41)
        Me.KeyCapture1.TabIndex = 8
        '
        'frmMain
        '
        Me.AcceptButton = Me.SearchBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1412, 625)
        Me.Controls.Add(Me.tbSearchbar)
        Me.Controls.Add(Me.tbToolbar)
        Me.Controls.Add(Me.HTMLCtrl)
        Me.Controls.Add(Me.TTS)
        Me.Controls.Add(Me.CHMIndex)
        Me.Controls.Add(Me.KeyCapture1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(14, 46)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "QuataLor"
        Me.tbSearchbar.ResumeLayout(False)
        Me.tbSearchbar.PerformLayout()
        Me.tbToolbar.ResumeLayout(False)
        Me.tbToolbar.PerformLayout()
        CType(Me.HTMLCtrl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TTS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CHMIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KeyCapture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
