Imports TTSLib

''' <summary>
''' Dialog over My.Forms.SpchTest.ActiveVoice; nothing is written to the voice until OK is pressed.
''' </summary>
Friend Class EmphasisDlg

    Private voiceChoices As VOICECOLLECTION = Nothing

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Close()
    End Sub
    Private Sub EngineEmphasisOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EngineEmphasisOption.CheckedChanged
        ' Fires on both check and uncheck; only the newly checked option acts.
        If eventSender.Checked Then
            VoiceList.Enabled = False
        End If
    End Sub
    Private Sub SettingsDlg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim bChangePitch, bChangeSpeed As Boolean

        'change pitch is supported if the minimum of the pitch range is 
        'smaller than the maximum
        bChangePitch = (My.Forms.SpchTest.ActiveVoice.MinPitch < My.Forms.SpchTest.ActiveVoice.MaxPitch)

        If bChangePitch = True Then
            'set up the pitch trackbar
            pitchTrackBar.Enabled = True
            pitchTrackBar.Maximum = My.Forms.SpchTest.ActiveVoice.MaxPitch
            If My.Forms.SpchTest.ActiveVoice.MinPitch >= pitchTrackBar.Maximum Then
                pitchTrackBar.Minimum = pitchTrackBar.Maximum - 1
            Else
                pitchTrackBar.Minimum = My.Forms.SpchTest.ActiveVoice.MinPitch
            End If
            ' TrackBar throws if Value lies outside Minimum..Maximum, so the range is set first.
            pitchTrackBar.Value = My.Forms.SpchTest.ActiveVoice.Pitch
            ' Ten intervals, e.g. range 50..250 gives a tick every 20.
            pitchTrackBar.TickFrequency = (pitchTrackBar.Maximum - pitchTrackBar.Minimum) / 10

            'set up the emphasized pitch trackbar
            emphPitchTrackBar.Enabled = True
            emphPitchTrackBar.Maximum = My.Forms.SpchTest.ActiveVoice.MaxPitch
            If My.Forms.SpchTest.ActiveVoice.MinPitch >= emphPitchTrackBar.Maximum Then
                emphPitchTrackBar.Minimum = emphPitchTrackBar.Maximum - 1
            Else
                emphPitchTrackBar.Minimum = My.Forms.SpchTest.ActiveVoice.MinPitch
            End If
            emphPitchTrackBar.Value = My.Forms.SpchTest.ActiveVoice.Pitch
            ' Same range as the pitch bar, so its span gives the same spacing.
            emphPitchTrackBar.TickFrequency = (pitchTrackBar.Maximum - pitchTrackBar.Minimum) / 10
        Else
            'disable the change pitch trackbars 
            pitchTrackBar.Enabled = False
            emphPitchTrackBar.Enabled = False
        End If

        'populate the speed range and disable the control if speech speed 
        'is unsettable
        bChangeSpeed = (My.Forms.SpchTest.ActiveVoice.MinSpeed < My.Forms.SpchTest.ActiveVoice.MaxSpeed)
        If bChangeSpeed = True Then
            speedTrackBar.Enabled = True

            speedTrackBar.Maximum = My.Forms.SpchTest.ActiveVoice.MaxSpeed
            speedTrackBar.Minimum = My.Forms.SpchTest.ActiveVoice.MinSpeed
            speedTrackBar.Value = My.Forms.SpchTest.ActiveVoice.Speed
            speedTrackBar.TickFrequency = (speedTrackBar.Maximum - speedTrackBar.Minimum) / 10
        Else
            speedTrackBar.Enabled = False
        End If

        Dim selectedVoice As voice = Nothing
        Dim emphasisModeValue As Object = Nothing

        Dim emphasisMode As Integer
        Dim emphasisChoices As Long

        'get assigned emphasis mode
        emphasisMode = My.Forms.SpchTest.ActiveVoice.GetEmphasisMode(emphasisModeValue)

        'voice emphasis
        If emphasisMode = 4 Then
            ' In mode 4 the returned value is the emphasis voice, used below to preselect it in
            ' the list.
            selectedVoice = emphasisModeValue
        End If

        'populate voice emphasis choices
        emphasisChoices = My.Forms.SpchTest.ActiveVoice.GetEmphasisChoices(voiceChoices)

        'disable the radio buttons of the emphasis options which are not supported
        EngineEmphasisOption.Enabled = (emphasisChoices And 1L) <> 0

        ' Choice bits use the same numbers as the modes: 1 engine, 2 pitch, 4 voice.
        LowerPitchOption.Enabled = (emphasisChoices And 2L) <> 0
        ' The And keeps the bar disabled if the pitch range check above already turned it off.
        emphPitchTrackBar.Enabled = emphPitchTrackBar.Enabled And ((emphasisChoices And 2L) <> 0)

        ' Only in mode 2 does the returned value hold a pitch.
        If emphPitchTrackBar.Enabled = True And emphasisMode = 2 Then
            'assign the value of emphasized pitch 
            emphPitchTrackBar.Value = emphasisModeValue
        End If

        VoiceOption.Enabled = (emphasisChoices And 4L) <> 0
        If VoiceOption.Enabled = True Then
            For i As Short = 1 To voiceChoices.Count
                VoiceList.Items.Add(voiceChoices.Item(i).SpeakerName)

                'check if this item is selected and set it accordingly
                If Not selectedVoice Is Nothing Then
                    ' Both names must match; if several items match, the last one stays selected.
                    If (voiceChoices.Item(i).ProductName = selectedVoice.ProductName) And (voiceChoices.Item(i).SpeakerName = selectedVoice.SpeakerName) Then
                        VoiceList.SelectedIndex = VoiceList.Items.Count - 1
                    End If
                End If
            Next i

        End If

        ' Setting Checked fires the CheckedChanged handlers, which enable VoiceList only for the
        ' voice option, so this runs after the list is filled.
        If emphasisMode = 0 Then
            NoEmphasisOption.Checked = True
        End If

        If emphasisMode = 1 Then
            EngineEmphasisOption.Checked = True
        End If

        If emphasisMode = 2 Then
            LowerPitchOption.Checked = True
        End If

        If emphasisMode = 4 Then
            VoiceOption.Checked = True
        End If

    End Sub
    Private Sub LowerPitchOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LowerPitchOption.CheckedChanged
        If eventSender.Checked Then
            VoiceList.Enabled = False
        End If

    End Sub
    Private Sub NoEmphasisOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NoEmphasisOption.CheckedChanged
        If eventSender.Checked Then
            VoiceList.Enabled = False
        End If
    End Sub
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Dim emphasisMode As Integer

        If pitchTrackBar.Enabled Then My.Forms.SpchTest.ActiveVoice.Pitch = pitchTrackBar.Value
        If speedTrackBar.Enabled Then My.Forms.SpchTest.ActiveVoice.Speed = speedTrackBar.Value

        'no emphasis is chosen as default
        Dim modeValue As Object = Nothing

        ' With no option checked, emphasisMode stays 0 and modeValue Nothing, meaning no emphasis.
        If EngineEmphasisOption.Checked = True Then
            emphasisMode = 1

        ElseIf LowerPitchOption.Checked = True Then
            emphasisMode = 2

            'On setting the emphasized runtime pitch use the value of the 
            'the emphasized pitch dialog box
            modeValue = emphPitchTrackBar.Value

        ElseIf VoiceOption.Checked = True Then

            ' voiceChoices is 1-based while VoiceList is 0-based, and Load filled the list in
            ' collection order, so list index 0 is Item(1).
            emphasisMode = 4

            'On setting the voice emphasis the string value is used which is 
            'assigned in the voice list box

            'assign the selected item from the voice list
            ' NOTE: item indices in Windows start at 0 rather than 1!
            On Error GoTo SetEmphasisMode_Err
            modeValue = voiceChoices.Item(VoiceList.SelectedIndex + 1)

        End If

        ' A failing SetEmphasisMode jumps to the message below and the dialog stays open, but
        ' Pitch and Speed set above are already applied.
        On Error GoTo SetEmphasisMode_Err

        My.Forms.SpchTest.ActiveVoice.SetEmphasisMode(emphasisMode, modeValue)

        Me.Close()
        Exit Sub

SetEmphasisMode_Err:

        MsgBox("Unsupported emphasis choice!", MsgBoxStyle.Critical, "Error")

    End Sub
    Private Sub VoiceOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VoiceOption.CheckedChanged
        If eventSender.Checked Then
            VoiceList.Enabled = True
        End If
    End Sub
End Class
