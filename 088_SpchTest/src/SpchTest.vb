' Drives a test form for a text-to-speech control. The user picks a voice from a list, activates
' it, speaks text, and watches the control's events logged in a list box. List entry 0 maps to the
' control's audio file voice, and every later entry is passed by its index to TTS.AllVoices, so
' every handler that reads VoiceList.SelectedIndex depends on the order set at load. ActiveVoice
' is the shared state that the speak, stop, volume and deactivate handlers act on, and a second
' slot lets two voices be swapped. When a voice records to a file, SpeakBtn_Click supplies a
' temporary file and TTS_SpeechStopped offers to save it and then deletes it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports TTSLib

Partial Friend Class SpchTest
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The voice that every speak, stop, volume and settings action uses; it is Nothing until a
	''' voice is activated, and again after deactivation or after a swap with an empty second slot.
	''' </summary>
	Public ActiveVoice As TTSLib.voice
	''' <summary>
	''' Holds the other voice for SwapVoices_Click; it starts as Nothing, so the first swap empties
	''' ActiveVoice.
	''' </summary>
	Dim ActiveVoice2 As TTSLib.voice

	<STAThread()> _
	Public Shared Sub Main()
		System.Windows.Forms.Application.Run(My.Forms.SpchTest)
	End Sub

	Private Sub ActivateBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ActivateBtn.Click
		Dim nv As Integer
		Dim v As TTSLib.voice
		' Index 0 is the audio file entry added first in TTSTest_Load; any other index goes
		' straight to AllVoices.
		nv = VoiceList.SelectedIndex
		If nv = 0 Then
			v = TTS.AudioFileVoice
		Else
			v = TTS.AllVoices(nv)
		End If
		' Recording is offered only for voices that report file output support; answering Yes sets
		' WAV format and a nonzero DestinationDevice, which SpeakBtn_Click and TTS_SpeechStopped
		' test to handle the temporary file.
		If v.SupportsAudioDestinationFile <> 0 Then
			Dim response As MsgBoxResult
			response = MsgBox("Do you want to record speech to a file?", MsgBoxStyle.YesNo, "Activating Voice")
			If response = MsgBoxResult.Yes Then
				v.FileFormat = FILEFORMATTYPE.FFT_WAV
				v.DestinationDevice = 1
			End If
		End If
		ActiveVoice = v
        ActiveVoice.Activate()
		If ActiveVoice.IsActive Then
            statusTB.Text = ActiveVoice.SpeakerName & " activated."
            DeactivateBtn.Enabled = True
			SpeakBtn.Enabled = True
			SettingsBtn.Enabled = True
            ' Volume is the trackbar value times &H1999 (6553), so a value of 3 gives 19659;
            ' volTrackBar_ValueChanged uses the same scale.
            ActiveVoice.Volume = volTrackBar.Value * &H1999
        Else
            statusTB.Text = ActiveVoice.SpeakerName & " activation failed."
        End If
    End Sub

	Private Sub ClearBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClearBtn.Click
		EventList.Items.Clear()
	End Sub

	Private Sub DeactivateBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeactivateBtn.Click
		' Speech is stopped first and messages are pumped until IsSpeaking turns false, so queued
		' events can be handled while the voice still exists.
		If ActiveVoice.IsSpeaking = True Then
			ActiveVoice.ShutUp()
			Do
				System.Windows.Forms.Application.DoEvents()
			Loop While ActiveVoice.IsSpeaking = True
		End If
		' The release leaves ActiveVoice as Nothing, which volTrackBar_ValueChanged checks before
		' touching the voice.
		ForceComRelease(ActiveVoice)
		DeactivateBtn.Enabled = False
		SpeakBtn.Enabled = False
		SettingsBtn.Enabled = False

	End Sub

	Private Sub IgnoreInApps_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IgnoreInApps.CheckStateChanged
		Dim nv As Integer
		Dim v As TTSLib.voice
		nv = VoiceList.SelectedIndex
		' The audio file entry at index 0 gets no Ignore flag; unchecked writes 0 and checked
		' writes True, and VoiceList_SelectedIndexChanged reads any nonzero value as checked.
		If nv > 0 Then
			v = TTS.AllVoices(nv)
			If IgnoreInApps.CheckState = CheckState.Unchecked Then
				v.Ignore = 0
			Else
				v.Ignore = True
			End If
		End If

	End Sub

	Private Sub SettingsBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SettingsBtn.Click
		Dim dlg As New EmphasisDlg
		dlg.ShowDialog()
	End Sub

	Private Sub TTSTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		VoiceList.Items.Add("** Audio File Player **")
		Dim v

		' v is untyped, so SpeakerName and ProductName are resolved at run time; each voice
		' becomes one entry after the audio file entry, keeping list indexes aligned with
		' AllVoices.
		For Each v In TTS.AllVoices
            VoiceList.Items.Add(v.SpeakerName + " - " + v.ProductName)
        Next v

	End Sub

	Private Sub PauseBtn_Click()
		EventList.Items.Add("Pause started")
        CObj(ActiveVoice).Pause()
		EventList.Items.Add("Pause done")
	End Sub

	Private Sub TTSTest_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		ForceComRelease(ActiveVoice)
		ForceComRelease(ActiveVoice2)
	End Sub

	Private Sub MarksBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MarksBtn.Click
		InsertMarks.Ctltext = SpeakText.Text
		SpeakText.Text = InsertMarks.MarkedText
	End Sub

	Private Sub PauseCheck_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PauseCheck.CheckStateChanged
		If PauseCheck.CheckState = CheckState.Checked Then
			PauseTimer.Enabled = True
		Else
			PauseTimer.Enabled = False
		End If
	End Sub

	Private Sub PauseTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PauseTimer.Tick
		Dim st As Object
		st = Now
		' Spins until DateDiff reports 5 whole seconds since st, keeping the UI thread busy on
		' each tick while PauseCheck is checked.
		Do While DateDiff(Microsoft.VisualBasic.DateInterval.Second, st, Now) < 5
		Loop
	End Sub

	Private Sub ShutUpBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ShutUpBtn.Click
		ActiveVoice.ShutUp()

	End Sub

	Private Sub SpeakBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpeakBtn.Click
		' A nonzero DestinationDevice marks a recording voice; each Speak gets a fresh temporary
		' file name, which TTS_SpeechStopped later copies and deletes.
		If ActiveVoice.DestinationDevice <> 0 Then
			ActiveVoice.DestinationFile = System.IO.Path.GetTempFileName()
		End If
		ActiveVoice.Speak(SpeakText.Text)
	End Sub

	Private Sub Trigger1_Timer()
		EventList.Items.Add("Trigger timer")
	End Sub

	Private Sub SwapVoices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SwapVoices.Click
		Dim tmp As Object

		' The swap goes through an Object variable; EnableButtons then sets the buttons from
		' whichever voice is now active, including ShutUpBtn from its IsSpeaking state.
		tmp = ActiveVoice
		ActiveVoice = ActiveVoice2
		ActiveVoice2 = tmp
		EnableButtons()
	End Sub

	Private Sub EnableButtons()
		Dim bActive As Boolean = Not (ActiveVoice Is Nothing)
		DeactivateBtn.Enabled = bActive
		SpeakBtn.Enabled = bActive
		SettingsBtn.Enabled = bActive
		If bActive = True Then
			ShutUpBtn.Enabled = ActiveVoice.IsSpeaking
		Else
			ShutUpBtn.Enabled = False
		End If
	End Sub

	Private Sub TTS_BookMark(ByVal eventSender As System.Object, ByVal eventArgs As AxTTSLib._DTTSEvents_BookMarkEvent) Handles TTS.BookMark
		EventList.Items.Add("BookMark #" & eventArgs.markNum & " at " & eventArgs.voice.EventTime)
	End Sub

	Private Sub TTS_SpeechStarted(ByVal eventSender As System.Object, ByVal eventArgs As AxTTSLib._DTTSEvents_SpeechStartedEvent) Handles TTS.SpeechStarted
		EventList.Items.Add("Speech Started")
		' ShutUpBtn is enabled here and disabled in TTS_SpeechStopped, so it follows whether
		' speech is running.
		ShutUpBtn.Enabled = True
	End Sub

    Private Sub TTS_SpeechStopped(ByVal eventSender As System.Object, ByVal eventArgs As AxTTSLib._DTTSEvents_SpeechStoppedEvent) Handles TTS.SpeechStopped
        EventList.Items.Add("Speech Stopped at " & eventArgs.voice.EventTime)
        ShutUpBtn.Enabled = False
        ' The voice that stopped is the one the event names, which after a swap is no longer ActiveVoice.
        If eventArgs.voice.DestinationDevice <> 0 Then
            Dim fInput As String
            ' The file name is read and then cleared on the voice before the save dialog, so the
            ' voice no longer refers to the file that is about to be deleted.
            fInput = eventArgs.voice.DestinationFile
            eventArgs.voice.DestinationFile = ""
            ' From here any run-time error, such as a failing dialog or FileCopy, jumps to
            ' ErrorHandler so the temporary file is still removed.
            On Error GoTo ErrorHandler
            Dim bRepeat As Boolean
Repeat:
            bRepeat = False
            If SaveDlgSave.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then GoTo ErrorHandler
            ' A .wav name copies the recorded temporary file as it is; a name with neither listed
            ' extension asks again, where OK loops back to Repeat to show the dialog anew and
            ' Cancel ends the loop.
            If SaveDlgSave.FileName Like "*.wav" Then
                FileCopy(fInput, SaveDlgSave.FileName)
            ElseIf SaveDlgSave.FileName Like "*.mp3" Then
                On Error GoTo 0
            Else
                Dim result As MsgBoxResult
                result = MsgBox("Choose a file name with a .wav or .mp3 extension.", MsgBoxStyle.OkCancel, "Unknown File Format")
                If result = MsgBoxResult.Ok Then
                    bRepeat = True
                Else
                    bRepeat = False
                End If
            End If
            If bRepeat Then GoTo Repeat
' This label is reached by falling through as well as on Cancel or an error, so the temporary
' file is deleted on every way out of the save loop.
ErrorHandler:
            Kill(fInput)
            On Error GoTo 0
        End If
    End Sub

    Private Sub TTS_Viseme(ByVal eventSender As System.Object, ByVal eventArgs As AxTTSLib._DTTSEvents_VisemeEvent) Handles TTS.Viseme
        ' Each control event is logged as one line in EventList, which ClearBtn_Click empties.
        EventList.Items.Add("Viseme: " & eventArgs.duration & "ms, #" & eventArgs.currentViseme & ", " & eventArgs.feature & ", next: " & eventArgs.nextViseme)
    End Sub

    Private Sub TTS_WordPosition(ByVal eventSender As System.Object, ByVal eventArgs As AxTTSLib._DTTSEvents_WordPositionEvent) Handles TTS.WordPosition
        EventList.Items.Add("Word Position " & eventArgs.position)
    End Sub

    Private Sub VoiceList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VoiceList.SelectedIndexChanged
        Dim v As TTSLib.voice
        ActivateBtn.Enabled = True
        If VoiceList.SelectedIndex > 0 Then
            IgnoreInApps.Enabled = True
            ' Setting CheckState here raises IgnoreInApps_CheckStateChanged, which writes the same
            ' flag back; for the audio file entry the box is disabled and unchecked, and that
            ' handler skips index 0.
            v = TTS.AllVoices(VoiceList.SelectedIndex)
            If v.Ignore <> 0 Then
                IgnoreInApps.CheckState = CheckState.Checked
            Else
                IgnoreInApps.CheckState = CheckState.Unchecked
            End If
        Else
            IgnoreInApps.Enabled = False
            IgnoreInApps.CheckState = CheckState.Unchecked
        End If
    End Sub
    ' Purpose: Forcibly releases a COM object.
    Public Sub ForceComRelease(ByRef objCom As Object)
        ' The object is passed ByRef so the caller's field becomes Nothing. After the final
        ' release, any other variable holding the same object can no longer use it. A voice that
        ' is not a COM object (the stand-in engine) has nothing to release.
        If (objCom IsNot Nothing) Then
            If System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(objCom)
            objCom = Nothing

        End If
    End Sub


    Private Sub volTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles volTrackBar.ValueChanged
        If ActiveVoice IsNot Nothing Then
            ' Changes apply only while a voice is active; a voice activated later takes the
            ' current trackbar value in ActivateBtn_Click.
            ActiveVoice.Volume = volTrackBar.Value * &H1999
        End If
    End Sub
End Class
