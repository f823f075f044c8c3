Imports System.IO

Module modVarApp
	Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" (ByVal lpBuffer As String, ByRef nSize As Short) As Short
	
#Region "Global Variables"
	Public lngVolume As Integer
	Public intRate As Short
	Public intPitch As Short
	Public strVoiceName As String
	Public strVoiceManuf As String
	Public strVoiceProduct As String
	Public intVoiceLang As Short
	Public boolLogErrors As Boolean
	Public boolDontSpeak As Boolean
	Public boolInvertKeypad As Boolean
	Public boolMetricUnits As Boolean
	Public strTempDirPath As String
	
	Public boolEchoChars As Boolean
	Public boolEchoWords As Boolean
	
	'Printer Preferences
	Public strPrintName As String
	Public strPrintBin As String
	Public strPrintPaperSize As String
	Public boolPrintPortrait As Boolean
	
	Public boolUseSCL As Boolean
	Public boolUseAccuPage As Boolean
	
	Public intScanSource As Short
	Public intMagnification As Short
	
	Public intTextColor As Short
	Public intBackColor As Short
	Public intHighColor As Short
	Public intHiBkColor As Short
	Public intTracking As Short
	
	Public boolFixedFont As Boolean
	Public boolBold As Boolean
	Public boolItalic As Boolean
	Public strFontName As String
	Public intFontSize As Short
	
	Public strDocPath As String
	Public strSettingsPath As String
	
	Public Const mainProgram As String = "Welnemex 3000"
	Private Const PRODUCTCODE As String = "16.0"
	Public Const PROD_KEY As String = "SOFTWARE\DALNELIO\"
	
	Public intBrightness As Short
	Public intCalcView As Short
	Public boolReadAsDigits As Boolean
	
	Public boolSwitchingView As Boolean
	
	'Spell Checker Stuff
	Public boolIgnoreAllCaps As Boolean
	Public boolIgnorePartNum As Boolean
	Public boolIgnoreCap As Boolean
	Public arrStrSpellPref() As String
	Public arrStrSpellSuff() As String
	
	'Vars used for Accessible Dialogs
	Public strMessageFile As String
	
#End Region
	
	'Key States for Use with GetKeyState/GetAsyncKeyState.
	Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Integer
	
	Private strUserName As String
	
	'Path to currently opened data set
	Public strSetPath, strCalcSetPath As String
	
	Public Sub InitVars()
		
		' The expiry check runs before any defaults or settings load, and End stops the process
		' there, so an expired install never reaches the preference files.
		If RegistrySaysK3Expired() Then
			DemoExpireMessage()
			End
		End If
		
		' Order matters: defaults must exist before loading, because each load writes its default
		' back for missing keys; the user name must be known before the paths replace
		' "LocalService"; strSettingsPath must be set before GetSetPathByProgram combines it.
		SetDefaultsForVars()
		GetLogonUserName()
		strSettingsPath = GetSettingsPath
		GetSetPathByProgram()
		LoadK3000Settings()
		' strCalcSetPath is assigned in GetSettingsPath, beside the K3000 settings.
		LoadK3000CalcSettings()
		strDocPath = GetK3000DocDirPath
		
		strTempDirPath = System.IO.Path.Combine(strDocPath, GetMsg(2))
		' When the temp folder had to be created, error logging is switched off for this run.
		If Not FolderExists(strTempDirPath) Then
			MkDir(strTempDirPath)
			boolLogErrors = False
		End If
		
	End Sub
	
	Private Sub SetDefaultsForVars()
		strMessageFile = "Messages.txt"

		lngVolume = 65535
		intRate = 170
		intPitch = -1
		strVoiceName = "Will"
		strVoiceManuf = "Acapela Group SA"
		strVoiceProduct = ""
		intVoiceLang = 9

		boolLogErrors = True
		boolDontSpeak = False
		boolInvertKeypad = False
		boolMetricUnits = False

		boolEchoChars = True
		boolEchoWords = False

		strPrintName = ""
		strPrintBin = ""
		strPrintPaperSize = ""
		boolPrintPortrait = True

		boolUseSCL = True
		boolUseAccuPage = False

		intScanSource = 1
		intMagnification = 1

		Dim boolSwapBlackAndWhite As Boolean = False
		intTextColor = 0
		intBackColor = 15
		intHighColor = 14
		intHiBkColor = 9
		intTracking = 0
		boolFixedFont = False

		boolBold = False
		boolItalic = False
		strFontName = "Arial"
		intFontSize = 14

		boolReadAsDigits = False
		intCalcView = 2
		boolIgnoreAllCaps = False
		boolIgnorePartNum = False
		boolIgnoreCap = False
		ReDim arrStrSpellPref(0)
		ReDim arrStrSpellSuff(0)
	End Sub
	
	'Purpose  : Returns the current NT LogOn Username
	Private Sub GetLogonUserName()
		Dim ret As Integer
		Dim lngLen As Short

		strUserName = Space(255)

		lngLen = 255
		ret = GetUserName(strUserName, lngLen)
		If ret <> 0 And Len(strUserName) <> 0 Then
			' GetUserName writes a null-terminated name into the 255-character buffer, so the text
			' is cut at the first Chr(0).
			strUserName = Left(strUserName, InStr(strUserName, Chr(0)) - 1)
		End If
	End Sub
	
	'Return %ProgramFiles%\DALNELIO\Welnemex 3000\Settings
	Private Function GetSettingsPath() As String
		Dim strSP As String
		Dim strT As String
		Dim lngPos As Short

		strSP = My.Application.Info.DirectoryPath

		' If the application path contains "1000", it is cut just after those four characters,
		' e.g. "C:\X1000\bin" becomes "C:\X1000".
		lngPos = InStr(strSP, "1000")
		If lngPos <> 0 Then
			strSP = Left(strSP, lngPos + 3)
		End If
		strSP = System.IO.Path.Combine(strSP, GetMsg(3))

		strT = frmCTLApp.DirMgr.SettingsDirectory

		If Len(strT) = 0 Or Not FolderExists(strT) Then
			GetSettingsPath = strSP
		Else
			GetSettingsPath = Path.Combine(strT, "DALNELIO", mainProgram)
			' "LocalService" is swapped for the logon name, so GetLogonUserName must have run
			' first.
			GetSettingsPath = Replace(GetSettingsPath, "LocalService", strUserName)
		End If

		'The K Cal settings are in the same directory as the K3000 settings
		strCalcSetPath = Path.ChangeExtension(Path.Combine(GetSettingsPath, GetMsg(6)), ".ost")
	End Function
	
	Private Function GetK3000DocDirPath() As String
		'First check the docs dir pref
		GetK3000DocDirPath = frmCTLApp.DirMgr.DocumentDirectory

		If Len(GetK3000DocDirPath) = 0 Then
			GetK3000DocDirPath = System.IO.Path.Combine("C:\", GetMsg(4))
		End If

		GetK3000DocDirPath = Replace(GetK3000DocDirPath, "LocalService", strUserName)

		GetK3000DocDirPath = System.IO.Path.Combine(GetK3000DocDirPath, "DALNELIO", mainProgram)

		' The result is ignored, so the path is returned whether or not the folder exists.
		If VerifyDocDir(GetK3000DocDirPath) Then
		End If
	End Function
	
	'Purpose  : Verifies that "Documents" folder exists
	' Input    : strPath - Path to "Documents" folder
	' Output   : True if "Documents" folder exists, false otherwise
	Public Function VerifyDocDir(ByRef strPath As String) As Boolean
		Dim StrResponse As String = ""
		Dim x As Short
		Dim boolCloseDialog As Boolean = False

		VerifyDocDir = False

		If Not FolderExists(strPath) Then
		Else
			'If "Documents" folder exists then return true
			boolCloseDialog = False
			VerifyDocDir = True
		End If
	End Function
	
	Private Sub LoadK3000Settings()
		On Error GoTo errHandler
		intVoiceLang = GetFromNamedPrefFile("Speech", "ReadingLanguage", CStr(intVoiceLang), strSetPath)
		'Interpret intVoiceLang to use only the needed bits
		intVoiceLang = intVoiceLang And &H3FF
		Select Case intVoiceLang
			Case 9 'English
				intRate = GetFromNamedPrefFile("Speech", "EnglishReadingSpeed", CStr(intRate), strSetPath)
				strVoiceName = GetFromNamedPrefFile("Speech", "EnglishReadingVoice", strVoiceName, strSetPath)
				strVoiceManuf = GetFromNamedPrefFile("Speech", "EnglishVoiceManufacturer", strVoiceManuf, strSetPath)
			Case 19 'Dutch
				intRate = GetFromNamedPrefFile("Speech", "DutchReadingSpeed", CStr(intRate), strSetPath)
				strVoiceName = GetFromNamedPrefFile("Speech", "DutchReadingVoice", strVoiceName, strSetPath)
				strVoiceManuf = GetFromNamedPrefFile("Speech", "DutchVoiceManufacturer", strVoiceManuf, strSetPath)
			Case 12 'French
				intRate = GetFromNamedPrefFile("Speech", "FrenchReadingSpeed", CStr(intRate), strSetPath)
				strVoiceName = GetFromNamedPrefFile("Speech", "FrenchReadingVoice", strVoiceName, strSetPath)
				strVoiceManuf = GetFromNamedPrefFile("Speech", "FrenchVoiceManufacturer", strVoiceManuf, strSetPath)
			Case 7 'German
				intRate = GetFromNamedPrefFile("Speech", "GermanReadingSpeed", CStr(intRate), strSetPath)
				strVoiceName = GetFromNamedPrefFile("Speech", "GermanReadingVoice", strVoiceName, strSetPath)
				strVoiceManuf = GetFromNamedPrefFile("Speech", "GermanVoiceManufacturer", strVoiceManuf, strSetPath)
			' Any language without its own keys reads the English speed, voice and manufacturer.
			Case Else
				intRate = GetFromNamedPrefFile("Speech", "EnglishReadingSpeed", CStr(intRate), strSetPath)
				strVoiceName = GetFromNamedPrefFile("Speech", "EnglishReadingVoice", strVoiceName, strSetPath)
				strVoiceManuf = GetFromNamedPrefFile("Speech", "EnglishVoiceManufacturer", strVoiceManuf, strSetPath)
		End Select

		' Values come back as strings and convert on assignment; text that fails to convert jumps
		' to errHandler, so the remaining reads are skipped and keep their defaults.
		boolReadAsDigits = GetFromNamedPrefFile("Calculator", "ReadAsDigits", CStr(boolReadAsDigits), strSetPath)

		Exit Sub
errHandler:
		LogError(1, "Error in ReloadUserSettings. " & Err.Number & " " & Err.Description & ".")
	End Sub
	
	Private Sub LoadK3000CalcSettings()
		On Error GoTo errHandler
		intCalcView = GetFromNamedPrefFile("Calculator", "CalcView", CStr(intCalcView), strCalcSetPath)
		boolDontSpeak = GetFromNamedPrefFile("Calculator", "DontSpeak", CStr(boolDontSpeak), strCalcSetPath)
		boolInvertKeypad = GetFromNamedPrefFile("Calculator", "InvertKeypad", CStr(boolInvertKeypad), strCalcSetPath)

		Exit Sub
errHandler:
		LogError(1, "Error in ReloadUserSettings. " & Err.Number & " " & Err.Description & ".")
	End Sub
	
	Public Sub SaveCalcSettings()
		SaveK3000CalcSettings()
	End Sub
	
	Private Sub SaveK3000CalcSettings()
		On Error GoTo errHandler
		' Errors while saving reach the empty handler and are dropped without logging.
		SaveToNamedPrefFile("Calculator", "CalcView", intCalcView, strCalcSetPath)

		SaveToNamedPrefFile("Calculator", "DontSpeak", boolDontSpeak, strCalcSetPath)

		SaveToNamedPrefFile("Calculator", "InvertKeypad", boolInvertKeypad, strCalcSetPath)
errHandler:
	End Sub
	
	'Purpose  : Checks the state of the CAPS LOCK, NUM LOCK, or SCROLL LOCK key
	'            and speaks the state based on intMsgOn and intMsgOff
	' Input    : KeyCode - Key for which state should be checked
	'               CAPS LOCK == 20
	'               NUM LOCK == 144
	'               SCROLL LOCK == 145
	Public Sub AnnounceKeyState(ByRef KeyCode As Short)
		Dim intCounter As Integer
		Dim intMsgOn, intMsgOff As Short

		intCounter = GetKeyState(KeyCode)
		' The low-order bit gives the toggle state; the pressed bit is ignored.
		If (intCounter And 1) = 1 Then
			'The key is on
			If KeyCode = 144 Then
				intMsgOn = 61
			ElseIf KeyCode = 20 Then
				intMsgOn = 63
			ElseIf KeyCode = 145 Then
				intMsgOn = 65
			End If
		Else
			'The key is off
			If KeyCode = 144 Then
				intMsgOn = 62
			ElseIf KeyCode = 20 Then
				intMsgOn = 64
			ElseIf KeyCode = 145 Then
				intMsgOn = 66
			End If
		End If

		' A key code other than 20, 144 or 145 leaves intMsgOn at 0, so GetMsg(0) is spoken.
		SpeakMessage(GetMsg(intMsgOn))
	End Sub
	
	Private Sub GetSetPathByProgram()
		Dim boolPreferencesNeedReset As Boolean = False
		strSetPath = Path.Combine(strSettingsPath, "K3000Settings.k3s")
	End Sub
	
	Public Function GetFromNamedPrefFile(ByVal SectionName As String, ByVal keyname As String, ByVal DefaultValue As String, ByVal fileLoc As String) As String
		On Error GoTo errHandler

		Dim textin As String

		textin = ""

		'Try to load the setting from the file
		With frmCTLApp.Pref1
			.PrefFileName = fileLoc
			' Read with an empty default so an absent key and an empty value both arrive as "".
			textin = .GetValue(SectionName, keyname, "")
		End With

		'The file either doesn't exist yet or the key wasn't found
		If Len(textin) = 0 Then
			'Second see if a DefaultValue was passed, if so a blank setting fills in the default by calling save
			'DefaultValue = "" indicates that ReadUserPref should just return "".
			If DefaultValue <> "" Then
				textin = DefaultValue
				SaveToNamedPrefFile(SectionName, keyname, textin, fileLoc)
			End If
		End If

		GetFromNamedPrefFile = textin

		Exit Function
errHandler:
		LogError(1, "Error in GetFromNamedPrefFile. " & Err.Number & " " & Err.Description & ".")
		' Execution continues after a logged error, so a failed read falls through to the default.
		Resume Next
	End Function
	
	Public Sub SaveToNamedPrefFile(ByVal SectionName As String, ByVal keyname As String, ByVal KeyValue As String, ByVal fileLoc As String)
		On Error GoTo errHandler
		'ADDED CODE TO CHECK IF THE FILE EXISTS AND IF IT IS READ-ONLY
		If FileExists(fileLoc) = True Then
			' The read-only attribute is cleared before writing; vbNormal also clears hidden and
			' system flags.
			If (GetAttr(fileLoc) And vbReadOnly) <> 0 Then
				Call SetAttr(fileLoc, vbNormal)
			End If
		End If

		With frmCTLApp.Pref1
			.PrefFileName = fileLoc
			.SetValue(SectionName, keyname, KeyValue)
		End With

		Exit Sub
errHandler:
		LogError(1, "Error in SaveToNamedPrefFile. " & Err.Number & " " & Err.Description & ".")
		Resume Next
	End Sub
	
	Public Function RegistrySaysK3Expired() As Boolean
		' A missing or unreadable value leaves result at 0, which reads as not expired.
		On Error Resume Next
		Dim result As Integer
		Dim i As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & PROD_KEY & PRODUCTCODE, "app", Nothing)

		result = i
		' Only this exact stored value marks the install as expired.
		If result = 536049353 Then
			RegistrySaysK3Expired = True
		Else
			RegistrySaysK3Expired = False
		End If
	End Function
	
	Private Sub DemoExpireMessage()
		Dim strMsg As String
		If RegistrySaysDemoVersion() = True Then
			strMsg = "This trial edition of Welnemex 3000 Calculator has expired."
			strMsg = strMsg & "  If you have already purchased Welnemex 3000 you need to activate the product"
			strMsg = strMsg & " by starting Welnemex 3000 and clicking on the ""Activate Now"" button. "
		Else
			strMsg = "You have to log into Welnemex 3000 or have a valid License-to-Go before using Welnemex 3000 Calculator."
		End If
		MsgBox(strMsg)
	End Sub
	
	Public Function RegistrySaysDemoVersion() As Boolean
		On Error Resume Next

		' Demo is assumed unless the stored value matches the encoded full-licence marker.
		RegistrySaysDemoVersion = True

		Dim demoExp As String

		Dim encVal As Integer
		Dim i As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & PROD_KEY & PRODUCTCODE, "EnvironUse", Nothing)

		demoExp = CStr(i)
		If demoExp = "" Then
			' A missing value is encoded from a different constant; XOR with the same key maps
			' different inputs to different outputs, so this never matches and stays demo.
			encVal = EncryptValue(13579135)
		Else
			encVal = demoExp
		End If

		If encVal = EncryptValue(24680246) Then
			RegistrySaysDemoVersion = False
		End If
	End Function
	
	Public Function EncryptValue(ByVal nValue As Integer) As Integer
		On Error Resume Next

		Dim strInstallDate As String
		Dim strDate As String
		Dim strMonth As String
		Dim strDay As String
		Dim lngTime As Integer
		Dim lngHour As String
		Dim lngMinute As String
		Dim lngSecond As String

		Dim strTime As String

		' Expects "M/D/Y h:m:s"; month, day, second, minute and hour are joined, e.g. pieces 3, 7,
		' 09, 05, 14 give 37090514, which is XORed with nValue.
		strInstallDate = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & PROD_KEY, "InstallDateTime", Nothing))
		If strInstallDate = "" Then
			' This fallback has no space or slash, so Piece returns it whole as the month, the
			' other pieces are "", and it passes through unchanged.
			strInstallDate = "1225453015"
		End If

		strDate = Piece(strInstallDate, " ", 1)
		strMonth = Piece(strDate, "/", 1)
		strDay = Piece(strDate, "/", 2)

		strTime = Piece(strInstallDate, " ", 2)
		lngHour = Piece(strTime, ":", 1)
		lngMinute = Piece(strTime, ":", 2)
		lngSecond = Piece(strTime, ":", 3)
		strInstallDate = strMonth & strDay & lngSecond & lngMinute & lngHour

		lngTime = CInt(strInstallDate)
		EncryptValue = lngTime Xor nValue
	End Function
	
	''' <summary>
	''' Returns the 1-based PieceNum-th field, e.g. Piece("a/b/c", "/", 2) = "b" and field 3 = "c";
	''' a field past the end gives "", and field 1 of a string without the delimiter is the whole
	''' string.
	''' </summary>
	Public Function Piece(ByVal ParseString As String, ByRef PieceDelimeter As String, ByRef PieceNum As Integer) As String
		On Error GoTo PieceErr

		'Return Values
		Piece = ""

		'Fin the delimeter and locate the position of the piece.
		'Holding all the position values until they are needed allows
		'us to correctly parse the data. This has one down fall though.
		'The buffer space used is higher the larger the number of pieces
		'called for. It is best to limit the use of this code to those
		'cases where you are not sure if you have the 800 pound gorilla,
		'heavy weight champion of the world, or just  little old humpty dumpty.
		Dim x As Integer
		Dim intReturnPos As Integer
		Dim intMarkStart As Integer
		Dim intMarkStop As Integer
		Dim intNumPieces As Integer

		intMarkStart = 0
		intMarkStop = 0
		intNumPieces = 0

		' Each pass moves intMarkStart to the next delimiter; the last pass records where the
		' wanted field ends, or 0 when it runs to the end of the string.
		For x = 1 To PieceNum
			intReturnPos = InStr(intMarkStart + 1, ParseString, PieceDelimeter)
			If x = PieceNum Then
				intMarkStop = intReturnPos
				Exit For
			Else
				If intReturnPos < 1 Then
					Exit For
				End If
				intNumPieces = intNumPieces + 1
				intMarkStart = intReturnPos
			End If
		Next x


		'Now take the positions found and figure out the most reasonable
		'substring found.
		If intMarkStart < 1 And intMarkStop < 1 Then
			'If no values are defined then either the whole string
			'is being asked for or nothing is being asked for.
			If PieceNum = 1 Then
				Piece = ParseString
				Exit Function
			End If
		ElseIf intMarkStart < 1 And intMarkStop >= 1 Then
			'If starting position is less than 1 and ending
			'position is greater than 1 then from the begining
			'to the end, parse as requested.
			Piece = Left(ParseString, intMarkStop - 1)
		ElseIf intMarkStart >= 1 And intMarkStop < 1 Then
			'If starting position is greater than 1 and
			'ending position is less than 1 then from the
			'end marked to end of string parse off the data.
			If PieceNum > intNumPieces + 1 Then
				Exit Function
			End If
			Piece = Right(ParseString, Len(ParseString) - intMarkStart)
		ElseIf intMarkStart >= 1 And intMarkStop >= 1 Then
			'If both postitions have been found then parse
			'the desired value.
			Piece = Mid(ParseString, intMarkStart + 1, intMarkStop - intMarkStart - 1)
		End If

		Exit Function


PieceErr:
		Resume Next
	End Function
End Module
