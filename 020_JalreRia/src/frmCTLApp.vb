' Routes global key events from the KeyCapture control, and bookmark and speech-stopped events
' from the tts control, to whichever form is registered through the three NotifyOn properties.
' Each event has one listener slot, and a listener is only called if it is one of four known form
' types. Key-down handling has two modes: in menus only F1 is handled, and it speaks help built
' from the menu fields; otherwise Escape refocuses the active form and the key goes to the
' registered listener, which can ask for it to be suppressed. A Control key pressed and released
' on its own stops speech.
Option Strict Off
Option Explicit On
Partial Friend Class frmCTLApp
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' When True, key-downs skip Escape handling and forwarding, and only F1 is acted on; the three
	''' fields below feed HandleMenuHelp.
	''' </summary>
	Private boolInMenus As Boolean
	Private strMenuCaption As String
	Private strMenuMnemonic As String
	Private boolMenuPopup As Boolean
    ''' <summary>
    ''' One listener per event kind; setting a property replaces the previous form, and Nothing
    ''' means the event is dropped.
    ''' </summary>
    Private objKeyDownForm As System.Windows.Forms.Form
    Private objBookMarkForm As System.Windows.Forms.Form
    Private objSpeechStoppedForm As System.Windows.Forms.Form
	
	''' <summary>
	''' Starts with no listeners and no menu state, so nothing is forwarded until a form registers.
	''' </summary>
	Private Sub frmCTLApp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		objKeyDownForm = Nothing
		objBookMarkForm = Nothing
		objSpeechStoppedForm = Nothing
		boolInMenus = False
		strMenuCaption = ""
		strMenuMnemonic = ""
		boolMenuPopup = False
	End Sub
	
	Private Sub Form_Terminate_renamed()
		objKeyDownForm = Nothing
        objBookMarkForm = Nothing
        objSpeechStoppedForm = Nothing
		objSpeechStoppedForm = Nothing
	End Sub
	
	''' <summary>
	''' Builds the caption, then ". ", then message 24 with "%%" replaced by the audible form of the
	''' mnemonic, then message 25 for popups. For caption "File", mnemonic "F" and a popup, the
	''' result is "File. " &amp; message24(F) &amp; " " &amp; message25.
	''' </summary>
	Private Sub HandleMenuHelp()
		Dim strMenuHelp As String
		
		strMenuHelp = strMenuCaption & ". "
		If strMenuMnemonic <> "" Then strMenuHelp = strMenuHelp & Replace(GetMsg(24), "%%", AudibleChar(strMenuMnemonic))
		If boolMenuPopup Then strMenuHelp = strMenuHelp & " " & GetMsg(25)
		SpeakMessage(strMenuHelp)
	End Sub
	
	''' <summary>
	''' True only while the latest key-down was Control itself. Ctrl+C sets it False on the C
	''' key-down, so releasing Control afterwards does not stop speech.
	''' </summary>
	Private boolCtrlDown As Boolean
	Private Sub KeyCapture_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxKEYCAPTURELib._DKeyCaptureEvents_KeyDownEvent) Handles KeyCapture.KeyDownEvent
		boolCtrlDown = (eventArgs.keyCode = System.Windows.Forms.Keys.ControlKey)
		Dim boolHandled As Boolean
		boolHandled = False
		' Inside menus, keys other than F1 pass through untouched.
		If boolInMenus Then
			If eventArgs.keyCode = System.Windows.Forms.Keys.F1 Then
				Call HandleMenuHelp()
				KeyCapture.SuppressKey()
			End If
		Else
			' Escape runs before forwarding, so the listener still receives the Escape key.
			If eventArgs.keyCode = System.Windows.Forms.Keys.Escape Then Call HandleEscape()
            ' Dispatch is by exact type check; a listener of any other type is ignored, and
            ' boolHandled stays False.
            If Not objKeyDownForm Is Nothing Then
                If TypeOf objKeyDownForm Is frmBusiness Then
                    CType(objKeyDownForm, frmBusiness).NotifyKeyDown(eventArgs.keyCode, eventArgs.shift, boolHandled)
                ElseIf TypeOf objKeyDownForm Is frmScientific Then
                    CType(objKeyDownForm, frmScientific).NotifyKeyDown(eventArgs.keyCode, eventArgs.shift, boolHandled)
                ElseIf TypeOf objKeyDownForm Is frmStandard Then
                    CType(objKeyDownForm, frmStandard).NotifyKeyDown(eventArgs.keyCode, eventArgs.shift, boolHandled)
                ElseIf TypeOf objKeyDownForm Is frmStatistics Then
                    CType(objKeyDownForm, frmStatistics).NotifyKeyDown(eventArgs.keyCode, eventArgs.shift, boolHandled)
                End If
                ' The key is suppressed only if the listener's NotifyKeyDown left boolHandled
                ' True.
                If boolHandled = True Then KeyCapture.SuppressKey()
            End If
		End If
	End Sub
	
	''' <summary>
	''' Only frmBusiness, frmScientific, frmStandard and frmStatistics listeners are ever called.
	''' </summary>
	Public Property NotifyOnKeyDown() As System.Windows.Forms.Form
		Get
			NotifyOnKeyDown = objKeyDownForm
		End Get
		Set(ByVal Value As System.Windows.Forms.Form)
			objKeyDownForm = Value
		End Set
    End Property

    ''' <summary>
    ''' frmHotKey registers here when reading starts and clears it on OK or on speech stop after a
    ''' bookmark.
    ''' </summary>
    Public Property NotifyOnBookMark() As System.Windows.Forms.Form
        Get
            NotifyOnBookMark = objBookMarkForm
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            objBookMarkForm = Value
        End Set
    End Property
	
    Public Property NotifyOnSpeechStopped() As System.Windows.Forms.Form
        Get
            NotifyOnSpeechStopped = objSpeechStoppedForm
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            objSpeechStoppedForm = Value
        End Set
    End Property

	Private Sub KeyCapture_KeyUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxKEYCAPTURELib._DKeyCaptureEvents_KeyUpEvent) Handles KeyCapture.KeyUpEvent
		'Controls floating audio between windows.  Stop it before user realizes new ones exists.
		If eventArgs.keyCode = System.Windows.Forms.Keys.ControlKey And boolCtrlDown Then ShutUp()
		' Reset on every key-up, so only a Control release directly following its own key-down
		' calls ShutUp.
		boolCtrlDown = False
	End Sub
	
	''' <summary>
	''' Moves focus to the first enabled control, in Controls order, of the active form. On Error
	''' Resume Next lets controls whose Enabled read fails be skipped.
	''' </summary>
	Private Sub HandleEscape()
		On Error Resume Next
		Dim c1 As Control
		Dim boolEnabled As Boolean
        For Each c1 In System.Windows.Forms.Form.ActiveForm.Controls
            ' Cleared for each control, so an earlier error does not affect this one.
            Err.Clear()
            boolEnabled = c1.Enabled
            ' After a failed read, boolEnabled may hold the previous control's value, so the error
            ' check must pass too.
            If Err.Number = 0 And boolEnabled Then
                c1.Focus()
                Exit For
            End If
        Next
	End Sub
    
	''' <summary>
	''' Passes the voice and mark number on only to frmAbout, frmHotKey, frmInv or frmStatResult
	''' listeners.
	''' </summary>
	Private Sub tts_BookMark(ByVal eventSender As System.Object, ByVal eventArgs As AxTTSLib._DTTSEvents_BookMarkEvent) Handles tts.BookMark
		If Not objBookMarkForm Is Nothing Then
			If TypeOf objBookMarkForm Is frmAbout Then
				CType(objBookMarkForm, frmAbout).NotifyBookMark(eventArgs.voice, eventArgs.markNum)
            ElseIf TypeOf objBookMarkForm Is frmHotKey Then
                CType(objBookMarkForm, frmHotKey).NotifyBookMark(eventArgs.voice, eventArgs.markNum)
            ElseIf TypeOf objBookMarkForm Is frmInv Then
                CType(objBookMarkForm, frmInv).NotifyBookMark(eventArgs.voice, eventArgs.markNum)
            ElseIf TypeOf objBookMarkForm Is frmStatResult Then
                CType(objBookMarkForm, frmStatResult).NotifyBookMark(eventArgs.voice, eventArgs.markNum)
			End If
		End If
	End Sub
	
	Private Sub tts_SpeechStopped(ByVal eventSender As System.Object, ByVal eventArgs As AxTTSLib._DTTSEvents_SpeechStoppedEvent) Handles tts.SpeechStopped
        If Not objSpeechStoppedForm Is Nothing Then
            If TypeOf objSpeechStoppedForm Is frmAbout Then
				CType(objSpeechStoppedForm, frmAbout).NotifySpeechStopped(eventArgs.voice)
            ElseIf TypeOf objSpeechStoppedForm Is frmHotKey Then
                CType(objSpeechStoppedForm, frmHotKey).NotifySpeechStopped(eventArgs.voice)
            ElseIf TypeOf objSpeechStoppedForm Is frmInv Then
                CType(objSpeechStoppedForm, frmInv).NotifySpeechStopped(eventArgs.voice)
            ElseIf TypeOf objSpeechStoppedForm Is frmStatResult Then
                CType(objSpeechStoppedForm, frmStatResult).NotifySpeechStopped(eventArgs.voice)
            End If
		End If
	End Sub
	''' <summary>
	''' Shared instance that other forms use through frmCTLApp.babel, for example to apply stored
	''' bounds on load.
	''' </summary>
	Public Shared WithEvents babel As BabelizeCS.BabelizeCS = New BabelizeCS.BabelizeCS

End Class
