Option Strict On
Option Explicit On


Imports Microsoft.Win32


Public Module modUpgrade
	Private Const SOFTWARE_DALNELIO_KEY As String = "SOFTWARE\DALNELIO"
	Private Const K3000_PRODUCT_KEY As String = "1403"
	' Flags for products
	Private Const PROD_DEMO As Short = 1
	Private Const PROD_READ As Short = 2
	Private Const PROD_COLOR As Short = 3
	Private Const PROD_NET As Short = 4
	Private Const PROD_WEB As Short = 5
	Private Const PROD_USB As Short = 6
	Private Const PROD_V14FLEX As Short = 7
	' Flags for values to guess when looking for license keys in MSI files
	Private Const DEMO_POSITIVE As Integer = 13579135
	Private Const DEMO_NEGATIVE As Integer = 24680246
	Private Const READ_POSITIVE As Integer = 12457801
	Private Const READ_NEGATIVE As Integer = 23568912
	Private Const COLOR_POSITIVE As Integer = 34561234
	Private Const COLOR_NEGATIVE As Integer = 45672345
	Private Const NET_POSITIVE As Integer = 80246802 'Networking is no longer supported
	Private Const NET_NEGATIVE As Integer = 91357913
	Private Const WEB_POSITIVE As Integer = 42082086
	Private Const WEB_NEGATIVE As Integer = 53193197
	Private Const USB_POSITIVE As Integer = 26048260 'USB hardware key no longer supported
	Private Const USB_NEGATIVE As Integer = 15937159
	Private Const V14FLEX_POSITIVE As Integer = 14703692
	Private Const V14FLEX_NEGATIVE As Integer = 96307418
	' Flags for keys to look for in the License registry key
	Private Const DEMO_KEY As String = "EnvironUse"
	Private Const READ_KEY As String = "EnvironLog"
	Private Const COLOR_KEY As String = "EnvironMap"
	Private Const NET_CLIENT_KEY As String = "EnvironNode"
	Private Const WEB_KEY As String = "EnvironSet"
	Private Const USB_KEY As String = "EnvironKey"
	Private Const V14FLEX_KEY As String = "EnvironVBLM"
	Private Const hklm As String = "HKEY_LOCAL_MACHINE"
	Private Sub StampNonDemo()
		On Error Resume Next
		'This is the license for Welnemex 3000 version 14.0
		Dim sKeyName As String = hklm & "\" & SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY
		Registry.SetValue(sKeyName, "dv", 672744326, RegistryValueKind.DWord)
	End Sub
	Private Sub AllowModernUI()
		On Error Resume Next
        Dim sKeyName As String = hklm & "\SOFTWARE\DALNELIO\Welnemex 3000\Installed"
		Registry.SetValue(sKeyName, "NewUiIsAvailable", 1, RegistryValueKind.DWord)
	End Sub
	Public Function EncryptValue(ByVal nValue As Integer) As Integer
		On Error Resume Next
		' Encrypt a value where we look in the registry
		' except that we XOR using the install date/time of the software
		' Value to return
		Dim nRet As Integer
		Dim sVal As String
		' Parse string vars
		Dim sDate As String
		Dim Month As String
		Dim Day As String
		Dim tmp As String
		Dim Hour As String
		Dim Minute As String
		Dim Seconds As String
		' Look up the 64 bit number
		sVal = GetRegistrySettingQuiet("Software\DALNELIO", "InstallDateTime", "1225453015")
		' Get the first part of the string
		sDate = Piece(sVal, " ", 1)
		Month = Piece(sDate, "/", 1)
		Day = Piece(sDate, "/", 2)
		' Get the second part of the string
		tmp = Piece(sVal, " ", 2)
		Hour = Piece(tmp, ":", 1)
		Minute = Piece(tmp, ":", 2)
		Seconds = Piece(tmp, ":", 3)
		sVal = Month + Day + Seconds + Minute + Hour
		nRet = CInt(sVal)
		Return nRet Xor nValue
	End Function
	Public Function Piece(ByVal ParseString As String, ByRef PieceDelimeter As String, ByRef PieceNum As Integer) As String
		On Error GoTo TheErrorHandler
		Dim iLastDelim, iCurrentDelim, iNextDelim, iDelimCount, i As Integer
		Piece = ""
		iLastDelim = 0
		iNextDelim = 0
		iDelimCount = 0
		For i = 1 To PieceNum
			iCurrentDelim = InStr(iLastDelim + 1, ParseString, PieceDelimeter, CompareMethod.Binary)
			If i = PieceNum Then
				iNextDelim = iCurrentDelim
				Exit For
			ElseIf iCurrentDelim < 1 Then
				Exit For
			Else
				iDelimCount = iDelimCount + 1
				iLastDelim = iCurrentDelim
			End If
		Next i
		If iLastDelim < 1 And iNextDelim < 1 Then
			' Only one piece of information
			If PieceNum = 1 Then
				Piece = ParseString
			End If
			Exit Function
		ElseIf iLastDelim < 1 And iNextDelim >= 1 Then
			'First piece of information in a string with more than one piece
			Piece = Left$(ParseString, iNextDelim - 1)
		ElseIf iLastDelim >= 1 And iNextDelim < 1 Then
			If PieceNum > iDelimCount + 1 Then
				Exit Function
			End If
			'Last piece in a string
			Piece = Right$(ParseString, Len(ParseString) - iLastDelim)
		ElseIf iLastDelim >= 1 And iNextDelim >= 1 Then
			'Middle peice in a string with more than two pieces
			Piece = Mid$(ParseString, iLastDelim + 1, iNextDelim - iLastDelim - 1)
		End If
		Exit Function
TheErrorHandler:
		Resume Next
	End Function
	Public Function RegistrySaysDemoVersion() As Boolean
		On Error Resume Next
		' True means yes, we are in demo mode
		Dim bRet As Boolean = True
		If CDbl(GetRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, DEMO_KEY, EncryptValue(DEMO_POSITIVE))) = EncryptValue(DEMO_NEGATIVE) Then
			bRet = False
		End If
		Return bRet
	End Function
	Public Function RegistrySaysNetworkClient() As Boolean
		On Error Resume Next
		Return CDbl(GetRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, NET_CLIENT_KEY, EncryptValue(NET_NEGATIVE))) = EncryptValue(NET_POSITIVE)
	End Function
	Public Function RegistrySaysWebClient() As Boolean
		On Error Resume Next
		Return CDbl(GetRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, WEB_KEY, EncryptValue(WEB_NEGATIVE))) = EncryptValue(WEB_POSITIVE)
	End Function
	Public Function RegistrySaysUSBClient() As Boolean
		On Error Resume Next
		Return CDbl(GetRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, USB_KEY, EncryptValue(USB_NEGATIVE))) = EncryptValue(USB_POSITIVE)
	End Function
	Public Function RegistrySaysV14FlexClient() As Boolean
		On Error Resume Next
		Return CDbl(GetRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, V14FLEX_KEY, EncryptValue(V14FLEX_NEGATIVE))) = EncryptValue(V14FLEX_POSITIVE)
	End Function
	Public Function RegistrySaysRead() As Boolean
		On Error Resume Next
		Return CDbl(GetRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, READ_KEY, EncryptValue(READ_NEGATIVE))) = EncryptValue(READ_POSITIVE)
	End Function
	Public Function RegistrySaysColor() As Boolean
		On Error Resume Next
		Return CDbl(GetRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, COLOR_KEY, EncryptValue(COLOR_NEGATIVE))) = EncryptValue(COLOR_POSITIVE)
	End Function
	Private Sub SetProductControlKey(ByVal nKeyID As Short, ByVal nKeyEnabled As Boolean)
		On Error Resume Next
		Select Case nKeyID
			Case PROD_DEMO
				If nKeyEnabled Then
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, DEMO_KEY, CStr(EncryptValue(DEMO_POSITIVE)))
				Else
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, DEMO_KEY, CStr(EncryptValue(DEMO_NEGATIVE)))
				End If
			Case PROD_READ
				If nKeyEnabled Then
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, READ_KEY, CStr(EncryptValue(READ_POSITIVE)))
				Else
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, READ_KEY, CStr(EncryptValue(READ_NEGATIVE)))
				End If
			Case PROD_COLOR
				If nKeyEnabled Then
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, COLOR_KEY, CStr(EncryptValue(COLOR_POSITIVE)))
				Else
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, COLOR_KEY, CStr(EncryptValue(COLOR_NEGATIVE)))
				End If
			Case PROD_NET
				If nKeyEnabled Then
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, NET_CLIENT_KEY, CStr(EncryptValue(NET_POSITIVE)))
				Else
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, NET_CLIENT_KEY, CStr(EncryptValue(NET_NEGATIVE)))
				End If
			Case PROD_WEB
				If nKeyEnabled Then
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, WEB_KEY, CStr(EncryptValue(WEB_POSITIVE)))
				Else
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, WEB_KEY, CStr(EncryptValue(WEB_NEGATIVE)))
				End If
			Case PROD_USB
				If nKeyEnabled Then
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, USB_KEY, CStr(EncryptValue(USB_POSITIVE)))
				Else
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, USB_KEY, CStr(EncryptValue(USB_NEGATIVE)))
				End If
			Case PROD_V14FLEX
				If nKeyEnabled Then
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, V14FLEX_KEY, CStr(EncryptValue(V14FLEX_POSITIVE)))
				Else
					SaveRegistrySettingQuiet(SOFTWARE_DALNELIO_KEY & "\" & K3000_PRODUCT_KEY, V14FLEX_KEY, CStr(EncryptValue(V14FLEX_NEGATIVE)))
				End If
		End Select
	End Sub

	
    Public Function GetRegistrySettingQuiet(KeyLocation As String, valueName As String, Optional ByVal DefaultValue As Object = Nothing) As String
        On Error GoTo TheErrorHandler1
        Dim result As String
        Dim regKey = hklm & "\" & KeyLocation
        result = CStr(Registry.GetValue(regKey, valueName, DefaultValue))
        GetRegistrySettingQuiet = result
        Exit Function
TheErrorHandler1:
        On Error Resume Next

        If Not IsNothing(DefaultValue) Then
            Return CStr(DefaultValue)
        End If
        Return ""
    End Function
    Public Function SaveRegistrySettingQuiet(KeyLocation As String, valueName As String, valueValue As String) As Boolean

        On Error GoTo TheErrorHandler1
        Dim regKey = hklm & "\" & KeyLocation
        Registry.SetValue(regKey, valueName, valueValue, RegistryValueKind.String)
        Return True

TheErrorHandler1:
        Return False
    End Function

    Public Function FormatProductVersion(ByVal major As String, ByVal minor As String, Optional isTrial As Boolean = False) As String
        Dim prefix As String = String.Empty

        If isTrial Then
            prefix = "Trial "
        End If
        Return $"{prefix}{major}.{minor}"
    End Function

    Public Function GetLanguageAbbreviation(ByVal patchType As String) As String
        Dim languageAbbr As String = String.Empty

        Select Case patchType  'whenever adding a new language, need to do so here as well

            Case "Dutch"
                languageAbbr = "NL"

            Case "French"
                languageAbbr = "FR"
        End Select

        Return languageAbbr

    End Function

End Module
