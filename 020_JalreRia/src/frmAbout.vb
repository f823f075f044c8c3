' Shows a read-only about box that reads its rich-text content aloud one paragraph at a time. The
' file shown depends on the current calculator view. On load, the form localizes and colors its
' controls and attaches the voice and referee unless speech is disabled, then starts reading. When
' reading starts, the form registers with frmCTLApp for bookmark and speech-stopped callbacks and
' forwards them to the reader. It unregisters when OK is clicked or when speech stops after a
' bookmark.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports TTSLib
Friend Class frmAbout
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Last bookmark reported while reading. It is reset to 0 when reading starts, so
	''' NotifySpeechStopped acts only after a nonzero bookmark has arrived.
	''' </summary>
	Dim lngBookMark As Integer
	
	Private Function GetFileContents(ByVal strFileName As String) As String
        Dim srText As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(strFileName)
        Dim strRetv As String = srText.ReadToEnd
        srText.Close()
        Return strRetv
    End Function
	
	Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        frmCTLApp.babel.InjectBoundsIntoWinForm(Me)
        Text = GetMsg(1300)

        lcbOK.Text = GetMsg(1205)

        lraAbout.ReadOnly = True

        lraAbout.InsertMarks = frmCTLApp.InsertMarks
        lraAbout.HiBkColor = System.Drawing.ColorTranslator.FromOle(QBColor(intHiBkColor))
        lraAbout.HighColor = System.Drawing.ColorTranslator.FromOle(QBColor(intHighColor))
        lraAbout.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(intBackColor))
        lraAbout.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(intTextColor))

        lraAbout.HelpString = GetMsg(1301)
        lraAbout.ReadingUnit = LoudRTB.LRTBReadingUnit.ByParagraph

        lcbOK.HelpString = GetMsg(1264)

        If Not boolDontSpeak Then
            lraAbout.MessageRefVoice = objReferee
            lraAbout.ReadingRefVoice = objReferee

            lcbOK.MsgBase = GetMsg(99)
            lcbOK.SetVoice(objVoice)
            lcbOK.SetReferee(objReferee)

            lcbOK.Quiescent = False
        End If

        ' Values 0 to 3 each pick one localized RTF file. Any other value loads nothing, but
        ' reading is still started.
        If intCalcView = 0 Then
            lraAbout.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder, "AboutCalculator.rtf"))

        ElseIf intCalcView = 1 Then
            lraAbout.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder, "AboutStat.rtf"))

        ElseIf intCalcView = 2 Then
            lraAbout.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder, "AboutStd.rtf"))

        ElseIf intCalcView = 3 Then
            lraAbout.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder, "AboutBsn.rtf"))

        End If
        lraAbout.DoStartOrStopReading()
    End Sub

	Private Sub lcbOK_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lcbOK.Click
        ' Clearing both callbacks before stopping speech and closing means frmCTLApp no longer
        ' routes notifications to this closed form.
        frmCTLApp.NotifyOnBookMark = Nothing
        frmCTLApp.NotifyOnSpeechStopped = Nothing
        ShutUp()
        Me.Close()
	End Sub

	Private Sub lraAbout_ReadingStarted(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lraAbout.ReadingStarted
        lngBookMark = 0
        frmCTLApp.NotifyOnBookMark = Me
        frmCTLApp.NotifyOnSpeechStopped = Me
    End Sub

    Public Sub NotifyBookMark(ByRef objVoice As voice, ByRef lngBM As Integer)
        lngBookMark = lngBM
        lraAbout.BookmarkEvent(lngBM)
    End Sub

    Public Sub NotifySpeechStopped(ByRef objVoice As voice)
        ' A stop that comes before any nonzero bookmark is ignored, and the form stays registered.
        If lngBookMark <> 0 Then
            frmCTLApp.NotifyOnBookMark = Nothing
            frmCTLApp.NotifyOnSpeechStopped = Nothing
            lraAbout.SpeechStoppedEvent(objVoice)
        End If
    End Sub
End Class
