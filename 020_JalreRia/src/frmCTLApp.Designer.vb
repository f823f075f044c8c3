<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCTLApp
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Static fTerminateCalled As Boolean
			If Not fTerminateCalled Then
				Form_Terminate_renamed()
				fTerminateCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents tts As AxTTSLib.AxTTS
    Public WithEvents InsertMarks As AxTTSLib.AxInsertMarks
    Public WithEvents Pref1 As AxPREFERENCEFILEMANAGERLib.AxPreferenceFileManager
    Public WithEvents KeyCapture As AxKEYCAPTURELib.AxKeyCapture
    Public WithEvents DirMgr As AxDIRECTORYMANAGERLib.AxDirectoryManager
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCTLApp))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.tts = New AxTTSLib.AxTTS
		Me.InsertMarks = New AxTTSLib.AxInsertMarks
		Me.Pref1 = New AxPREFERENCEFILEMANAGERLib.AxPreferenceFileManager
		Me.KeyCapture = New AxKEYCAPTURELib.AxKeyCapture
		Me.DirMgr = New AxDIRECTORYMANAGERLib.AxDirectoryManager
		CType(Me.tts, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.InsertMarks, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Pref1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.KeyCapture, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DirMgr, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'tts
		'
		Me.tts.Enabled = True
		Me.tts.Location = New System.Drawing.Point(40, 50)
		Me.tts.Name = "tts"
		Me.tts.OcxState = CType(resources.GetObject("tts.OcxState"), System.Windows.Forms.AxHost.State)
		Me.tts.Size = New System.Drawing.Size(41, 31)
		Me.tts.TabIndex = 1
		'
		'InsertMarks
		'
		Me.InsertMarks.Enabled = True
		Me.InsertMarks.Location = New System.Drawing.Point(64, 280)
		Me.InsertMarks.Name = "InsertMarks"
		Me.InsertMarks.OcxState = CType(resources.GetObject("InsertMarks.OcxState"), System.Windows.Forms.AxHost.State)
		Me.InsertMarks.Size = New System.Drawing.Size(100, 50)
		Me.InsertMarks.TabIndex = 2
		'
		'Pref1
		'
		Me.Pref1.Enabled = True
		Me.Pref1.Location = New System.Drawing.Point(290, 70)
		Me.Pref1.Name = "Pref1"
		Me.Pref1.OcxState = CType(resources.GetObject("Pref1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Pref1.Size = New System.Drawing.Size(41, 31)
		Me.Pref1.TabIndex = 3
		'
		'KeyCapture
		'
		Me.KeyCapture.Enabled = True
		Me.KeyCapture.Location = New System.Drawing.Point(160, 90)
		Me.KeyCapture.Name = "KeyCapture"
		Me.KeyCapture.OcxState = CType(resources.GetObject("KeyCapture.OcxState"), System.Windows.Forms.AxHost.State)
		Me.KeyCapture.Size = New System.Drawing.Size(51, 31)
		Me.KeyCapture.TabIndex = 4
		'
		'DirMgr
		'
		Me.DirMgr.Enabled = True
		Me.DirMgr.Location = New System.Drawing.Point(30, 110)
		Me.DirMgr.Name = "DirMgr"
		Me.DirMgr.OcxState = CType(resources.GetObject("DirMgr.OcxState"), System.Windows.Forms.AxHost.State)
		Me.DirMgr.Size = New System.Drawing.Size(51, 31)
		Me.DirMgr.TabIndex = 5
		'
		'frmCTLApp
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 23.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(390, 266)
		Me.Controls.Add(tts)
		Me.Controls.Add(InsertMarks)
		Me.Controls.Add(Pref1)
		Me.Controls.Add(KeyCapture)
		Me.Controls.Add(DirMgr)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(5, 29)
		Me.Name = "frmCTLApp"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Form1"
		CType(Me.tts, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.InsertMarks, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Pref1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.KeyCapture, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DirMgr, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
