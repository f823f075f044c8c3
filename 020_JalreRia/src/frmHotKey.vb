' Shows a read-only, spoken rich-text list of hot keys chosen by the current calculator view,
' styled with the global colour settings, and starts reading it on load. When reading starts, the
' form registers itself with frmCTLApp for bookmark and speech-stopped events. Bookmarks are
' passed to the text control. A speech stop is passed on, and the form unregisters, only after at
' least one bookmark has arrived. OK unregisters, stops speech and closes.
Option Strict Off
Option Explicit On
Partial Friend Class frmHotKey
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Last bookmark number received; 0 means none since reading started.
	''' </summary>
	Private lngBookMark As Integer
	
	Private Sub frmHotKey_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        frmCTLApp.babel.InjectBoundsIntoWinForm(Me)
		Me.Text = GetMsg(1302)
		lcbOK.Text = GetMsg(1205)
		
		lraHotKey.ReadOnly = True
		lraHotKey.InsertMarks = frmCTLApp.InsertMarks
        lraHotKey.HiBkColor = System.Drawing.ColorTranslator.FromOle(QBColor(intHiBkColor))
        lraHotKey.HighColor = System.Drawing.ColorTranslator.FromOle(QBColor(intHighColor))
        lraHotKey.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(intBackColor))
        lraHotKey.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(intTextColor))
		
		lraHotKey.HelpString = GetMsg(1303)
		lcbOK.HelpString = GetMsg(1264)
		
		lraHotKey.ReadingUnit = LoudRTB.LRTBReadingUnit.ByLine
		' When speech is disabled, the controls are left without voices or referee.
		If Not boolDontSpeak Then
			lraHotKey.MessageRefVoice = objReferee
			lraHotKey.ReadingRefVoice = objReferee
			lcbOK.MsgBase = CShort(GetMsg(99))
			lcbOK.SetVoice(objVoice)
			lcbOK.SetReferee(objReferee)
            lcbOK.Quiescent = False
		End If
		
        ' Views 0 to 3 each pick their own file. Any other value loads nothing, but reading is
        ' still toggled below.
        If intCalcView = 0 Then
            lraHotKey.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder(), "HotKey.rtf"))
        ElseIf intCalcView = 1 Then
            lraHotKey.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder(), "StatHotKey.rtf"))
        ElseIf intCalcView = 2 Then
            lraHotKey.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder(), "StdHotKey.rtf"))
        ElseIf intCalcView = 3 Then
            lraHotKey.LoadFile(System.IO.Path.Combine(GetLocalizedAssetsFolder(), "BsnHotKey.rtf"))
        End If

		lraHotKey.DoStartOrStopReading()
	End Sub
	
	Private Sub lcbOK_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lcbOK.Click
		' Cleared before ShutUp so that any speech-stopped event it causes is not routed to this
		' closing form.
		frmCTLApp.NotifyOnBookMark = Nothing
		frmCTLApp.NotifyOnSpeechStopped = Nothing
		ShutUp()
		Me.Close()
	End Sub
	
	
	Private Sub lraHotKey_ReadingStarted(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lraHotKey.ReadingStarted
		' Registering replaces any other form's listener; resetting the bookmark makes early
		' speech stops be ignored.
		lngBookMark = 0
		frmCTLApp.NotifyOnBookMark = Me
		frmCTLApp.NotifyOnSpeechStopped = Me
	End Sub
	
	Public Sub NotifyBookMark(ByRef objVoice As TTSLib.voice, ByRef lngBM As Integer)
		lngBookMark = lngBM
		lraHotKey.BookmarkEvent(lngBM)
	End Sub
	
    Public Sub NotifySpeechStopped(ByRef objVoice As TTSLib.voice)
        ' A stop before any bookmark keeps the registration. For example, after bookmark 3 a stop
        ' unregisters the form and passes the voice on.
        If lngBookMark <> 0 Then
            frmCTLApp.NotifyOnBookMark = Nothing
            frmCTLApp.NotifyOnSpeechStopped = Nothing
            lraHotKey.SpeechStoppedEvent(objVoice)
        End If
    End Sub
End Class
