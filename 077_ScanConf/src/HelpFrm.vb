''' <summary>
''' Shows a help screen that explains, one paragraph per option, what each scanner configuration
''' setting does and what its default, On and Off choices mean. When the form loads, one string is
''' assembled paragraph by paragraph and placed into the HelpText control in a single assignment.
''' The text is fixed, and it does not depend on any saved setting or on which scanner is selected.
''' The OK button only hides the form, so the same instance and its text stay in memory and can be
''' shown again without being rebuilt.
''' </summary>
Friend Class HelpFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load is raised once per form instance, just before it is first shown. OKButton hides the
    ''' form rather than closing it, so showing the same instance again does not run this handler
    ''' again. Any change to the help text is therefore seen only on a new instance of the form.
    ''' </summary>
    Private Sub HelpFrm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim CrLf As String
        ' Chr(13) followed by Chr(10) is a carriage return and a line feed, the standard Windows
        ' line break. Each paragraph below ends with two of them in a row, which leaves one blank
        ' line between paragraphs.
        CrLf = Chr(13) & Chr(10)
        ' The introduction comes first, and each setting is then appended as its own paragraph.
        ' The order of the appends is the order the user reads the settings in, so a new setting's
        ' paragraph should be inserted where it is meant to appear in the list.
        Dim s As String = "This application lets you change settings that control the behavior of your scanner. If you have more than one scanner or camera on your system, first select the scanner whose behavior you want to change. Then, change one of the following settings:" & CrLf & CrLf
        s = s & "Ignore this Scanner: If this box is checked, Welnemex applications will ignore the existance of the scanner. This is useful for devices like digital cameras, which Welnemex applications treat like scanners, but which can cause problems if Welnemex tries to use them." & CrLf & CrLf
        s = s & "Force Scanner Ready: The default is to ask the scanner if it is ready. Some scanners do not handle this properly. Setting this to On means Welnemex will always assume the scanner is ready, and will not ask the scanner. Off means Welnemex will always assume the scanner is not ready (which is not a useful thing for you to set)." & CrLf & CrLf
        s = s & "Initialize ADF: Some scanners start up with their ADFs enabled, some start with them disabled, and some are unpredictable, since they remember their last state.  If this option is set to default, no change is made to the feeder's initial configuration. If this is set to  Initially Disable ADF, the ADF is disabled when the scanner is selected (it can be turned on later when the application scans from the feeder). If set to Initially Enable ADF, the ADF is enabled when the scanner is selected." & CrLf & CrLf
        s = s & "Force ADF Ready: The default is to ask the scanner if the ADF is enabled and has paper, based on the settings of the next two items. Setting this to On means Welnemex will always assume the ADF is enabled and has paper, and will not ask the scanner. Off means Welnemex will always assume the ADF is not enabled." & CrLf & CrLf
        ' This paragraph and the next describe Force ADF Enabled and Force ADF Loaded as usable
        ' only while Force ADF Ready is Default. The text only states that dependency, and nothing
        ' in this form enforces it.
        s = s & "Force ADF Enabled: This choice is available when Force ADF Ready is set to Default. The default is to ask the scanner if the ADF is enabled. The settings On and Off cause Welnemex to assume the ADF is or is not enabled." & CrLf & CrLf
        s = s & "Force ADF Loaded: This choice is available when Force ADF Ready is set to Default. The default is to ask the scanner if the ADF has paper in it. The settings On and Off cause Welnemex to assume the ADF has or does not have paper." & CrLf & CrLf
        s = s & "Require ADF Ready: Some scanners do not have a flatbed; they have only a document feeder. For these scanners, if the ADF is not ready, we do not want to scan. By setting Require ADF Ready to On, Welnemex will only scan from the scanner if the ADF is ready. The default value is Off, so that even when there is no paper in the ADF, Welnemex will scan from the flatbed." & CrLf & CrLf
        s = s & "Brightness Uses Threshold: The default is to adjust a scanner's brightness using its Brightness property. Some scanners don't have that property, and use a Threshold property instead. Setting this to On means Welnemex will use the Threshold property." & CrLf & CrLf
        s = s & "Hold Scanner: Then default is to keep control of the scanner even when no scans are being done. This is generally faster than releasing and reacquiring control for each scan. But some scanners don't work right if they are not released between scans. If your scanner works fine for the first scan, but not the second, try setting Hold Scanner to Never." & CrLf & CrLf
        s = s & "Native Scan: The default is to tell the scanner to put its data into a memory buffer. Turning this On tells the driver to put its data into a memory bitmap. It's a subtle difference, but certain scanner drivers have bugs that are avoided by using this option." & CrLf & CrLf
        s = s & "Canceling Scan: The default is, when you want to cancel a scan, Welnemex tells the scanner driver to cancel the scan. This is a Fast Cancel. Some scanners don't support this correctly. For them, you can set this to Slow Cancel. This means that Welnemex allows the scanner to complete the scan normally, but then Welnemex discards the resulting image." & CrLf & CrLf
        s = s & "Force Duplex Enabled: The default is to ask the scanner if it supports duplex scanning. Setting this to On means Welnemex will always assume the scanner supports duplex, and will not ask the scanner. Off means Welnemex will always assume the scanner does not support duplex." & CrLf & CrLf
        s = s & "Simulate Transfer Ready: Some scanners with ADFs will automatically tell an application when there's more images to scan, and some will not. The default is to assume that the scanner will tell Welnemex when there is more to scan. Turning this On means that the scanner does not tell Welnemex when to scan, and so Welnemex will check the ADF Ready after each scan to determine if another page is available." & CrLf & CrLf
        s = s & "Initialization Timeout: When Welnemex starts up a scanner driver, it gives the driver a certain amount of time to respond. If the driver takes too long, Welnemex assumes it has crashed and that it will never respond. If a driver happens to be slow, you might need to increase the initialization timeout so that Welnemex allows more time before assuming the driver has crashed." & CrLf & CrLf
        s = s & "Keep Welnemex in Foreground: When a scan is running, some TWAIN drivers briefly display a splash screen, then remove it. This can have the effect of stealing keyboard focus from the running application. Welnemex applications address this issue by taking focus back periodically during a scan. This can be helpful to users who don't want the Welnemex application to lose focus during a scan, but annoying to users who want to run a different application while scanning. If your scanner does not steal focus or you want the option of using a different application while scanning, set this option to Never." & CrLf & CrLf
        s = s & "Platen Size: By default, Welnemex asks the scanner driver for the size of its platen. Some scanners don't handle this properly. By setting the platen size here, you prevent Welnemex from asking the driver for the platen size, and you provide a size of your choosing." & CrLf & CrLf
        s = s & "Show UI: By default, the scanner driver's user interface is suppressed and Welnemex provides its own user interface for scanning. Some scanner drivers do not handle this well. By setting this to Show UI, you allow the scanner driver's user interface to be displayed, and you control scanning from there. Be warned that the scanner driver's UI might not be very accessible." & CrLf & CrLf
        s = s & "Reconfigure Next Scanner Button: Normally, the first time you press a scanner button, the Welnemex application asks you what function you want the button to perform. It does not ask again the next time you press the button. However, if you turn this option on, the next time you press a scanner button, you will be given the choice of what function it should perform, and you can redefine its meaning." & CrLf & CrLf
        ' The log file path appears here as literal text. If the path the logging code uses ever
        ' changes, this sentence has to be edited by hand to match.
        s = s & "Debug Scans: Turning this on causes a log file to be created when a scan is done. This log file might help Welnemex engineers to troubleshoot scanner problems. The log file is My Documents\TWAINInterface.log." & CrLf & CrLf
        ' The final paragraph also ends with a doubled line break, so the assembled text finishes
        ' with a trailing empty line. Nothing trims it before display.
        s = s & "Delete TWAIN: This deletes the TWAIN_32 subdirectory of the Windows directory. If you do this, you will need to re-install your TWAIN drivers." & CrLf & CrLf
        ' The Text property is set once, after the whole string is built. This replaces whatever
        ' text the control held before and updates the control a single time rather than after
        ' every append.
        HelpText.Text = s
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Hide leaves the form undisposed, so the code that showed it keeps a usable instance and
        ' can show it again. If the form was opened with ShowDialog, hiding it also ends the modal
        ' loop and returns control to the caller.
        Me.Hide()
    End Sub
End Class
