Option Strict Off
Option Explicit On
''' <summary>
''' Shows one help page. HandleHelp sets strFileName to a help\*.txt file before calling Show.
''' </summary>
Friend Class frmHelp
	Inherits System.Windows.Forms.Form
	Public strFileName As String
	
	Private Sub frmHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		txtHelp.Text = System.IO.File.ReadAllText(strFileName)
		txtHelp.SelectionStart = 0
	End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
End Class
