' The patcher's start. The pre-patcher passes its own command line on: the patch type (Standard,
' Dutch, French or German) and the self-extractor's file name prefix, then the switches -silent
' (no questions) and -k3 (start the product after patching), e.g. "Standard K3000Patch -silent -k3".
Module modPatcher

    Sub Main()
        Dim form As New frmPatcher
        Dim args() As String = Command().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim names() As String = Array.FindAll(args, Function(a) Not a.StartsWith("-"))
        form.cmdLine = Command()
        form.SilentUpdate = Array.IndexOf(args, "-silent") >= 0
        form.PatchType = If(names.Length > 0, names(0), "Standard")
        form.SfxFilenamePrefix = If(names.Length > 1, names(1), "")
        Application.Run(form)
    End Sub

    ' True when -k3 is one of several switches (frmPatcher also relaunches when it is the whole
    ' command line).
    Public Function LaunchK3AfterPatch() As Boolean
        Return Array.IndexOf(Command().Split(" "c), "-k3") >= 0
    End Function

End Module
