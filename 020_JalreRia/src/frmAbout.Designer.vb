<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
    Public WithEvents lcbOK As LoudControls.LoudButton
    Public WithEvents lraAbout As LoudRTB.LoudRTB
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lcbOK = New LoudControls.LoudButton
        Me.lraAbout = New LoudRTB.LoudRTB
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lcbOK
        '
        Me.lcbOK.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom, System.Windows.Forms.AnchorStyles)
        Me.lcbOK.HelpString = Nothing
        Me.lcbOK.Location = New System.Drawing.Point(257, 16)
        Me.lcbOK.MsgBase = CType(0, Short)
        Me.lcbOK.Name = "lcbOK"
        Me.lcbOK.Quiescent = False
        Me.lcbOK.Size = New System.Drawing.Size(222, 52)
        Me.lcbOK.TabIndex = 1
        Me.lcbOK.Text = "&OK"
        '
        'lraAbout
        '
        Me.lraAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lraAbout.EchoWords = True
        Me.lraAbout.HelpString = ""
        Me.lraAbout.HiBkColor = System.Drawing.Color.Empty
        Me.lraAbout.HighColor = System.Drawing.Color.Empty
        Me.lraAbout.Location = New System.Drawing.Point(0, 0)
        Me.lraAbout.MessageRefVoice = Nothing
        Me.lraAbout.Name = "lraAbout"
        Me.lraAbout.ReadingRefVoice = Nothing
        Me.lraAbout.ReadingUnit = LoudRTB.LRTBReadingUnit.BySentence
        Me.lraAbout.Size = New System.Drawing.Size(761, 354)
        Me.lraAbout.SpeakwithEmphasis = True
        Me.lraAbout.TabIndex = 0
        Me.lraAbout.TemporaryPreface = ""
        Me.lraAbout.Text = ""
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lraAbout)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lcbOK)
        Me.SplitContainer1.Size = New System.Drawing.Size(761, 438)
        Me.SplitContainer1.SplitterDistance = 354
        Me.SplitContainer1.TabIndex = 2
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(761, 438)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MaximizeBox = False
        Me.Name = "frmAbout"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "About Welnemex Calculator Utility"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
#End Region
End Class
