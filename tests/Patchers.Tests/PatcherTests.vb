Public Class PatcherTests

    Private Const AppPaths As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\Welnemex 3000.exe"
    Private Const ProductKey As String = "SOFTWARE\DALNELIO\1403"

    ' A stand-in program: a shell script that appends its name and arguments to ran.txt.
    Private Shared Sub MakeStandIn(path As String, ranFile As String)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        File.WriteAllText(path, "#!/bin/sh" & vbLf & "echo """ & IO.Path.GetFileNameWithoutExtension(path) & " $*"" >> """ & ranFile & """" & vbLf)
        Process.Start("chmod", "+x """ & path & """").WaitForExit()
    End Sub

    <Fact>
    Public Sub PrePatcherFindsTheInstallStopsTheTaskbarAndStartsThePatcher()
        Dim root As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "prepatch-" & Guid.NewGuid().ToString("N"))).FullName
        Dim install As String = Path.Combine(root, "Welnemex 3000")
        Dim package As String = Path.Combine(root, "package")
        Dim ran As String = Path.Combine(root, "ran.txt")
        MakeStandIn(Path.Combine(install, "Apps", "DALNELIOTaskbar.exe"), ran)
        MakeStandIn(Path.Combine(package, "Patcher.exe"), ran)
        Dim logFile As String = Path.Combine(PatcherCommon.modSpcFldr.GetCommonAppDataFolder(), "DALNELIO", "Welnemex 3000", "DALNELIO Pre-Patch Log.txt")
        Dim logStart As Long = If(File.Exists(logFile), New FileInfo(logFile).Length, 0)
        Using key = Registry.LocalMachine.CreateSubKey(AppPaths)
            key.SetValue("", Path.Combine(install, "Welnemex 3000.exe"))
            key.Flush()
        End Using
        ' The pre-patcher ships beside the patcher and is started from another working directory.
        For Each name As String In {"PrePatcher.exe", "PrePatcher.exe.config", "PatcherCommon.dll"}
            File.Copy(Path.Combine(Path.GetDirectoryName(GetType(PatcherTests).Assembly.Location), name), Path.Combine(package, name))
        Next
        Try
            Dim start As New ProcessStartInfo("mono", """" & Path.Combine(package, "PrePatcher.exe") & """ Standard K3000Patch -k3")
            start.WorkingDirectory = root
            start.UseShellExecute = False
            Using p As Process = Process.Start(start)
                Assert.True(p.WaitForExit(60000))
            End Using
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(AppPaths, False)
        End Try

        Dim lines As String() = {}
        For i As Integer = 1 To 50
            If File.Exists(ran) Then lines = File.ReadAllLines(ran)
            If lines.Length >= 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal({"DALNELIOTaskbar -k", "Patcher Standard K3000Patch -k3"}, lines)
        Dim log As String = File.ReadAllText(logFile).Substring(CInt(logStart))
        Assert.Contains("Stopping DALNELIO Taskbar", log)
        Assert.Contains("Patcher initialization complete.", log)
    End Sub

    <Fact>
    Public Sub LicenceFlagsReadTheRegistryAndStayOffUnlessSet()
        ' An empty product key is not left behind: 010's edition check fails on a key without values.
        Dim created As Boolean = Registry.LocalMachine.OpenSubKey(ProductKey) Is Nothing
        Using key = Registry.LocalMachine.CreateSubKey(ProductKey)
            Dim oldDemo = key.GetValue("EnvironUse")
            Dim oldWeb = key.GetValue("EnvironSet")
            Try
                ' The demo value (DEMO_POSITIVE, 13579135, encrypted with the install date).
                key.SetValue("EnvironUse", CStr(PatcherCommon.EncryptValue(13579135)))
                key.DeleteValue("EnvironSet", False)
                key.Flush()
                Assert.True(PatcherCommon.RegistrySaysDemoVersion())
                Assert.False(PatcherCommon.RegistrySaysWebClient())
                key.SetValue("EnvironSet", "12345")
                key.Flush()
                Assert.False(PatcherCommon.RegistrySaysWebClient())
            Finally
                If oldDemo Is Nothing Then key.DeleteValue("EnvironUse", False) Else key.SetValue("EnvironUse", oldDemo)
                If oldWeb Is Nothing Then key.DeleteValue("EnvironSet", False) Else key.SetValue("EnvironSet", oldWeb)
            End Try
        End Using
        If created Then Registry.LocalMachine.DeleteSubKeyTree(ProductKey, False)
    End Sub

End Class
