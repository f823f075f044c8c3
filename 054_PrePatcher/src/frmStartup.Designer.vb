<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStartup))
        Me._progressBar = New System.Windows.Forms.ProgressBar
        Me._informationLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_progressBar
        '
        Me._progressBar.Location = New System.Drawing.Point(9, 39)
        Me._progressBar.Name = "_progressBar"
        Me._progressBar.Size = New System.Drawing.Size(287, 23)
        Me._progressBar.TabIndex = 0
        '
        '_informationLabel
        '
        Me._informationLabel.Location = New System.Drawing.Point(9, 12)
        Me._informationLabel.Name = "_informationLabel"
        Me._informationLabel.Size = New System.Drawing.Size(287, 23)
        Me._informationLabel.TabIndex = 1
        Me._informationLabel.Text = "Please wait ... "
        Me._informationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmStartup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 80)
        Me.Controls.Add(Me._informationLabel)
        Me.Controls.Add(Me._progressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStartup"
        Me.Text = "DALNELIO Patcher"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents _informationLabel As System.Windows.Forms.Label

End Class
