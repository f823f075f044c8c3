' Edits per-scanner TWAIN override settings, a general debug-scan flag and a reconfigure flag kept
' in the current user's registry. On load, the scanner list is filled and its first entry is
' selected, which fires ScannerSelection_SelectedIndexChanged. That handler reads every override
' for the chosen source into the controls while some of them are disabled, then enables them. Each
' control's change handler writes its value back through TWAIN.SetOverrideValue only while that
' control is enabled. Tri-state combos map list index 0, 1, 2 to stored values -1, 0, 1, where -1
' is the default returned when no override exists.
#Region "Imports statements"

Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports REGISTRYLib

#End Region

Friend Partial Class ScannerConfigFrm
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Source name used as the section for most overrides; it is set from the selected list item.
	''' </summary>
	Dim Scanner As String
	''' <summary>
	''' Source name taken from TWAIN.Sources2; only the IgnoreScanner override is keyed by this one.
	''' </summary>
	Dim Scanner2 As String
	
	Private Sub ADFEnabledCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ADFEnabledCombo.SelectedIndexChanged
		If ADFEnabledCombo.Enabled = True Then
			' Index minus one reverses the +1 applied on load, so index 0 stores -1, index 1
			' stores 0 and index 2 stores 1.
			TWAIN.SetOverrideValue(Scanner, "ADFEnabled", ADFEnabledCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub ADFLoadedCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ADFLoadedCombo.SelectedIndexChanged
		If ADFLoadedCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "ADFLoaded", ADFLoadedCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub ADFReadyCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ADFReadyCombo.SelectedIndexChanged
		If ADFReadyCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "ADFReady", ADFReadyCombo.SelectedIndex - 1)
		End If
		' ADFEnabled and ADFLoaded are editable only when ADFReady is at index 0 (stored -1).
		' Disabling them also stops their handlers from writing. This check runs even when
		' ADFReadyCombo itself is disabled.
		If ADFReadyCombo.SelectedIndex = 0 Then
			ADFEnabledCombo.Enabled = True
			ADFLoadedCombo.Enabled = True
		Else
			ADFEnabledCombo.Enabled = False
			ADFLoadedCombo.Enabled = False
		End If
	End Sub
	
	Private Sub CancelScanCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelScanCombo.SelectedIndexChanged
		If CancelScanCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "SimulateCancel", CancelScanCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub DebugScans_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DebugScans.CheckStateChanged
		' This flag is stored under the "General" section rather than per scanner, and it is
		' written on every change without an Enabled check. The raw CheckState is stored: 0 is
		' unchecked, 1 is checked and 2 is indeterminate.
		TWAIN.SetOverrideValue("General", "DebugScans", DebugScans.CheckState)
	End Sub
	
	Private Sub DeleteTWAINBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteTWAINBtn.Click
		Dim response As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Are you sure you want to delete the TWAIN directory? If you do this, you will need to re-install your scanner drivers.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmation")
		If response = Microsoft.VisualBasic.MsgBoxResult.Yes Then
			' Dir_Renamed.Delete returns True on success, and the message shown reports which
			' outcome occurred.
			If Dir_Renamed.Delete(Dir_Renamed.WindowsDirectory & "\TWAIN_32") = True Then
				MsgBox(Dir_Renamed.WindowsDirectory & "\TWAIN_32 has been deleted.")
			Else
				MsgBox("Unable to delete " & Dir_Renamed.WindowsDirectory & "\TWAIN_32.")
			End If
		End If
	End Sub
	
	Private Sub DuplexSupportedCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DuplexSupportedCombo.SelectedIndexChanged
		If DuplexSupportedCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "DuplexSupported", DuplexSupportedCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub ExitBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitBtn.Click
		Me.Close()
	End Sub
	
	Private Sub ScannerConfigFrm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		DebugScans.CheckState = TWAIN.GetOverrideValue("General", "DebugScans", 0)
		' Selecting the first source inside LoadScanners raises the selection handler, so the
		' controls are filled before the form is shown.
		LoadScanners()
		
		Dim regKey As key
		' If the key cannot be opened or the value cannot be read, control jumps to L0 and the
		' checkbox keeps its designer state.
		On Error GoTo L0
		regKey = Reg.Open(Reg.CU, "Software\DALNELIO\STIApp")
		' Setting CheckState here raises ReconfigureButton_CheckStateChanged, which writes the
		' same value back to the key.
		ReconfigureButton.CheckState = regKey.IntValue("Reconfigure")
L0: 
	End Sub
	
	Private Sub HelpBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpBtn.Click
		Dim frm As New HelpFrm
		frm.ShowDialog()
		frm.Close()
		frm.Dispose()
	End Sub
	
	Private Sub HoldScannerCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HoldScannerCombo.SelectedIndexChanged
		If HoldScannerCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "HoldScanner", HoldScannerCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub IgnoreScannerCheck_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IgnoreScannerCheck.CheckStateChanged
		' Written under Scanner2 without an Enabled check, so the load at the selection handler
		' writes the value it has just read.
		TWAIN.SetOverrideValue(Scanner2, "IgnoreScanner", IgnoreScannerCheck.CheckState)
	End Sub
	
	Private Sub InitADFCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InitADFCombo.SelectedIndexChanged
		If InitADFCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "InitADFEnabled", InitADFCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub InitTimeout_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InitTimeout.SelectedIndexChanged
		If InitTimeout.Enabled = True Then
			' The index maps to timeout seconds: 0 to 3600, 1 to 5, 2 to 10, 3 to 30 and 4 to 60.
			' This table must match the reverse mapping in the selection handler. Any other index
			' writes nothing.
			Select Case InitTimeout.SelectedIndex
				Case 0
					TWAIN.SetOverrideValue(Scanner, "InitializeTimeout", 3600)
				Case 1
					TWAIN.SetOverrideValue(Scanner, "InitializeTimeout", 5)
				Case 2
					TWAIN.SetOverrideValue(Scanner, "InitializeTimeout", 10)
				Case 3
					TWAIN.SetOverrideValue(Scanner, "InitializeTimeout", 30)
				Case 4
					TWAIN.SetOverrideValue(Scanner, "InitializeTimeout", 60)
			End Select
		End If
	End Sub
	
	Private Sub KeepForegroundCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KeepForegroundCombo.SelectedIndexChanged
		If KeepForegroundCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "PreserveForegroundWindow", KeepForegroundCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub NativeScanCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NativeScanCombo.SelectedIndexChanged
		If NativeScanCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "NativeScan", NativeScanCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub PlatenDefaultSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PlatenDefaultSize.CheckedChanged
		' Both radios raise CheckedChanged when the choice flips, so only the radio that became
		' checked writes. The stored value 0 means the default platen size.
		If eventSender.Checked Then
			If PlatenDefaultSize.Enabled = True And PlatenDefaultSize.Checked = True Then
				TWAIN.SetOverrideValue(Scanner, "PlatenSetSize", 0)
			End If
		End If
	End Sub
	
	Private Sub PlatenHeight_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PlatenHeight.TextChanged
		If PlatenHeight.Enabled = True Then
			' Val parses only "." as a decimal point, so the culture's separator is replaced
			' first. The result is stored in tenths: "8,5" in a comma culture becomes "8.5", then
			' 85. Val stops at the first character it cannot read, so text with no leading number
			' stores 0.
			TWAIN.SetOverrideValue(Scanner, "PlatenHeight", CInt(Val(Replace(PlatenHeight.Text, System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")) * 10))
		End If
	End Sub
	
	Private Sub PlatenSetSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PlatenSetSize.CheckedChanged
		If eventSender.Checked Then
			' Both radios are enabled and disabled together, so the enabled state of
			' PlatenDefaultSize gates this handler too.
			If PlatenDefaultSize.Enabled = True And PlatenSetSize.Checked = True Then
				TWAIN.SetOverrideValue(Scanner, "PlatenSetSize", 1)
				' Switching to a set size also pushes the current width and height boxes, so the
				' stored dimensions match what is on screen.
				PlatenWidth_TextChanged(PlatenWidth, New System.EventArgs())
				PlatenHeight_TextChanged(PlatenHeight, New System.EventArgs())
			End If
		End If
	End Sub
	
	Private Sub PlatenWidth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PlatenWidth.TextChanged
		If PlatenWidth.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "PlatenWidth", CInt(Val(Replace(PlatenWidth.Text, System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")) * 10))
		End If
	End Sub
	
	Private Sub ReconfigureButton_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReconfigureButton.CheckStateChanged
		Dim regKey As key
		' Create is used instead of Open so the key exists before the value is written.
		regKey = Reg.Create(Reg.CU, "Software\DALNELIO\STIApp")
		regKey.IntValue("Reconfigure") = ReconfigureButton.CheckState
	End Sub
	
	Private Sub RequireADFCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RequireADFCombo.SelectedIndexChanged
		If RequireADFCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "RequireADFReady", RequireADFCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub ScannerReadyCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ScannerReadyCombo.SelectedIndexChanged
		If ScannerReadyCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "ScannerReady", ScannerReadyCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub ScannerSelection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ScannerSelection.SelectedIndexChanged
		
		Scanner = GetItemString(ScannerSelection, ScannerSelection.SelectedIndex)
		' The list is 0-based while TWAIN sources are numbered from 1, hence the +1.
		Scanner2 = TWAIN.Sources2(ScannerSelection.SelectedIndex + 1)
		
		' These stay disabled while this scanner's values load, so the loads are not written back.
		InitTimeout.Enabled = False
		PlatenDefaultSize.Enabled = False
		PlatenSetSize.Enabled = False
		PlatenWidth.Enabled = False
		PlatenHeight.Enabled = False
		
		' A missing override returns -1, which maps to index 0.
		ScannerReadyCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "ScannerReady", -1) + 1
		InitADFCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "InitADFEnabled", -1) + 1
		ADFReadyCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "ADFReady", -1) + 1
		ADFEnabledCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "ADFEnabled", -1) + 1
		ADFLoadedCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "ADFLoaded", -1) + 1
		RequireADFCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "RequireADFReady", -1) + 1
		ThresholdCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "BrightnessUsesThreshold", -1) + 1
		HoldScannerCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "HoldScanner", -1) + 1
		NativeScanCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "NativeScan", -1) + 1
		CancelScanCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "SimulateCancel", -1) + 1
		DuplexSupportedCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "DuplexSupported", -1) + 1
		SimulateTransferReadyCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "SimulateTransferReady", -1) + 1
		IgnoreScannerCheck.CheckState = TWAIN.GetOverrideValue(Scanner2, "IgnoreScanner", 0)
		KeepForegroundCombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "PreserveForegroundWindow", -1) + 1
		
		' Repeats the rule in the ADFReady handler. Assigning an unchanged SelectedIndex does not
		' raise the event, so the rule would otherwise be skipped.
		If ADFReadyCombo.SelectedIndex = 0 Then
			ADFEnabledCombo.Enabled = True
			ADFLoadedCombo.Enabled = True
		Else
			ADFEnabledCombo.Enabled = False
			ADFLoadedCombo.Enabled = False
		End If
		' With no override the default is 5, which selects index 1. A stored value outside the
		' table leaves the previous selection unchanged.
		Select Case CShort(TWAIN.GetOverrideValue(Scanner, "InitializeTimeout", 5))
			Case 3600
				InitTimeout.SelectedIndex = 0
			Case 5
				InitTimeout.SelectedIndex = 1
			Case 10
				InitTimeout.SelectedIndex = 2
			Case 30
				InitTimeout.SelectedIndex = 3
			Case 60
				InitTimeout.SelectedIndex = 4
		End Select
		
		' The radios are set while disabled so their handlers do not write PlatenSetSize back.
		If TWAIN.GetOverrideValue(Scanner, "PlatenSetSize", 0) = 0 Then
			PlatenDefaultSize.Checked = True
		Else
			PlatenSetSize.Checked = True
		End If
		
		' Values are stored in tenths: the defaults 85 and 110 show as 8.5 and 11. The Double is
		' converted to text in the current culture, whose separator the TextChanged handlers turn
		' back into ".".
		PlatenWidth.Text = TWAIN.GetOverrideValue(Scanner, "PlatenWidth", 85) / 10
		PlatenHeight.Text = TWAIN.GetOverrideValue(Scanner, "PlatenHeight", 110) / 10
		ShowUICombo.SelectedIndex = TWAIN.GetOverrideValue(Scanner, "ShowUI", -1) + 1
		
		' Once every value is loaded, user edits are written again. ADFEnabledCombo and
		' ADFLoadedCombo keep the state chosen by the ADFReady check above.
		ScannerReadyCombo.Enabled = True
		ADFReadyCombo.Enabled = True
		RequireADFCombo.Enabled = True
		ThresholdCombo.Enabled = True
		HoldScannerCombo.Enabled = True
		NativeScanCombo.Enabled = True
		CancelScanCombo.Enabled = True
		DuplexSupportedCombo.Enabled = True
		SimulateTransferReadyCombo.Enabled = True
		InitTimeout.Enabled = True
		KeepForegroundCombo.Enabled = True
		PlatenDefaultSize.Enabled = True
		PlatenSetSize.Enabled = True
		PlatenWidth.Enabled = True
		PlatenHeight.Enabled = True
		ShowUICombo.Enabled = True
		
	End Sub
	
	Private Sub ShowUICombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ShowUICombo.SelectedIndexChanged
		If ShowUICombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "ShowUI", ShowUICombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub SimulateTransferReadyCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SimulateTransferReadyCombo.SelectedIndexChanged
		If SimulateTransferReadyCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "SimulateTransferReady", SimulateTransferReadyCombo.SelectedIndex - 1)
		End If
	End Sub
	
	Private Sub ThresholdCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ThresholdCombo.SelectedIndexChanged
		If ThresholdCombo.Enabled = True Then
			TWAIN.SetOverrideValue(Scanner, "BrightnessUsesThreshold", ThresholdCombo.SelectedIndex - 1)
		End If
	End Sub
	
	
	''' <summary>
	''' Fills the selection list from TWAIN sources 1 through SourceCount. With no sources, nothing
	''' is selected and the per-scanner controls are never loaded.
	''' </summary>
	Private Sub LoadScanners()
		Dim sourceIndex As Short
		
		For sourceIndex = 1 To TWAIN.SourceCount
			ScannerSelection.Items.Add(TWAIN.Sources2(sourceIndex))
		Next 
		
		If TWAIN.SourceCount <> 0 Then
			ScannerSelection.SelectedIndex = 0
		End If
		
	End Sub
End Class
