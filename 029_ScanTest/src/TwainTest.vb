' Drives a TWAIN interface control from a form: menu items and check boxes write scan settings
' such as pixel type, resolution, margins, duplex and hold-scanner straight into the control, and
' query items report its capabilities in the status bar. The control's events report progress, and
' once InitializationDone fills the source list, picking an entry selects a source. Acquire starts
' a scan, and ScanDone either opens the resulting file or, in marathon mode, arms a timer whose
' Tick waits for the scanner and calls the acquire handler again, repeating the cycle.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class TwainTest
	Inherits System.Windows.Forms.Form
	'**************************************************
	'*** This project displays the use of the twain interface
	'***    control
	'***
	'***    a) Provides the user the ability to choose a datasource
	'***    b) Allows the user to acquire an image
	'***    c) Displays the image in a image viewer
	'***
	'***
	'***
	'***
	'**************************************************
	
	Private Sub UncheckAll()
		' Makes the three pixel-type menu items behave like radio buttons: each click handler sets
		' the control's pixel type, clears all three here, then checks only its own item.
		BW.Checked = False
		Grayscale.Checked = False
		ColorMenu.Checked = False
	End Sub
	
	Private Sub AccuPageBtn_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AccuPageBtn.CheckStateChanged
		' Any state other than Unchecked, Indeterminate included, turns BestBinary on.
		Twain.BestBinary = AccuPageBtn.CheckState <> System.Windows.Forms.CheckState.Unchecked
	End Sub
	
	''' <summary>
	''' Also called directly by MarathonModeTimer_Tick, so a scan started from the menu and one
	''' started by the timer take the same path into Acquire.
	''' </summary>
	Sub AcquireMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AcquireMenu.Click
		' This is it.


        If MarathonMode.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
            If Twain.ADFReady Then
            
            End If
        End If


        'This is it
		Twain.Acquire()
		
	End Sub
	
	Sub BW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BW.Click
		Twain.PixelType = TWAININTERFACELib.enumPixelType.BW
		UncheckAll()
		BW.Checked = True
	End Sub
	
	Sub CanADFDetectPaperMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CanADFDetectPaperMenu.Click
		If Twain.ADFDetectsPaper Then
			StatusBar.Panels.ControlDefault(1).Text = "ADF can detect paper."
		Else
			StatusBar.Panels.ControlDefault(1).Text = "ADF can not detect paper."
		End If
	End Sub
	
	Sub ColorMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ColorMenu.Click
		Twain.PixelType = TWAININTERFACELib.enumPixelType.TrueColor
		UncheckAll()
		ColorMenu.Checked = True
	End Sub
	
	Sub EnableDuplexMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnableDuplexMenu.Click
		' Toggles the check mark first and then passes the new state to the control, so the menu
		' and the control stay in step.
		EnableDuplexMenu.Checked = Not EnableDuplexMenu.Checked
		Twain.EnableDuplex = EnableDuplexMenu.Checked
	End Sub
	
	Private Sub TwainTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Pfad As String
		' GetTempPath returns the folder with a trailing backslash, so appending the name gives a
		' full file path; ScanDone later shows and opens this same name.
		Pfad = System.IO.Path.GetTempPath()
		Twain.FileName = Pfad & "ScanTest.tif"
		' Setting SCLPref's CheckState raises SCLPref_CheckStateChanged, which writes the same
		' value back to the control.
		If Twain.SCLPreferred Then
			SCLPref.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			SCLPref.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		Dim ss As Short
		ss = Twain.SourceCount
		' Panel 2 shows LaunchInfo, the public string from modMain, followed by a space; panel 1
		' carries all the status messages.
		StatusBar.Panels.ControlDefault(2).Text = LaunchInfo & " "
	End Sub
	
	Sub Grayscale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grayscale.Click
		Twain.PixelType = TWAININTERFACELib.enumPixelType.Gray256
		UncheckAll()
		Grayscale.Checked = True
	End Sub
	
	Private Sub HoldScan_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HoldScan.CheckStateChanged
		' Only Unchecked clears HoldScanner; Checked and Indeterminate both set it.
		If HoldScan.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			Twain.HoldScanner = False
		Else
			Twain.HoldScanner = True
		End If
	End Sub
	
	Sub IsADFReadyMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IsADFReadyMenu.Click
		If Twain.ADFReady Then
			StatusBar.Panels.ControlDefault(1).Text = "ADF is ready."
		Else
			StatusBar.Panels.ControlDefault(1).Text = "ADF is not ready."
		End If
	End Sub
	
	Sub IsDuplexSupportedMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IsDuplexSupportedMenu.Click
		If Twain.DuplexSupported Then
			StatusBar.Panels.ControlDefault(1).Text = "Duplex is supported."
		Else
			StatusBar.Panels.ControlDefault(1).Text = "Duplex is not supported."
		End If
	End Sub
	
	Sub IsScannerReadyMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IsScannerReadyMenu.Click
		If Twain.ScannerReady Then
			StatusBar.Panels.ControlDefault(1).Text = "Scanner is ready."
		Else
			StatusBar.Panels.ControlDefault(1).Text = "Scanner is not ready."
		End If
	End Sub
	
	Private Sub List_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List.SelectedIndexChanged
		' List indexes start at 0 while source numbers start at 1: picking the first entry (index
		' 0) selects source 1, and index -1 (no selection) gives 0.
		Twain.SelectedSource = List.SelectedIndex + 1
		' HoldScanner is re-read after switching source so the check box shows the new source's
		' setting; changing the check box here raises HoldScan_CheckStateChanged, which writes
		' that value back.
		If Twain.HoldScanner Then
			HoldScan.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			HoldScan.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		StatusBar.Panels.ControlDefault(1).Text = "Default source = " & CStr(Twain.SelectedSource)
	End Sub
	
	''' <summary>
	''' Counts ScanDone events for the status text and is reset to 0 only when marathon mode is
	''' switched on, so after three earlier scans the first marathon scan reads "Scan 1".
	''' </summary>
	Dim ScanCount As Short
	Private Sub MarathonMode_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MarathonMode.CheckStateChanged
		If MarathonMode.CheckState = System.Windows.Forms.CheckState.Checked Then
			ScanCount = 0
		End If
	End Sub
	
	Private Sub MarathonModeTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MarathonModeTimer.Tick
		' Polls on each tick until the scanner reports ready; the timer is disabled before
		' acquiring so no second scan starts while this one runs, and ScanDone enables it again.
		If Twain.ScannerReady Then
			MarathonModeTimer.Enabled = False
			If Twain.ADFReady Then
				
			End If


			' initiate next scan
			AcquireMenu_Click(AcquireMenu, New System.EventArgs())
			
		End If
	End Sub
	
	Sub PhysicalSizeMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PhysicalSizeMenu.Click
		MsgBox("Scanner size is " & CStr(Twain.PhysicalWidth) & " inches by " & CStr(Twain.PhysicalHeight) & " inches.")
	End Sub
	
	Sub ResolutionMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResolutionMenu.Click
		Dim strRes As Object
		' Str puts a leading space before non-negative numbers, e.g. " 300"; Val skips it and
		' reads only leading digits, so "300 dpi" gives 300 and an empty or non-numeric reply
		' gives 0, while CShort raises an OverflowException above 32767.
		strRes = InputBox("Resolution:", "Twain Test", Str(Twain.Resolution))
		Twain.Resolution = CShort(Val(strRes))
	End Sub
	
	Private Sub SCLPref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SCLPref.CheckStateChanged
		If SCLPref.CheckState = System.Windows.Forms.CheckState.Checked Then
			Twain.SCLPreferred = True
		Else
			Twain.SCLPreferred = False
		End If
	End Sub
	
	Sub SetFrame_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetFrame.Click
		' Copies the four current margins into the dialog, shows it modally, then writes its four
		' fields back to the control after it closes, however it was closed.
		Dim FrameDlg As New FrameForm
		FrameDlg.LM = Twain.LeftMargin
		FrameDlg.TM = Twain.TopMargin
		FrameDlg.RM = Twain.RightMargin
		FrameDlg.BM = Twain.BottomMargin
        FrameDlg.ShowDialog()
		Twain.LeftMargin = FrameDlg.LM
		Twain.TopMargin = FrameDlg.TM
		Twain.RightMargin = FrameDlg.RM
		Twain.BottomMargin = FrameDlg.BM
	End Sub
	
	Sub SetImage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetImage.Click
		Dim strSharp As Object
		' Brightness and contrast are asked for one after the other, each parsed with Val and
		' CShort in the same way as the resolution.
		strSharp = InputBox("Brightness:", "Twain Test", Str(Twain.Brightness))
		Twain.Brightness = CShort(Val(strSharp))
		strSharp = InputBox("Contrast:", "Twain Test", Str(Twain.Contrast))
		Twain.Contrast = CShort(Val(strSharp))
	End Sub
	
	Sub SetRotation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetRotation.Click
		Dim strRot As Object
		' Parsed like the resolution, so "90 degrees" gives 90.
		strRot = InputBox("Rotation:", "Twain Test", Str(Twain.Rotation))
		Twain.Rotation = CShort(Val(strRot))
	End Sub
	
	Sub STIRegister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles STIRegister.Click
		' Any error from the file dialog, CreateObject or the late-bound call jumps to the label
		' at the end, so the handler ends without a message.
		On Error GoTo GetFileError
		If OpenDlgOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		Dim objSTI As Object
		' Late binding under Option Strict Off; the chosen program path is passed as both
		' arguments of RegisterSTILaunch.
		objSTI = CreateObject("TWAINInterface.STIInterface", "")
		objSTI.RegisterSTILaunch(OpenDlgOpen.FileName, OpenDlgOpen.FileName)
GetFileError: 
	End Sub
	
	Sub STIUnregister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles STIUnregister.Click
		On Error GoTo GetFileError
		If OpenDlgOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		Dim objSTI As Object
		objSTI = CreateObject("TWAINInterface.STIInterface", "")
		objSTI.UnregisterSTILaunch(OpenDlgOpen.FileName)
GetFileError: 
	End Sub
	
	Sub StopScan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopScan.Click
		Twain.StopScan()
	End Sub
	
	Private Sub Twain_InitializationDone(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Twain.InitializationDone
		Dim i As Short
		' Sources are numbered from 1 to SourceCount and added in that order, so list index i-1
		' matches source i, the mapping List_SelectedIndexChanged relies on.
		For i = 1 To Twain.SourceCount
			List.Items.Add(Twain.Sources2(i))
		Next 
		StatusBar.Panels.ControlDefault(1).Text = "Default source = " & CStr(Twain.SelectedSource)
		' SelectedSource 0 means no source is selected, so the list selection is cleared;
		' otherwise the matching entry is selected, which raises List_SelectedIndexChanged and
		' writes the same source number back.
		If Twain.SelectedSource = 0 Then
			List.SelectedIndex = -1
		Else
			List.SelectedIndex = Twain.SelectedSource - 1
		End If
	End Sub
	
	Private Sub Twain_ScanCanceled(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Twain.ScanCanceled
		StatusBar.Panels.ControlDefault(1).Text = "Scan Canceled"
	End Sub
	
	Private Sub Twain_ScanDone(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Twain.ScanDone
		ScanCount = ScanCount + 1
		StatusBar.Panels.ControlDefault(1).Text = "Scan " & CStr(ScanCount) & " Done. File name = " & Twain.FileName
		
		If MarathonMode.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ' Outside marathon mode the file is opened with its associated program via
            ' ShellExecute, show command 1 being SW_SHOWNORMAL, with the desktop window as parent.
            ShellExecute(GetDesktopWindow, "Open", Twain.FileName, "", "", 1)
		Else
			' The Interval text is read as milliseconds, e.g. "500" waits half a second before the
			' first readiness check in MarathonModeTimer_Tick.
			MarathonModeTimer.Interval = CInt(Val(Interval.Text))
			MarathonModeTimer.Enabled = True
		End If
	End Sub
	
	Private Sub Twain_ScanFailed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Twain.ScanFailed
		StatusBar.Panels.ControlDefault(1).Text = "Scan Failed"
	End Sub
	
	Private Sub Twain_ScannerButtonPressed(ByVal eventSender As System.Object, ByVal eventArgs As AxTWAININTERFACELib._DTWAINInterfaceEvents_ScannerButtonPressedEvent) Handles Twain.ScannerButtonPressed
		MsgBox("Scanner button " & CStr(eventArgs.launchType) & " pressed.")
	End Sub
	
	Private Sub Twain_ScanPercentDone(ByVal eventSender As System.Object, ByVal eventArgs As AxTWAININTERFACELib._DTWAINInterfaceEvents_ScanPercentDoneEvent) Handles Twain.ScanPercentDone
		StatusBar.Panels.ControlDefault(1).Text = CStr(eventArgs.percentDone) & "% done."
	End Sub
	
	Private Sub Twain_ScanStarted(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Twain.ScanStarted
		StatusBar.Panels.ControlDefault(1).Text = "Scan Started"
	End Sub
	
	Private Sub Twain_TransferReady(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Twain.TransferReady
		StatusBar.Panels.ControlDefault(1).Text = "Another transfer is ready."
	End Sub
	
	''' <summary>
	''' Win32 declarations using the ANSI entry points; GetDesktopWindow supplies the window handle
	''' that ScanDone passes to ShellExecute.
	''' </summary>
	Private Declare Function GetTempPath Lib "kernel32"  Alias "GetTempPathA"(ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
	Private Declare Function GetTempFileName Lib "kernel32"  Alias "GetTempFileNameA"(ByVal lpszPath As String, ByVal lpPrefixString As String, ByVal wUnique As Integer, ByVal lpTempFileName As String) As Integer
	Private Declare Function ShellExecute Lib "shell32.dll"  Alias "ShellExecuteA"(ByVal hwnd As Integer, ByVal lpszOp As String, ByVal lpszFile As String, ByVal lpszParams As String, ByVal lpszDir As String, ByVal FsShowCmd As Integer) As Integer
	Private Declare Function GetDesktopWindow Lib "user32"  () As Integer
End Class
