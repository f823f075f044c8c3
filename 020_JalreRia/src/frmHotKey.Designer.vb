<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHotKey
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
    Public WithEvents lraHotKey As LoudRTB.LoudRTB
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHotKey))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lcbOK = New LoudControls.LoudButton
		Me.lraHotKey = New LoudRTB.LoudRTB
		Me.SuspendLayout()
		'
		'lcbOK
		'
		Me.lcbOK.HelpString = Nothing
		Me.lcbOK.Location = New System.Drawing.Point(270, 350)
		Me.lcbOK.MsgBase = CType(0, Short)
		Me.lcbOK.Name = "lcbOK"
		Me.lcbOK.Quiescent = False
		Me.lcbOK.Size = New System.Drawing.Size(222, 52)
		Me.lcbOK.TabIndex = 1
		Me.lcbOK.Text = "&OK"
		'
		'lraHotKey
		'
		Me.lraHotKey.HelpString = ""
		Me.lraHotKey.HiBkColor = System.Drawing.Color.Empty
		Me.lraHotKey.HighColor = System.Drawing.Color.Empty
		Me.lraHotKey.Location = New System.Drawing.Point(20, 20)
		Me.lraHotKey.MessageRefVoice = Nothing
		Me.lraHotKey.Name = "lraHotKey"
		Me.lraHotKey.ReadingRefVoice = Nothing
		Me.lraHotKey.ReadingUnit = CType(0, LoudRTB.LRTBReadingUnit)
		Me.lraHotKey.Size = New System.Drawing.Size(722, 302)
		Me.lraHotKey.TabIndex = 0
		Me.lraHotKey.TemporaryPreface = ""
		Me.lraHotKey.Text = ""
		'
		'frmHotKey
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 21.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(761, 426)
		Me.Controls.Add(lcbOK)
		Me.Controls.Add(lraHotKey)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 28)
		Me.MaximizeBox = False
		Me.Name = "frmHotKey"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Hot Keys of Welnemex Calculator"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
