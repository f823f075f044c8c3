' Runs a pre-patch sequence: it points logging at a file, stops the taskbar program, then starts
' the patcher elevated without waiting for it to finish. RunPrePatch drives the steps and is
' called either from the Shown/Activated handler or directly when Silent is set. Each step reports
' through LogAction and IncrementProgressBar, which touch the label and progress bar only when
' Silent is False.
Imports System

Friend Class frmStartup
    Private _patchStarted As Boolean = False
    Public Silent As Boolean = False

    Public Sub RunPrePatch()
        IncrementProgressBar()
        Dim strLogFile As String = "DALNELIO Pre-Patch Log.txt"
        Dim strK3Dir As String
        PatcherCommon.modDirUtils.boolLogInFile = True
        'Select a log file.
        PatcherCommon.modDirUtils.SelectLogFileName("C:\\" & strLogFile)
        'Find the K3 directory - K3000, K3000eval, etc.
        strK3Dir = PatcherCommon.modDirUtils.GetProgDir("K3000")
        ' The log file is switched only after GetProgDir has run, so anything logged before this
        ' point goes to the file at the drive root.
        PatcherCommon.modDirUtils.SelectLogFileName(System.IO.Path.Combine(PatcherCommon.modSpcFldr.GetCommonAppDataFolder(), "DALNELIO", "Welnemex 3000", strLogFile))
        IncrementProgressBar()
        StopDALNELIOTaskBar(strK3Dir)
        RunPatcher()
        LogAction("Patcher initialization complete.")
    End Sub

    Private Sub StopDALNELIOTaskBar(ByVal strK3Dir As String)
        IncrementProgressBar()
        Dim counter As Integer
        Dim p As Process
        Dim strStatus As String
        Try
            counter = 0
            LogAction("Stopping DALNELIO Taskbar")
            Dim startInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()
            startInfo.FileName = System.IO.Path.Combine(strK3Dir, "Apps", "DALNELIOTaskbar.exe")
            startInfo.Arguments = "-k"
            startInfo.ErrorDialog = True
            IncrementProgressBar()
            p = Process.Start(startInfo)
            ' Checks about once a second, at most 10 times, and then moves on even if the taskbar
            ' process is still running. Each check also advances the progress bar.
            Do While p.HasExited = False And counter < 10
                IncrementProgressBar()
                counter = counter + 1
                System.Threading.Thread.Sleep(1000)
            Loop
        Catch ex As Exception
            strStatus = String.Format("Exception stopping DALNELIO Taskbar : {0}", ex.Message)
            LogAction(strStatus)
        Finally
            ' p is still Nothing if an exception is thrown before Process.Start assigns it.
            If p IsNot Nothing Then
                p.Dispose()
            End If
        End Try
    End Sub

    Private Sub RunPatcher()
        Dim startInfo As System.Diagnostics.ProcessStartInfo 'Process Start Info object to launch the patcher
        Dim strStatus As String
        Try
            IncrementProgressBar()
            LogAction("Starting DALNELIO patcher.")
            startInfo = New System.Diagnostics.ProcessStartInfo()
            startInfo.FileName = System.IO.Path.Combine(Application.StartupPath, "Patcher.exe")
            If Not String.IsNullOrEmpty(gCommandLine) Then
                startInfo.Arguments = gCommandLine
            End If
            startInfo.UseShellExecute = True
            ' The runas verb asks Windows to start Patcher.exe elevated and needs UseShellExecute
            ' set to True. The new process is not waited for.
            startInfo.Verb = "runas"
            Process.Start(startInfo)
        Catch ex As Exception
            strStatus = String.Format("Exception running patcher : {0}", ex.Message)
            LogAction(strStatus)
        End Try
        ' This is logged even when the launch failed, after the exception message.
        strStatus = "Patcher startup complete."
        LogAction(strStatus)
    End Sub

    Public Sub LogAction(ByRef msg As String)
        ' Null or empty messages are dropped. DoEvents lets the label repaint, because this work
        ' runs on the UI thread and holds up its message loop.
        If Not String.IsNullOrEmpty(msg) Then
            Dim ilogLevel As Short = 0
            PatcherCommon.modDirUtils.LogInFile(ilogLevel, msg)
            If Not Silent Then
                _informationLabel.Text = msg
                Application.DoEvents()
            End If
        End If
    End Sub

    Private Sub IncrementProgressBar(Optional ByVal maxout As Boolean = False)
        If Not Silent Then
            ' With steps of 20 on a 0 to 100 bar, five ordinary calls fill it, and later calls
            ' return at the check below. A maxout call adds whatever remains, for example 100 - 60
            ' = 40.
            Dim cur As Integer = _progressBar.Value
            If maxout Then
                _progressBar.Increment(_progressBar.Maximum - cur)
            Else
                If cur >= _progressBar.Maximum Then
                    Exit Sub
                End If
                _progressBar.Increment(20)
            End If
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the form is shown and on every activation (Mono raises no Activated for a form
    ''' no window manager activates), so the flag keeps the pre-patch from running more than once.
    ''' </summary>
    Private Sub frmStartup_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown, Me.Activated
        If Not _patchStarted Then
            _patchStarted = True
            ' The 20-step increments assume this 0 to 100 range. The form closes itself once the
            ' pre-patch has finished.
            _progressBar.Minimum = 0
            _progressBar.Maximum = 100
            _informationLabel.Text = "Initializing DALNELIO Patcher ..."
            RunPrePatch()
            IncrementProgressBar(True)
            _informationLabel.Text = String.Empty
            Me.Close()
        End If
    End Sub

End Class
