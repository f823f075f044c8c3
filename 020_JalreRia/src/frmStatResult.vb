' Loads Result.txt from the temporary directory into a read-only speaking text control and starts
' reading it aloud when the form opens. Voices are attached only when speech is not turned off.
' While reading runs, the form registers with frmCTLApp for bookmark and speech-stopped callbacks
' and passes them to the control. Pressing OK or the end of a reading removes that registration.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports TTSLib
Friend Class frmStatResult
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Last bookmark reported during the current reading. It is reset to 0 when reading starts, so
	''' 0 means none has arrived yet.
	''' </summary>
	Dim lngBookMark As Integer
	
	
	''' <summary>
	''' Returns the whole text of the named file as one string.
	''' </summary>
	Private Function GetFileContents(ByVal strFileName As String) As String
		Dim tsInFile As System.IO.StreamReader
		tsInFile = My.Computer.FileSystem.OpenTextFileReader(strFileName)
		GetFileContents = tsInFile.ReadToEnd
		tsInFile.Close()
	End Function
	
	Private Sub frmStatResult_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		frmCTLApp.babel.InjectBoundsIntoWinForm(Me)
		Me.Text = GetMsg(1306)
		Me.lcbOK.Text = GetMsg(1205)
		
		Me.lraResult.ReadOnly = True
		Me.lraResult.InsertMarks = frmCTLApp.InsertMarks
		Me.lraResult.HiBkColor = System.Drawing.ColorTranslator.FromOle(QBColor(intHiBkColor))
		Me.lraResult.HighColor = System.Drawing.ColorTranslator.FromOle(QBColor(intHighColor))
		Me.lraResult.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(intBackColor))
		Me.lraResult.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(intTextColor))
		Me.lraResult.HelpString = GetMsg(1307)
		Me.lraResult.ReadingUnit = LoudRTB.LRTBReadingUnit.ByLine
		Me.lcbOK.HelpString = GetMsg(1264)
		If Not boolDontSpeak Then
			Me.lraResult.MessageRefVoice = objReferee
			Me.lraResult.ReadingRefVoice = objReferee
			Me.lcbOK.MsgBase = CShort(GetMsg(99))
			Me.lcbOK.SetVoice(objVoice)
			Me.lcbOK.SetReferee(objReferee)
			Me.lcbOK.Quiescent = False
		End If
		Me.lraResult.Text = GetFileContents(IO.Path.Combine(strTempDirPath, "Result.txt"))
		Me.lraResult.DoStartOrStopReading()
	End Sub
	
	Private Sub lcbOK_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lcbOK.Click
		' Detaching first means a speech-stopped callback raised while ShutUp silences speech no
		' longer reaches this closing form.
		frmCTLApp.NotifyOnBookMark = Nothing
		frmCTLApp.NotifyOnSpeechStopped = Nothing
		ShutUp()
		Me.Close()
	End Sub
	
	Private Sub lraResult_ReadingStarted(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lraResult.ReadingStarted
		lngBookMark = 0
		frmCTLApp.NotifyOnBookMark = Me
		frmCTLApp.NotifyOnSpeechStopped = Me
	End Sub
	
	Public Sub NotifyBookMark(ByRef objVoice As voice, ByRef lngBM As Integer)
		lngBookMark = lngBM
		lraResult.BookmarkEvent(lngBM)
	End Sub
	
	Public Sub NotifySpeechStopped(ByRef objVoice As voice)
		' A stop is forwarded only if at least one bookmark arrived in this reading, and
		' forwarding it also ends the registration.
		If lngBookMark <> 0 Then
			frmCTLApp.NotifyOnBookMark = Nothing
			frmCTLApp.NotifyOnSpeechStopped = Nothing
			lraResult.SpeechStoppedEvent(objVoice)
		End If
	End Sub
	
End Class
