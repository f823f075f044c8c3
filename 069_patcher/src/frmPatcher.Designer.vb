<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPatcher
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
    Public WithEvents txt_Status As System.Windows.Forms.TextBox
    Public WithEvents btn_OK As System.Windows.Forms.Button
    Public WithEvents patcher As AxPATCHERLib.AxPatcherCtrl
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPatcher))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txt_Status = New System.Windows.Forms.TextBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.patcher = New AxPATCHERLib.AxPatcherCtrl()
        Me.lbl_OneLineStatus = New System.Windows.Forms.Label()
        CType(Me.patcher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_Status
        '
        Me.txt_Status.AcceptsReturn = True
        Me.txt_Status.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Status.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Status.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Status.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Status.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Status.Location = New System.Drawing.Point(40, 16)
        Me.txt_Status.MaxLength = 0
        Me.txt_Status.Multiline = True
        Me.txt_Status.Name = "txt_Status"
        Me.txt_Status.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Status.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Status.Size = New System.Drawing.Size(625, 145)
        Me.txt_Status.TabIndex = 1
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.Location = New System.Drawing.Point(312, 176)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_OK.Size = New System.Drawing.Size(81, 41)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'patcher
        '
        Me.patcher.Enabled = True
        Me.patcher.Location = New System.Drawing.Point(136, 176)
        Me.patcher.Name = "patcher"
        Me.patcher.OcxState = CType(resources.GetObject("patcher.OcxState"), System.Windows.Forms.AxHost.State)
        Me.patcher.Size = New System.Drawing.Size(25, 25)
        Me.patcher.TabIndex = 2
        '
        'lbl_OneLineStatus
        '
        Me.lbl_OneLineStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_OneLineStatus.AutoSize = True
        Me.lbl_OneLineStatus.Location = New System.Drawing.Point(408, 189)
        Me.lbl_OneLineStatus.Name = "lbl_OneLineStatus"
        Me.lbl_OneLineStatus.Size = New System.Drawing.Size(92, 14)
        Me.lbl_OneLineStatus.TabIndex = 4
        Me.lbl_OneLineStatus.Text = "Patch not started."
        '
        'frmPatcher
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(715, 224)
        Me.Controls.Add(Me.lbl_OneLineStatus)
        Me.Controls.Add(Me.txt_Status)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.patcher)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(78, 118)
        Me.Name = "frmPatcher"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DALNELIO Patcher"
        CType(Me.patcher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_OneLineStatus As System.Windows.Forms.Label
#End Region
End Class
