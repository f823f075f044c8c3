Imports System

Module MainModule
    Public gCommandLine As String = String.Empty

  Sub Main()
    gCommandLine = Command()

    Dim mainForm As New frmStartup
    ' Matches -silent anywhere in the command line; silent runs never show the form.
    If gCommandLine.Contains("-silent") Then
      mainForm.Silent = True
      mainForm.Visible = False
      mainForm.RunPrePatch()
    Else
      ' Run shows the form and keeps its message loop, so its Shown handler runs the pre-patch.
      Application.Run(mainForm)
    End If

  End Sub

End Module
