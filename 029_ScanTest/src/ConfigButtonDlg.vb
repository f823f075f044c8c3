' Lets the user pick a launch type. OK maps the selected list text to an enumLaunchType value in
' buttonFn. Both buttons only hide the form, so the caller can still read buttonFn afterwards.
Option Strict Off
Option Explicit On
Imports TWAININTERFACELib
Friend Class ConfigButtonDlg
	Inherits System.Windows.Forms.Form				
	Public buttonFn As enumLaunchType
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Hide()
	End Sub
	
	Private Sub ConfigButtonDlg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		buttonFn = 0
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Select Case CStr(ButtonFunction.SelectedItem)
			Case "Scan"
				buttonFn = enumLaunchType.TI_SCAN
			Case "Scan and Print"
				buttonFn = enumLaunchType.TI_PRINT
			Case "Scan and Fax"
				buttonFn = enumLaunchType.TI_FAX
		End Select
		' Zero here means no Case matched, for example when the item is not in the list or nothing
		' is selected.
		If (buttonFn = 0) Then
			MsgBox("Unimplemented selection")
		End If
		Me.Hide()
	End Sub
End Class
