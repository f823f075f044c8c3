' Starts the program. Main runs the frmStart default instance, and its Load handler opens
' ScannerConfigFrm modally and then ends the application, so this form only launches the dialog.
' StampUSBPathToReg splits the TS_ORIGIN environment path with SplitPath and stores the directory
' as the Path value under a local-machine USB key. Option Strict Off allows the late-bound Value
' call there.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ScanConf.DALNELIO.Common.Defs.VB.Constants

Friend Class frmStart
	Inherits System.Windows.Forms.Form
	Private Const REG_TWAININTERFACE_INI As String = "SOFTWARE\DALNELIO\USB"
    Private Const REG_KEY_INIPATH As String = "Path"

	<STAThread()> _
	Public Shared Sub Main()
        System.Windows.Forms.Application.Run(frmStart)
	End Sub

	Private Sub frmStart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ScannerConfigFrm.ShowDialog()
        ' Runs only after the modal dialog closes, and it ends the loop that Application.Run
        ' started.
        System.Windows.Forms.Application.Exit()
    End Sub
    Private Sub StampUSBPathToReg()

		Dim sOrgPath As String = VB.Environ("TS_ORIGIN")
		If sOrgPath = ("") Then Exit Sub
		Dim sPathName As String
		Dim sFileName As String
		SplitPath(sOrgPath, sPathName, sFileName)
		With CObj(Reg.Create(Reg.LM, REG_TWAININTERFACE_INI))
			.Value(REG_KEY_INIPATH) = sPathName
		End With
	End Sub

	Public Sub SplitPath(ByVal PathName As String, ByRef DirName As String, ByRef FileName As String)

		On Error GoTo PathErrHandler

		' A path longer than 32767 characters overflows jstart and goes to PathErrHandler.
		Dim p As Short
		Dim jstart As Short = VB.Len(PathName)

		' handle case where path is empty or blank
		If jstart = 0 Or PathName = "\" Then
			DirName = ""
			FileName = ""
			Exit Sub
		End If

		' Drops one trailing backslash, so "C:\dir\" becomes "C:\dir". The backward scan then
		' finds "\" at position 3, which gives DirName "C:" and FileName "dir".
		If VB.Mid(PathName, jstart, 1) = "\" Then
			jstart = jstart - 1
			PathName = VB.Left(PathName, jstart)
		End If

		For p = jstart To 1 Step -1
			If VB.Mid(PathName, p, 1) = "\" Then
				DirName = VB.Left(PathName, p - 1)
				FileName = VB.Mid(PathName, p + 1)
				Exit Sub
			End If
		Next p

		' Reached when there is no backslash, so "a.ini" gives DirName "" and FileName "a.ini".
		DirName = ""
		FileName = PathName
		Exit Sub

PathErrHandler:
		DirName = ""
		FileName = PathName

	End Sub

End Class
