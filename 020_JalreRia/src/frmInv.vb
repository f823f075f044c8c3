' Shows a localized document in a read-only speaking text control and reads it aloud line by line
' as soon as the form loads. When reading starts, the form registers itself with frmCTLApp for
' bookmark and speech-stopped callbacks and passes each one on to the control. Clicking OK removes
' that registration, silences speech and closes the form.
Option Strict Off
Option Explicit On

Friend Class frmInv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Last bookmark received; zero means none has arrived since reading started.
    ''' </summary>
    Dim lngBookMark As Integer

    Private Sub frmInv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        frmCTLApp.babel.InjectBoundsIntoWinForm(Me)
        Text = GetMsg(1302)
        lcbOK.Text = GetMsg(1205)
        lraInv.ReadOnly = True
        lraInv.InsertMarks = frmCTLApp.InsertMarks
        lraInv.HiBkColor = System.Drawing.ColorTranslator.FromOle(Microsoft.VisualBasic.QBColor(intHiBkColor))
        lraInv.HighColor = System.Drawing.ColorTranslator.FromOle(Microsoft.VisualBasic.QBColor(intHighColor))
        lraInv.BackColor = System.Drawing.ColorTranslator.FromOle(Microsoft.VisualBasic.QBColor(intBackColor))
        lraInv.ForeColor = System.Drawing.ColorTranslator.FromOle(Microsoft.VisualBasic.QBColor(intTextColor))
        lraInv.HelpString = GetMsg(1303)
        lraInv.ReadingUnit = LoudRTB.LRTBReadingUnit.ByLine
        lcbOK.HelpString = GetMsg(1264)
        ' With speech disabled, no voice or referee is attached to either control.
        If Not boolDontSpeak Then
            lraInv.MessageRefVoice = objReferee
            lraInv.ReadingRefVoice = objReferee
            lcbOK.MsgBase = CShort(GetMsg(99))
            lcbOK.SetVoice(objVoice)
            lcbOK.SetReferee(objReferee)
            lcbOK.Quiescent = False
        End If
        lraInv.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder, "Inv.rtf"))
        lraInv.DoStartOrStopReading()
    End Sub

    Private Sub lcbOK_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lcbOK.Click
        ' Unregister first so the closing form receives no further callbacks.
        frmCTLApp.NotifyOnBookMark = Nothing
        frmCTLApp.NotifyOnSpeechStopped = Nothing
        ShutUp()
        Me.Close()
    End Sub

    Private Sub lraInv_ReadingStarted(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lraInv.ReadingStarted
        ' Reset so a stop arriving before this reading's first bookmark is ignored.
        lngBookMark = 0
        frmCTLApp.NotifyOnBookMark = Me
        frmCTLApp.NotifyOnSpeechStopped = Me
    End Sub

    Public Sub NotifyBookMark(ByRef objVoice As TTSLib.voice, ByRef lngBM As Integer)
        lngBookMark = lngBM
        lraInv.BookmarkEvent(lngBM)
    End Sub

    Public Sub NotifySpeechStopped(ByRef objVoice As TTSLib.voice)
        If lngBookMark = 0 Then
            Exit Sub
        End If
        ' Unregister so no more callbacks reach this form until reading starts again.
        frmCTLApp.NotifyOnBookMark = Nothing
        frmCTLApp.NotifyOnSpeechStopped = Nothing
        lraInv.SpeechStoppedEvent(objVoice)
    End Sub

End Class
