Imports System.IO
Imports SpchTestForm = SpchTest.SpchTest

''' <summary>
''' The speech test's jobs, driven through its window as the program opens it (My.Forms.SpchTest)
''' over the stand-in speech engine. Modal windows (message boxes, the save dialog, the settings
''' dialog) are answered by a timer that runs inside their message loop.
''' </summary>
Public Class SpchTestTests

    Private form As SpchTestForm

    ' Opens the window as Main does (its default instance, which EmphasisDlg reads), runs the job
    ' and closes the window again.
    Private Sub WithForm(job As Action)
        form = Global.SpchTest.My.MyProject.Forms.SpchTest
        form.Show()
        Application.DoEvents()
        Try
            job()
        Finally
            form.Close()
            form.Dispose()
        End Try
    End Sub

    Private Shared Sub WaitFor(cond As Func(Of Boolean))
        Dim limit = DateTime.Now.AddSeconds(10)
        While Not cond() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(cond())
    End Sub

    ' Runs act on the next modal window once it is open.
    Private Shared Sub OnNextDialog(act As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal)
                               If d IsNot Nothing Then
                                   t.Stop()
                                   act(d)
                               End If
                           End Sub
        t.Start()
    End Sub

    Private Function Events() As String()
        Return form.EventList.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
    End Function

    ' Selects the first voice whose file support is as asked and activates it; a voice with it
    ' makes Activate ask whether to record, which is answered with record.
    Private Function ActivateVoice(supportsFile As Boolean, Optional record As Boolean = False) As TTSLib.voice
        Dim all = form.TTS.AllVoices
        Dim n = Enumerable.Range(1, all.Count).First(Function(i) CType(all(i), TTSLib.voice).SupportsAudioDestinationFile = supportsFile)
        form.VoiceList.SelectedIndex = n
        If supportsFile Then OnNextDialog(Sub(d) d.DialogResult = If(record, DialogResult.Yes, DialogResult.No))
        form.ActivateBtn.PerformClick()
        Return form.ActiveVoice
    End Function

    Private Function Speak(text As String) As String
        Dim out As New StringWriter()
        Dim old = Console.Out
        Console.SetOut(out)
        Try
            form.SpeakText.Text = text
            form.SpeakBtn.PerformClick()
            WaitFor(Function() Events().Any(Function(e) e.StartsWith("Speech Stopped")))
        Finally
            Console.SetOut(old)
        End Try
        Return out.ToString()
    End Function

    <Fact>
    Public Sub Load_ListsAudioFilePlayerAndEveryVoice()
        WithForm(Sub()
                     Dim all = form.TTS.AllVoices
                     Assert.Equal("** Audio File Player **", form.VoiceList.Items(0))
                     Assert.Equal(all.Count + 1, form.VoiceList.Items.Count)
                     Dim v As TTSLib.voice = all(all.Count)
                     Assert.Equal(v.SpeakerName & " - " & v.ProductName, form.VoiceList.Items(all.Count))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ActivateSpeakShutUpDeactivate()
        WithForm(Sub()
                     form.volTrackBar.Value = 10
                     Dim v = ActivateVoice(True)
                     Assert.Equal(v.SpeakerName & " activated.", form.statusTB.Text)
                     Assert.Equal(65530, v.Volume)

                     Assert.Contains("TTS: hello there", Speak("hello there"))
                     Dim ev = Events()
                     Assert.Equal("Speech Started", ev(0))
                     Assert.Contains("Word Position 0", ev)
                     Assert.StartsWith("Speech Stopped at ", ev.Last())

                     form.ShutUpBtn.PerformClick()
                     form.DeactivateBtn.PerformClick()
                     Assert.Null(form.ActiveVoice)
                     Assert.False(form.SpeakBtn.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Record_SavesTheSpeechAsWav_AndCancelKeepsTheLastSave()
        Dim target = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".wav")
        Dim saved As Byte() = Nothing
        WithForm(Sub()
                     Dim v = ActivateVoice(True, record:=True)
                     Assert.Equal(1, v.DestinationDevice)
                     form.SaveDlgSave.FileName = target
                     ' The save dialog's Save button is pressed as it opens, on the file name set here.
                     OnNextDialog(Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick())
                     Speak("record this")
                     Assert.Equal("", v.DestinationFile)
                     saved = File.ReadAllBytes(target)
                     form.EventList.Items.Clear() ' so that Speak waits for this speech's stop
                     OnNextDialog(Sub(d) d.DialogResult = DialogResult.Cancel)
                     Speak("and do not keep this one")
                     ' The voice is swapped out before its speech stops; its own recording is still handled.
                     form.EventList.Items.Clear()
                     OnNextDialog(Sub(d) d.DialogResult = DialogResult.Cancel)
                     form.SpeakText.Text = "swapped while speaking"
                     form.SpeakBtn.PerformClick()
                     Dim temp = v.DestinationFile
                     form.SwapVoices.PerformClick()
                     WaitFor(Function() Events().Any(Function(e) e.StartsWith("Speech Stopped")))
                     Assert.Equal("", v.DestinationFile)
                     Assert.False(File.Exists(temp))
                 End Sub)
        Try
            Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(saved, 0, 4))
            Assert.Equal(saved, File.ReadAllBytes(target))
        Finally
            File.Delete(target)
        End Try
    End Sub

    <Fact>
    Public Sub Marks_ComeBackAsBookMarkEvents()
        WithForm(Sub()
                     ActivateVoice(True)
                     form.SpeakText.Text = "one two three"
                     form.MarksBtn.PerformClick()
                     Assert.NotEqual("one two three", form.SpeakText.Text)
                     Speak(form.SpeakText.Text)
                     Assert.Contains(Events(), Function(e) e.StartsWith("BookMark #"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Settings_ShowAndWriteBackPitchSpeedAndEmphasis()
        WithForm(Sub()
                     Dim v = ActivateVoice(True)
                     Dim pitch = (v.MinPitch + v.MaxPitch) \ 2
                     v.Pitch = pitch
                     v.SetEmphasisMode(2, v.MinPitch + 10)
                     Dim shownPitch, shownEmphasis As Integer
                     Dim shownLowerPitch As Boolean
                     OnNextDialog(Sub(d)
                                      Dim dlg = CType(d, Global.SpchTest.EmphasisDlg)
                                      shownPitch = dlg.pitchTrackBar.Value
                                      shownEmphasis = dlg.emphPitchTrackBar.Value
                                      shownLowerPitch = dlg.LowerPitchOption.Checked
                                      dlg.pitchTrackBar.Value = dlg.pitchTrackBar.Maximum
                                      dlg.speedTrackBar.Value = dlg.speedTrackBar.Minimum
                                      dlg.emphPitchTrackBar.Value = dlg.emphPitchTrackBar.Minimum
                                      dlg.OKButton.PerformClick()
                                  End Sub)
                     form.SettingsBtn.PerformClick()
                     Assert.Equal(pitch, shownPitch)
                     Assert.Equal(v.MinPitch + 10, shownEmphasis)
                     Assert.True(shownLowerPitch)
                     Assert.Equal(v.MaxPitch, v.Pitch)
                     Assert.Equal(v.MinSpeed, v.Speed)
                     Dim value As Object = Nothing
                     Assert.Equal(2, v.GetEmphasisMode(value))
                     Assert.Equal(v.MinPitch, CInt(value))
                 End Sub)
    End Sub

    <Fact>
    Public Sub IgnoreInApplications_SetsTheVoicesFlag()
        WithForm(Sub()
                     form.VoiceList.SelectedIndex = 1
                     Dim v As TTSLib.voice = form.TTS.AllVoices(1)
                     form.IgnoreInApps.CheckState = If(v.Ignore, CheckState.Unchecked, CheckState.Checked)
                     Assert.Equal(form.IgnoreInApps.Checked, v.Ignore)
                 End Sub)
    End Sub
End Class
