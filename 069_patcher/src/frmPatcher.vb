' Runs a one-shot product update from a form and reports its progress in a status text box. The
' first Activated event calls DoPatch, which works in this order: resolve the install folders,
' reject a mismatched installed version, stop the taskbar helper, copy files by patch language,
' reconfigure the read-the-web helper, copy shared components, register COM servers, and then
' finish on reboot, failure or success. MyCopyFile does every copy and sets the shared flags
' boolFailure and boolRebootNeeded, which DoPatch reads at the end to choose its outcome. Every
' step reports through LogAction, which writes to the log file and to the form. An update logger
' records the start, extra details and the final result under one update name.
Imports PatcherCommon

Friend Class frmPatcher
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When True, the exit paths call Close before End; DoPatch sets it to False at start.
    ''' </summary>
    Dim boolAutoExit As Boolean
    Dim WinSysDir As String
    Dim WinDir As String
    ''' <summary>
    ''' Set by MyCopyFile when a copy ends in an error; DoPatch checks it after all copies and
    ''' registrations to take the failure path.
    ''' </summary>
    Dim boolFailure As Boolean
    ''' <summary>
    ''' Set by MyCopyFile when a locked target was staged under another name; DoPatch checks it
    ''' first at the end to offer a restart.
    ''' </summary>
    Dim boolRebootNeeded As Boolean
    Dim boolAsmOtherChecked As Boolean
    Dim boolAsmOther As Boolean
    Dim strAsmDirOther As String
    ''' <summary>
    ''' Filled from RegistrySaysWebClient during DoPatch and reset to False at the start of each
    ''' run.
    ''' </summary>
    Dim boolIsWebClient As Boolean
    ''' <summary>
    ''' Guards against a second run, because Activated fires again every time the form regains
    ''' focus, including focus changes caused by the DoEvents calls in LogAction.
    ''' </summary>
    Dim m_bHasDoPatchStarted As Boolean = False

    Public PatcherPath As String ' the path where this patcher is running from
    ''' <summary>
    ''' Compared with "-k3" at the end of DoPatch; that value, or LaunchK3AfterPatch returning True,
    ''' makes the patcher start the main program again with "-patch".
    ''' </summary>
    Public cmdLine As String
    ''' <summary>
    ''' When True, no message boxes appear: version mismatches and errors are only logged, and the
    ''' reboot question is answered Yes automatically.
    ''' </summary>
    Public SilentUpdate As Boolean
    ''' <summary>
    ''' Chooses the copy branches in DoPatch: "Dutch", "French" and "German" share one branch,
    ''' "Standard" has its own, and any other value skips both language branches.
    ''' </summary>
    Public PatchType As String
    ''' <summary>
    ''' Joined with the patch version to form the patcher file name, so a prefix "P" gives
    ''' "P16.13.exe".
    ''' </summary>
    Public SfxFilenamePrefix As String

    ''' <summary>
    ''' These ANSI calls fill a caller-supplied string buffer and return how many characters they
    ''' wrote; DoPatch keeps only that many with Strings.Left.
    ''' </summary>
    Private Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal Path As String, ByVal cbBytes As Integer) As Integer

    Private Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal Path As String, ByVal cbBytes As Integer) As Integer

    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Used with GetModuleHandle to test whether IsWow64Process exists before calling it, because
    ''' declaring a function does not prove the running kernel exports it.
    ''' </summary>
    Private Declare Function GetProcAddress Lib "kernel32" (ByVal hModule As Integer, ByVal lpProcName As String) As Integer

    Private Declare Function GetModuleHandle Lib "kernel32" Alias "GetModuleHandleA" (ByVal lpModuleName As String) As Integer

    Private Declare Function GetCurrentProcess Lib "kernel32" () As Integer

    ''' <summary>
    ''' The second argument is ByRef and receives the result; the return value is ignored by
    ''' IsHost64Bit.
    ''' </summary>
    Private Declare Function IsWow64Process Lib "kernel32" (ByVal hProc As Integer, ByRef bWow64Process As Boolean) As Integer

    ''' <summary>
    ''' File names that DoPatch joins with the read-the-web folder, next to the helper executable
    ''' that it runs.
    ''' </summary>
    Private Const CHROME_READ_THE_WEB_JSON_FILE As String = "com.belvitra.k3000.readtheweb.chrome.json"
    Private Const FIREFOX_READ_THE_WEB_JSON_FILE As String = "com.belvitra.k3000.readtheweb.firefox.json"

    ''' <summary>
    ''' End terminates the whole process whatever boolAutoExit is, so Close only runs first when
    ''' that flag is set.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_OK.Click
        If boolAutoExit Then
            Me.Close()
        End If
        End
    End Sub

    ''' <summary>
    ''' Runs the patch on the UI thread once the form is active, so the status text box is visible
    ''' while files are copied.
    ''' </summary>
    Private Sub frmPatcher_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If m_bHasDoPatchStarted = False Then
            m_bHasDoPatchStarted = True
            Call DoPatch()
        End If

    End Sub

    ''' <summary>
    ''' Maps PatchType to the language folder of the program's assets: "German" gives "German",
    ''' while "Standard" or an unlisted value such as "Spanish" gives "English".
    ''' </summary>
    Private Function GetLocalizedAssetsShortFolder() As String
        Dim LocalizedAssetFolder As String = String.Empty

        Select Case PatchType
            Case "Dutch"
                LocalizedAssetFolder = "Dutch"
            Case "Standard"
                LocalizedAssetFolder = "English"
            Case "French"
                LocalizedAssetFolder = "French"
            Case "German"
                LocalizedAssetFolder = "German"
            Case Else
                LocalizedAssetFolder = "English"
        End Select

        Return LocalizedAssetFolder
    End Function

    ''' <summary>
    ''' Builds the edition text for the update logger. The web-client test runs after the network
    ''' test, so it wins when both registry checks are True. Any PatchType other than "Standard"
    ''' gets a fixed prefix word, so "French" with a network client gives that word followed by "
    ''' Network".
    ''' </summary>
    Private Function GetProductEdition() As String
        Dim Edition As String = "StandAlone"
        If RegistrySaysNetworkClient() = True Then
            Edition = "Network"
        End If
        If RegistrySaysWebClient() = True Then
            Edition = "Web License"
        End If
        If Not PatchType.Equals("Standard") Then
            Edition = String.Format("Zalvarix {0}", Edition)
        End If

        Return Edition

    End Function

    ''' <summary>
    ''' Returns the hardware address of the first adapter in enumeration order that is not PPP,
    ''' loopback or tunnel and has a usable address. It returns an empty string when no adapter
    ''' qualifies or when enumeration throws.
    ''' </summary>
    Private Function GetMacAddress() As String
        Try
            Dim networkInterfaces As System.Net.NetworkInformation.NetworkInterface() = _
              System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            Dim elem As System.Net.NetworkInformation.NetworkInterface
            Dim macAddress As String = String.Empty

            ' gets the first physical interface. avoid tunnel and loopback
            For Each elem In networkInterfaces
                Select Case elem.NetworkInterfaceType
                    Case System.Net.NetworkInformation.NetworkInterfaceType.Ppp, _
                         System.Net.NetworkInformation.NetworkInterfaceType.Loopback, _
                         System.Net.NetworkInformation.NetworkInterfaceType.Tunnel
                        Continue For
                End Select
                ' An empty address and one fixed address value are both treated as unusable, so
                ' the loop goes on to the next adapter.
                If (elem.GetPhysicalAddress.ToString() <> String.Empty) And _
                    (elem.GetPhysicalAddress.ToString() <> "00000000000000E0") Then
                    macAddress = elem.GetPhysicalAddress.ToString()
                    Exit For
                End If
            Next

            Return macAddress
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Private Function GetProductSerialNumber() As String
        Dim ProductSerialNumber As String = String.Empty

        Try
            ' Despite the variable name, this is the all-users Documents folder, which is where
            ' the settings file is looked for.
            Dim AllUsersRoamingAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments)
            Dim K3CommonSettingsPath As String = IO.Path.Combine(AllUsersRoamingAppData, "DALNELIO\K3000CommonSettings.k3s")
            Dim K3CommonSettingsIniFile As IniFileIO.IniFileIO = New IniFileIO.IniFileIO
            K3CommonSettingsIniFile.IniFileName = K3CommonSettingsPath
            Dim CustomerServiceCode As String = K3CommonSettingsIniFile.GetProfileItem("Installed", "CustomerServiceCode")

            ' An INI entry that is missing or has fewer than two dashes gives an empty string
            ' here, which triggers the fallback below.
            ProductSerialNumber = UnobfuscateSerialNumber(CustomerServiceCode)
        Catch ex As IO.FileNotFoundException
        End Try

        ' if unable to get Welnemex 3000 CSC, fall back to this information from the Computer Name entry and IP address
        Try
            If String.IsNullOrEmpty(ProductSerialNumber) Then
                Dim macAddress As String = GetMacAddress()
                Dim hostName As String = System.Net.Dns.GetHostName()
                ' With no usable adapter address, the host name takes the place of the address in
                ' the fallback identifier.
                If String.IsNullOrEmpty(macAddress) Then
                    macAddress = hostName
                End If

                If Not String.IsNullOrEmpty(hostName) Then
                    ' Takes the first address that DNS returns for this host, which may be IPv4 or
                    ' IPv6. An empty address list throws, is caught below, and leaves the result
                    ' empty.
                    Dim ipAddress As String = System.Net.Dns.GetHostEntry(hostName).AddressList(0).ToString()

                    ProductSerialNumber = String.Format("{0}|{1}|{2}", Environment.UserName, ipAddress, macAddress)
                End If
            End If
        Catch ex As Exception
        End Try

        Return ProductSerialNumber
    End Function

    ''' <summary>
    ''' Reports the primary monitor's full bounds, for example "1920x1080", for the update log.
    ''' </summary>
    Private Function GetScreenResolution() As String
        Dim width As Integer = Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Dim height As Integer = Windows.Forms.Screen.PrimaryScreen.Bounds.Height

        Return String.Format("{0}x{1}", width, height)
    End Function

    ''' <summary>
    ''' Keeps the text before the first dash and after the second dash, drops the part between them,
    ''' and adds "SN ". For example, "ABC-XYZ-123-456" has dashes at 3 and 7 and gives "SN
    ''' ABC123-456". Null, empty, or input with fewer than two dashes returns an empty string.
    ''' </summary>
    Private Function UnobfuscateSerialNumber(ByVal serialNumber As String) As String
        If String.IsNullOrEmpty(serialNumber) Then
            Return String.Empty
        End If

        Dim firstDash As Integer = serialNumber.IndexOf("-")
        If firstDash = -1 Then
            Return String.Empty
        End If

        Dim secondDash As Integer = serialNumber.IndexOf("-", firstDash + 1)
        If secondDash = -1 Then
            Return String.Empty
        End If

        Return String.Format("SN {0}{1}", serialNumber.Substring(0, firstDash), serialNumber.Substring(secondDash + 1))
    End Function

    ''' <summary>
    ''' Runs the whole update. Any runtime error while On Error GoTo err_handler is active jumps to
    ''' the handler at the end, which records the failure and closes the form; the steps that
    ''' already ran are not undone.
    ''' </summary>
    Public Sub DoPatch()

        m_bHasDoPatchStarted = True
        On Error GoTo err_handler
        lbl_OneLineStatus.Text = "Executing patch..."
        boolAutoExit = False
        boolFailure = False
        Dim frSysDir As String
        Dim frFontDir As String
        Dim frK3000Dir As String
        Dim frAppsDir As String
        Dim frCnvtrDir As String
        Dim frAsmsDir As String
        Dim frCommonDir As String
        Dim frDocDir As String
        Dim frRegSourceDir As String
        Dim WindirLen As Integer
        Dim strpatcherFilename As String
        Dim boolRegistered As Boolean = False
        Dim boolKeepCompletedPatch As Boolean = True
        boolIsWebClient = False
        ' A shared flag that enables file logging; err_handler also only reports when it is True.
        boolLogInFile = True
        Dim strpatchver As String
        Dim strwin As String
        Dim GoogleDriveDir As String
        Dim strBrainstormTemplatesDir As String
        Dim strBrainstormTemplatesForTeachersDir As String
        Dim strDraftTemplatesDir As String
        Dim strDraftTemplatesForTeachersDir As String
        Dim strCommonAppData As String
        Dim localizedImagesDir As String
        Dim strAssetsTips As String
        Dim ReadTheWebDir As String
        Dim AllUsersRoamingAppData As String
        Dim LogFileName As String
        Dim SwitchUILanguageDir As String
        Dim vBibliographyFormatFilesTargetDir As String
        Dim JSONChromeFile As String
        Dim JSONFirefoxFile As String
        Dim LocalHostExe As String
        ' Logging starts at a fixed file on C: because the install folder is not known yet; it
        ' moves to the install folder once that folder is resolved below.
        Dim strLogPathFile As String = "C:\DALNELIO Patch Log.txt"
        SelectLogFileName(strLogPathFile)
        patcher.GetPatchControlMutex()

        'get the "patcher directory", the directory that this executable is running from.  
        'Going forward, all references are relative to the patchers location so that this package is portable to any drive.
        PatcherPath = System.AppDomain.CurrentDomain.BaseDirectory

        'get Windows System Directory, the general location for shared DLL's
        frSysDir = Space(256)
        ' The 256-space buffer receives the path; Left keeps only the returned length. If the call
        ' fails and returns 0, WinSysDir becomes empty.
        WindirLen = GetSystemDirectory(frSysDir, Len(frSysDir))
        WinSysDir = Strings.Left(frSysDir, WindirLen)

        'get the Windows Directory, the general location for shared INI files
        WindirLen = GetWindowsDirectory(frSysDir, Len(frSysDir))
        ' The same buffer is reused, and Left with the new length cuts off any characters left
        ' over from the system directory call.
        WinDir = Strings.Left(frSysDir, WindirLen)

        frFontDir = IO.Path.Combine(WinDir, "Fonts")

        frDocDir = GetDocDir()

        'the directory of the first-level Welnemex 3000 directory, needs an absolute path
        frK3000Dir = GetProgDir("K3000")

        ' the path of welnemex's "Common" folder as this name may vary in different languages
        frCommonDir = GetCommonDir(frK3000Dir)

        ' Diags sits next to the program folder rather than inside it; for a program folder
        ' "C:\P\App" this gives "C:\P\Diags".
        frRegSourceDir = IO.Path.Combine(IO.Path.GetDirectoryName(frK3000Dir), "Diags")
        'the app dll's directory
        frAppsDir = IO.Path.Combine(frK3000Dir, "Apps")

        'the converters directory
        frCnvtrDir = IO.Path.Combine(frCommonDir, "Converters")

        'the ASM directory
        frAsmsDir = IO.Path.Combine(frK3000Dir, "Asms")

        'Google Drive folder
        GoogleDriveDir = IO.Path.Combine(frK3000Dir, "GoogleDrive")

        'Templates dirs
        strBrainstormTemplatesDir = IO.Path.Combine(GetWritingTemplatesDir(), "Brainstorm Templates")

        ' The teachers' folders are nested inside their parent template folders, not placed beside
        ' them.
        strBrainstormTemplatesForTeachersDir = IO.Path.Combine(strBrainstormTemplatesDir, "Brainstorm Templates for Teachers")

        strDraftTemplatesDir = IO.Path.Combine(GetWritingTemplatesDir(), "Draft Templates")
        strDraftTemplatesForTeachersDir = IO.Path.Combine(strDraftTemplatesDir, "Draft Templates for Teachers")


        'common application data folder of Welnemex 3000
        strCommonAppData = IO.Path.Combine(GetCommonAppDataFolder(), "DALNELIO\Welnemex 3000")

        'the localized assets folder and its tips folder
        localizedImagesDir = IO.Path.Combine(frK3000Dir, GetLocalizedAssetsShortFolder())
        ' The Standard branch creates both this folder and the localized folder before copying
        ' into them, because MyCopyFile does not create folders.
        strAssetsTips = IO.Path.Combine(localizedImagesDir, "Tips")

        'the read the web directory used to hold local Read The Web host and installation files
        ReadTheWebDir = IO.Path.Combine(frK3000Dir, "ReadTheWeb")

        'get the all users roaming application folder (this will be used in multiple spots below)
        AllUsersRoamingAppData = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "DALNELIO\Welnemex 3000\Patches")

        boolIsWebClient = RegistrySaysWebClient()

        SwitchUILanguageDir = GetProgDir("SwitchUILanguage")

        'log filename path update on welnemex 3000 folder
        LogFileName = IO.Path.Combine(frK3000Dir, "DALNELIO Patch Log.txt")

        ' From here on, log entries go to the install folder; anything logged before this went to
        ' the fixed file set above.
        SelectLogFileName(LogFileName)
        Call LogAction("Patcher.exe is located in " & PatcherPath & ".")
        Dim CurrentDirectory As String = FileIO.FileSystem.CurrentDirectory
        Call LogAction(String.Format("Current Directory is {0}.", CurrentDirectory))
        ' The copies below use relative source paths such as "Dutch\K3000Msg.txt" and
        ' "ReadTheWeb", which resolve against the current directory, so it is moved to the
        ' patcher's own folder first.
        If (Not PatcherPath.Equals(CurrentDirectory, StringComparison.CurrentCultureIgnoreCase)) Then
            FileIO.FileSystem.CurrentDirectory = PatcherPath
            Call LogAction(String.Format("Changed Current Directory to {0}.", PatcherPath))
        End If

        Dim intVMajor As Integer
        Dim intVMinor As Integer
        Dim intBuild As Integer
        Dim intPatchMajor As Integer
        Dim intPatchMinor As Integer
        'get the version of Welnemex 3000
        'if the major version is not exactly the patch's major version or the minor version is greater
        'than the patch's minor version, we need to exit here...
        strpatchver = "16.13"
        ' The patcher's own file name, for example "P16.13.exe" for the prefix "P"; it is used to
        ' find and keep the completed package.
        strpatcherFilename = String.Format("{0}{1}.exe", SfxFilenamePrefix, strpatchver)

        intPatchMajor = 16
        intPatchMinor = 13

        ' The check only runs when GetVNum can read the installed executable's version; if that
        ' read fails, the patch goes ahead. With patch 16.13, an install of 16.10 passes, while
        ' 16.14 and 15.20 are both rejected.
        If GetVNum(IO.Path.Combine(frK3000Dir, "Welnemex 3000.exe"), intVMajor, intVMinor, intBuild) Then
            If Not (intVMajor = intPatchMajor) Or (intVMinor > intPatchMinor) Then
                strwin = String.Format("This update should only be installed on a system containing Welnemex 3000, version {0}.", intPatchMajor)
                If Not SilentUpdate Then
                    MsgBox(strwin)
                Else
                    Call LogAction(String.Format("Silent Install: {0}", strwin))
                End If
                ' End stops the process at once, skipping err_handler, the update logger and all
                ' later steps.
                If boolAutoExit Then
                    Me.Close()
                End If
                End
            End If
        End If


        Dim boolDemoVersion As Boolean = RegistrySaysDemoVersion()

        boolRegistered = False

        ' The band DLL is unregistered here, before the taskbar is stopped and any file is copied;
        ' RegOcx registers it again near the end, after the new copy is in place. UnregOcx does
        ' nothing if the file is absent.
        UnregOcx(IO.Path.Combine(frAppsDir, "DALNELIOBand.dll"))
        ' Stops the taskbar helper before its executable and the Apps folder files are replaced.
        StopDALNELIOTaskBar(frK3000Dir)

        Call LogAction("Installing " & SfxFilenamePrefix & strpatchver & _
            ", build " & "443" & _
            " - which brings " & PatchType & " Welnemex 3000 to version " & strpatchver & ".")

        ' SetUpdateStart returns the update name that keys every later logger call. The installed
        ' version passed here is whatever GetVNum left in the integers, which is 0 if they were
        ' never set.
        Dim KClientLogger As KClientUpdateLogger.ClientUpdateLogger = New KClientUpdateLogger.ClientUpdateLogger(IO.Path.Combine(frK3000Dir, "DALNELIOPatchUpdate.dat"), IO.Path.Combine(frK3000Dir, "DALNELIO Patch Update Log.txt"))
        Dim updateName As String = KClientLogger.SetUpdateStart("K3000" & GetLanguageAbbreviation(PatchType), GetProductEdition(), FormatProductVersion(intVMajor.ToString, intVMinor.ToString, boolDemoVersion), GetProductSerialNumber())
        ' Extra details are attached to the same update name before any file is touched.
        KClientLogger.SetAdditionalInformation(updateName, String.Format("screen resolution:{0}", GetScreenResolution()))

        ' All three localized patch types copy the Dutch, French and English message, layout and
        ' help files alike; only the tip lists depend on the exact language.
        Select Case PatchType
            Case "Dutch", "French", "German"
                MyCopyFile("Dutch\K3000Msg.txt", IO.Path.Combine(frK3000Dir, "Dutch\"))
                MyCopyFile("Dutch\K3000UIBounds.xml", IO.Path.Combine(frK3000Dir, "Dutch\"))
                MyCopyFile("Dutch\K3000-Lees het web.pdf", IO.Path.Combine(frK3000Dir, "Dutch\Documentation\"))
                MyCopyFile("French\K3000Msg.txt", IO.Path.Combine(frK3000Dir, "French\"))
                MyCopyFile("French\K3000UIBounds.xml", IO.Path.Combine(frK3000Dir, "French\"))

                MyCopyFile("English\K3000Msg.txt", IO.Path.Combine(frK3000Dir, "English\"))

                MyCopyFile("Dutch\k3000_help.chm", IO.Path.Combine(frK3000Dir, "Dutch\"))
                MyCopyFile("Dutch\k3000_help_win.chm", IO.Path.Combine(frK3000Dir, "Dutch\"))

                MyCopyFile("French\k3000_help.chm", IO.Path.Combine(frK3000Dir, "French\"))
                MyCopyFile("French\k3000_help_win.chm", IO.Path.Combine(frK3000Dir, "French\"))

                MyCopyFile("English\k3000_help.chm", IO.Path.Combine(frK3000Dir, "English\"))
                MyCopyFile("English\k3000_help_win.chm", IO.Path.Combine(frK3000Dir, "English\"))

                MyCopyFile("Dutch\CalcMsg.txt", IO.Path.Combine(frAppsDir, "Dutch\"))
                MyCopyFile("Dutch\CalcUIBounds.xml", IO.Path.Combine(frAppsDir, "Dutch\"))

                MyCopyFile("French\CalcMsg.txt", IO.Path.Combine(frAppsDir, "French\"))
                MyCopyFile("French\CalcUIBounds.xml", IO.Path.Combine(frAppsDir, "French\"))

                MyCopyFile("SelectUser.dll", frCommonDir)

                MyCopyFile("SWSClasses.dll", frAsmsDir)

                ' These two files go to a folder under the Program Files directory rather than
                ' into the product folders.
                MyCopyFile("VanDale2009.xsl", IO.Path.Combine(GetProgramFilesDirectory(), "Brivodor\VanDale"))
                MyCopyFile("Morf_EN.dat", IO.Path.Combine(GetProgramFilesDirectory(), "Brivodor\VanDale"))

                ' The language switcher gets its executable plus one resources DLL per culture
                ' folder; the target folders are expected to exist, because MyCopyFile creates
                ' none.
                MyCopyFile("SwitchUI\SwitchUILanguage.exe", SwitchUILanguageDir)
                MyCopyFile("SwitchUI\de\SwitchUILanguage.resources.dll", IO.Path.Combine(SwitchUILanguageDir, "de"))
                MyCopyFile("SwitchUI\en\SwitchUILanguage.resources.dll", IO.Path.Combine(SwitchUILanguageDir, "en"))
                MyCopyFile("SwitchUI\fr\SwitchUILanguage.resources.dll", IO.Path.Combine(SwitchUILanguageDir, "fr"))
                MyCopyFile("SwitchUI\nl\SwitchUILanguage.resources.dll", IO.Path.Combine(SwitchUILanguageDir, "nl"))

                ' Only Dutch and French receive a tip list here; a German patch copies none.
                If PatchType = "Dutch" Then MyCopyFile("Dutch\TipListMUI.txt", strAssetsTips)
                If PatchType = "French" Then MyCopyFile("French\TipListMUI.txt", strAssetsTips)
                ' MyKillFile logs and deletes this sample document only when it exists, so a
                ' repeated run is harmless.
                MyKillFile(IO.Path.Combine(frK3000Dir, "Dutch\Voorbeelddocumenten\2_Secundair - Voortgezet onderwijs\Nederlands\Slecht kunnen lezen maar toch naar het vwo (vb studiehulpmiddelen).telsavia"))

            ' The Standard branch creates the English asset and tip folders first, because copying
            ' into a missing folder would make FileCopy fail and mark the patch as failed.
            Case "Standard"
                MyMakeDir(localizedImagesDir)
                MyMakeDir(strAssetsTips)

                MyCopyFile("English\K3000Msg.txt", localizedImagesDir)
                MyCopyFile("English\CalcMsg.txt", IO.Path.Combine(frAppsDir, "English\"))
                MyCopyFile("English\k3000_help.chm", localizedImagesDir)
                MyCopyFile("English\k3000_help_win.chm", localizedImagesDir)
                MyCopyFile("English\TipListMUI.txt", strAssetsTips)

                MyCopyFile("License.txt", IO.Path.Combine(frK3000Dir, "General"))

                MyMakeDir(strCommonAppData)
                ' Copies the top-level files of the relative "NewUIToolbars" folder into common
                ' application data; subfolders are ignored.
                MyCopyAllFilesInFolderNoRecurse("NewUIToolbars", strCommonAppData)
                Call LogAction("Patching Bibliography Format Files")
                vBibliographyFormatFilesTargetDir = IO.Path.Combine(strCommonAppData, "BibliographyFormats")
                MyMakeDir(vBibliographyFormatFilesTargetDir)
                ' Bibliography format files get their own subfolder, which is created just before
                ' the copy.
                MyCopyAllFilesInFolderNoRecurse("BibliographyFormats", vBibliographyFormatFilesTargetDir)

        End Select

        ' Wipe out old read the web local host configuration with a new one
        Call LogAction("Patching Local Read The Web")
        ' The helper and its files are copied before either helper command runs, so the commands
        ' below run the new executable.
        MyMakeDir(ReadTheWebDir)
        MyCopyAllFilesInFolderNoRecurse("ReadTheWeb", ReadTheWebDir)
        JSONChromeFile = IO.Path.Combine(ReadTheWebDir, CHROME_READ_THE_WEB_JSON_FILE)
        JSONFirefoxFile = IO.Path.Combine(ReadTheWebDir, FIREFOX_READ_THE_WEB_JSON_FILE)
        LocalHostExe = IO.Path.Combine(ReadTheWebDir, "K3LocalReadTheWebHost.exe")
        'make sure to remove old keys and values in Registry
        Call LogAction("Removing old Read The Web settings.")
        ' Shell waits up to 10000 ms for the helper to exit. The old registry entries are removed
        ' before new ones are written, so stale values from an earlier install do not remain.
        Shell(String.Format("""{0}"" -removeRegistry", LocalHostExe), AppWinStyle.Hide, True, 10000)
        'this is the actual install step.  Need to add the -setRegistry option to write in the
        'registry on the users computer the chrome and firefox reg keys needed for this install.
        Call LogAction("Configuring Read The Web")
        ' This second call writes the registry entries for both browsers; it also waits up to ten
        ' seconds.
        Shell(String.Format("""{0}"" -setRegistry", LocalHostExe), AppWinStyle.Hide, True, 10000)

        'patch files for all language versions of Welnemex 3000

        MyCopyFile("AccessibleDialogs.dll", frCommonDir)
        ' Shared components go into the common folder; most of the COM servers among them are
        ' registered in the RegOcx block after all copies are done.
        MyCopyFile("AccessibleHTML.dll", frCommonDir)
        MyCopyFile("AccessibleImage.dll", frCommonDir)
        MyCopyFile("ActiveAccessibilityDLL.dll", frCommonDir)
        MyCopyFile("ApplicationInterface.ocx", frCommonDir)
        MyCopyFile("AppWMSpy.ocx", frCommonDir)
        MyCopyFile("CHMIndex.dll", frCommonDir)
        MyCopyFile("ClipboardExtractor.ocx", frCommonDir)
        MyCopyFile("DCManipulator.ocx", frCommonDir)
        MyCopyFile("Dictionary.dll", frCommonDir)
        MyCopyFile("DirectInputManager.ocx", frCommonDir)
        MyCopyFile("DocumentManager.ocx", frCommonDir)
        MyCopyFile("File Receiver.dll", frCommonDir)
        MyCopyFile("FileConversion.ocx", frCommonDir)
        MyCopyFile("FileSystem.ocx", frCommonDir)
        MyCopyFile("FormAnalyzer.dll", frCommonDir)
        MyCopyFile("Gatekeeper.dll", frCommonDir)
        MyCopyFile("HighlightingDLL.dll", frCommonDir)
        MyCopyFile("ImageProcessor.ocx", frCommonDir)
        MyCopyFile("DALNELIO45ole.dll", frCommonDir)
        MyCopyFile("DALNELIO45PIC.dll", frCommonDir)
        MyCopyFile("DalnelioEE.dll", frCommonDir)
        MyCopyFile("KVPPlugIns.dll", IO.Path.Combine(frCommonDir, "DALNELIOPrnt\2000"))
        MyCopyFile("KVPRes.dll", IO.Path.Combine(frCommonDir, "DALNELIOPrnt\2000"))
        MyCopyFile("DALNELIOMon.dll", IO.Path.Combine(frCommonDir, "DALNELIOPrnt\NT"))
        MyCopyFile("DALNELIOPrnt.dll", IO.Path.Combine(frCommonDir, "DALNELIOPrnt\NT"))
        MyCopyFile("Router.exe", IO.Path.Combine(frCommonDir, "DALNELIOPrnt"))
        ' The x64 builds are stored under the plain names in the x64 subfolder. True is passed
        ' explicitly only so that the rename argument can follow it.
        MyCopyFile("KVPPlugInsx64.dll", IO.Path.Combine(frCommonDir, "DALNELIOPrnt\x64"), True, "KVPPlugIns.dll")
        MyCopyFile("KVPResx64.dll", IO.Path.Combine(frCommonDir, "DALNELIOPrnt\x64"), True, "KVPRes.dll")
        MyCopyFile("DALNELIOPrntInstall.exe", frCommonDir)
        MyCopyFile("DALNELIOTxt.ocx", frCommonDir)
        MyCopyFile("KeyCapture.ocx", frCommonDir)
        MyCopyFile("QuataLor.exe", frCommonDir)
        MyCopyFile("QuataLor.exe.sig.lic", frCommonDir)
        MyCopyFile("AxInterop.ACCESSIBLEHTMLLib.dll", frCommonDir)
        MyCopyFile("AxInterop.CHMINDEXLib.dll", frCommonDir)
        MyCopyFile("AxInterop.KEYCAPTURELib.dll", frCommonDir)
        MyCopyFile("AxInterop.TTSLib.dll", frCommonDir)
        MyCopyFile("Interop.ACCESSIBLEHTMLLib.dll", frCommonDir)
        MyCopyFile("Interop.CHMINDEXLib.dll", frCommonDir)
        MyCopyFile("Interop.KEYCAPTURELib.dll", frCommonDir)
        MyCopyFile("Interop.TTSLib.dll", frCommonDir)
        MyCopyFile("LexicalInterface.ocx", frCommonDir)
        MyCopyFile("Mp3Convert.ocx", frCommonDir)
        MyCopyFile("OCRInterface.ocx", frCommonDir)
        MyCopyFile("Omni3000AppBar.ocx", frCommonDir)
        MyCopyFile("OnlineBooks.dll", frCommonDir)
        MyCopyFile("OnlineReference.dll", frCommonDir)
        MyCopyFile("PageManipulator.ocx", frCommonDir)
        MyCopyFile("ParameterManager.dll", frCommonDir)
        MyCopyFile("PreferenceFileManager.ocx", frCommonDir)
        MyCopyFile("Probe.dll", frCommonDir)
        MyCopyFile("ProductSelector.dll", frCommonDir)
        MyCopyFile("ReferenceHook.dll", frCommonDir)
        MyCopyFile("ReferenceLinker.ocx", frCommonDir)
        MyCopyFile("RegClient.dll", frCommonDir)
        ' Router.exe is copied twice: once into the printer subfolder above and once here into the
        ' common folder itself.
        MyCopyFile("Router.exe", frCommonDir)
        MyCopyFile("RTFPageSplitter.ocx", frCommonDir)
        MyCopyFile("SpellBase.ocx", frCommonDir)
        MyCopyFile("SpyDLL.dll", frCommonDir)
        MyCopyFile("SrchRepl.ocx", frCommonDir)
        MyCopyFile("SystemSpecs.dll", frCommonDir)
        MyCopyFile("TextDataCollection.dll", frCommonDir)
        MyCopyFile("TextReplacer.ocx", frCommonDir)
        MyCopyFile("ThumbnailManager.ocx", frCommonDir)
        MyCopyFile("TimeLock.ocx", frCommonDir)
        MyCopyFile("TTS.ocx", frCommonDir)
        MyCopyFile("TWAINInterface.ocx", frCommonDir)
        MyCopyFile("VolumeControl.ocx", frCommonDir)
        MyCopyFile("WordPrediction.dll", frCommonDir)

        ' Tools in the Diags folder beside the program folder, resolved earlier from the program
        ' folder's parent.
        MyCopyFile("ChDocDir.exe", frRegSourceDir)
        MyCopyFile("DebugMsg.exe", frRegSourceDir)
        MyCopyFile("EloqEnuDic.exe", frRegSourceDir)
        MyCopyFile("FileAssociate.exe", frRegSourceDir)
        MyCopyFile("K1KReset.exe", frRegSourceDir)
        MyCopyFile("TELSAVIARepair.exe", frRegSourceDir)
        MyCopyFile("KOCRUtilContextMenu.exe", frRegSourceDir)
        MyCopyFile("MP3Encoder.exe", frRegSourceDir)
        MyCopyFile("No_SSIL.exe", frRegSourceDir)
        MyCopyFile("PatchDB.exe", frRegSourceDir)
        MyCopyFile("PrRender.exe", frRegSourceDir)
        MyCopyFile("Register.exe", frRegSourceDir)
        MyCopyFile("RunReg.exe", frRegSourceDir)
        MyCopyFile("SAPI5Reg.exe", frRegSourceDir)
        MyCopyFile("SAPIReg.exe", frRegSourceDir)
        MyCopyFile("ScanConf.exe", frRegSourceDir)
        MyCopyFile("ScanTest.exe", frRegSourceDir)
        MyCopyFile("SpchTest.exe", frRegSourceDir)
        MyCopyFile("SpchTest.exe.sig.lic", frRegSourceDir)


        MyCopyFile("AxInterop.TTSLib.dll", frRegSourceDir)
        MyCopyFile("Interop.TTSLib.dll", frRegSourceDir)


        MyCopyFile("Calculator.exe", frAppsDir)
        MyCopyFile("Calculator.exe.sig.lic", frAppsDir)
        ' Either build lands as the same DLL name in Apps, so the single RegOcx call near the end
        ' registers whichever one was copied.
        If IsHost64Bit() Then
            MyCopyFile("DALNELIOBandx64.dll", frAppsDir, True, "DALNELIOBand.dll")
        Else
            MyCopyFile("DALNELIOBand.dll", frAppsDir)
        End If

        MyCopyFile("DALNELIOTaskbar.exe", frAppsDir)
        MyCopyFile("DALNELIOTaskbar.exe.sig.lic", frAppsDir)
        ' Each localized patch adds its own UI DLLs in the matching bitness; Standard adds none.
        Select Case PatchType
            Case "Dutch"
                MyCopyFile("HelptoyUIDutch.dll", frAppsDir)
                If (IsHost64Bit()) Then
                    MyCopyFile("DalnelioBandUIDutchx64.dll", frAppsDir, True, "DalnelioBandUIDutch.dll")
                Else
                    MyCopyFile("DalnelioBandUIDutch.dll", frAppsDir)
                End If
            Case "French"
                MyCopyFile("HelptoyUIFrench.dll", frAppsDir)
                If (IsHost64Bit()) Then
                    MyCopyFile("DalnelioBandUIFrenchx64.dll", frAppsDir, True, "DalnelioBandUIFrench.dll")
                Else
                    MyCopyFile("DalnelioBandUIFrench.dll", frAppsDir)
                End If
            Case "German"
                MyCopyFile("HelptoyUIGerman.dll", frAppsDir)
                If (IsHost64Bit()) Then
                    MyCopyFile("DalnelioBandUIGermanx64.dll", frAppsDir, True, "DalnelioBandUIGerman.dll")
                Else
                    MyCopyFile("DalnelioBandUIGerman.dll", frAppsDir)
                End If
        End Select

        ' MyCopyFileAsm only forwards to MyCopyFile with the same newer-only rule, so these
        ' assemblies behave like every other copy.
        MyCopyFileAsm("AxInterop.ACCESSIBLEDIALOGSLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.ACCESSIBLEIMAGELib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.APPLICATIONINTERFACELib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.APPWMSPYLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.ATX45Lib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.CLIPBOARDEXTRACTORLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.DCMANIPULATORLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.DICTIONARYLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.DIRECTINPUTMANAGERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.DIRECTORYMANAGERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.DOCUMENTMANAGERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.FILECONVERSIONLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.FILERECEIVERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.FILESYSTEMLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.FORMANALYZERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.GATEKEEPERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.IMAGEPROCESSORLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.KEYCAPTURELib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.LEXICALINTERFACELib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.MCI.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.MSWinsockLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.OCRINTERFACELib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.OMNI3000APPBARLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.ONLINEBOOKSLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.ONLINEREFERENCELib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.PATCHERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.REFERENCELINKERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.RegClient.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.SC_MVCAM1Lib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.SPELLBASELib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.SRCHREPLLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.SYSTEMSPECSLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.TEXTREPLACERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.THUMBNAILMANAGERLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.TIMELOCKLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.TTSLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.TWAININTERFACELib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.VOLUMECONTROLLib.dll", frAsmsDir)
        MyCopyFileAsm("AxInterop.WORDPREDICTIONLib.dll", frAsmsDir)
        MyCopyFileAsm("BabelizeCS.dll", frAsmsDir)
        MyCopyFileAsm("CamPrevCap.dll", frAsmsDir)
        MyCopyFileAsm("DradeTec.dll", frAsmsDir)
        MyCopyFileAsm("ConceptMap.dll", frAsmsDir)
        MyCopyFileAsm("ConceptMapXML.dll", frAsmsDir)
        MyCopyFileAsm("dgmNode.dll", frAsmsDir)
        MyCopyFileAsm("dgmNote.dll", frAsmsDir)
        MyCopyFileAsm("Diagram.dll", frAsmsDir)
        MyCopyFileAsm("FileBackedMap.dll", frAsmsDir)
        MyCopyFileAsm("FileBackedQueue.dll", frAsmsDir)
        MyCopyFileAsm("ImageCombo.dll", frAsmsDir)
        MyCopyFileAsm("IndexedPictureDictionary.dll", frAsmsDir)
        MyCopyFileAsm("TelsaviaSocket.dll", frAsmsDir)
        MyCopyFileAsm("DraveVel.dll", frAsmsDir)

        MyCopyFileAsm("IniFileIO.dll", frAsmsDir)
        MyCopyFileAsm("Interop.ACCESSIBLEDIALOGSLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.ACCESSIBLEIMAGELib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.APPLICATIONINTERFACELib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.APPWMSPYLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.ATX45Lib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.CLIPBOARDEXTRACTORLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.DAO.dll", frAsmsDir)
        MyCopyFileAsm("Interop.DCMANIPULATORLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.DICTIONARYLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.DIRECTINPUTMANAGERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.DIRECTORYMANAGERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.DOCUMENTMANAGERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.FILECONVERSIONLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.FILERECEIVERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.FILESYSTEMLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.FORMANALYZERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.GATEKEEPERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.IMAGEPROCESSORLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.KEYCAPTURELib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.LEXICALINTERFACELib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.MCI.dll", frAsmsDir)
        MyCopyFileAsm("Interop.MSComctlLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.MSComDlg.dll", frAsmsDir)
        MyCopyFileAsm("Interop.MSWinsockLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.OCRINTERFACELib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.OMNI3000APPBARLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.ONLINEBOOKSLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.ONLINEREFERENCELib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.ParameterManager.dll", frAsmsDir)
        MyCopyFileAsm("Interop.PATCHERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.REFERENCELINKERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.RegClient.dll", frAsmsDir)
        MyCopyFileAsm("Interop.SC_MVCAM1Lib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.SPELLBASELib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.SRCHREPLLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.SYSTEMSPECSLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.TEXTREPLACERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.THUMBNAILMANAGERLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.TIMELOCKLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.TTSLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.TWAININTERFACELib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.VOLUMECONTROLLib.dll", frAsmsDir)
        MyCopyFileAsm("Interop.WORDPREDICTIONLib.dll", frAsmsDir)
        'the webservices dll's
        MyCopyFileAsm("NorveVel.dll", frAsmsDir)
        MyCopyFileAsm("NorveVel.XmlSerializers.dll", frAsmsDir)
        MyCopyFileAsm("PribeRex.dll", frAsmsDir)
        MyCopyFileAsm("IxvaTec.dll", frAsmsDir)
        MyCopyFileAsm("OAuth2.dll", frAsmsDir)
        MyCopyFileAsm("PDFBookMarks.dll", frAsmsDir)
        MyCopyFileAsm("SerializableWSRequest.dll", frAsmsDir)
        MyCopyFileAsm("Translator.dll", frAsmsDir)
        MyCopyFileAsm("VersionedFile.dll", frAsmsDir)
        MyCopyFileAsm("WebServiceProxy.dll", frAsmsDir)
        MyCopyFileAsm("ModernControls.dll", frAsmsDir)
        'the dictation test uses its own bin directory.
        MyCopyFile("DNSCompatibility.exe", IO.Path.Combine(frK3000Dir, "Dragon"))
        ' The main executable, its licence file, its config and its serializer assembly are
        ' replaced after all the assemblies it loads.
        MyCopyFile("Welnemex 3000.exe", frK3000Dir)
        MyCopyFile("Welnemex 3000.exe.sig.lic", frK3000Dir)
        MyCopyFile("Welnemex 3000.exe.config", frK3000Dir)
        MyCopyFile("Welnemex 3000.XmlSerializers.dll", frK3000Dir)

        MyCopyFile("AxInterop.ACCESSIBLEIMAGELib.dll", frRegSourceDir)
        MyCopyFile("Interop.ACCESSIBLEIMAGELib.dll", frRegSourceDir)
        MyCopyFile("AxInterop.DIRECTORYMANAGERLib.dll", frRegSourceDir)
        MyCopyFile("AxInterop.REGISTRYLib.dll", frRegSourceDir)
        MyCopyFile("AxInterop.TWAININTERFACELib.dll", frRegSourceDir)
        MyCopyFile("Interop.DIRECTORYMANAGERLib.dll", frRegSourceDir)
        MyCopyFile("Interop.REGISTRYLib.dll", frRegSourceDir)
        MyCopyFile("Interop.TWAININTERFACELib.dll", frRegSourceDir)

        MyCopyFile("AxInterop.ComctlLib.dll", frRegSourceDir)
        MyCopyFile("AxInterop.TWAININTERFACELib.dll", frRegSourceDir)
        MyCopyFile("Interop.ComctlLib.dll", frRegSourceDir)
        MyCopyFile("Interop.TWAININTERFACELib.dll", frRegSourceDir)

        ' Apps receives its own copies of interop assemblies that also went to the common,
        ' assemblies or Diags folders.
        MyCopyFile("AxInterop.ACCESSIBLEDIALOGSLib.dll", frAppsDir)
        MyCopyFile("AxInterop.APPWMSPYLib.dll", frAppsDir)
        MyCopyFile("AxInterop.DIRECTORYMANAGERLib.dll", frAppsDir)
        MyCopyFile("AxInterop.KEYCAPTURELib.dll", frAppsDir)
        MyCopyFile("AxInterop.PREFERENCEFILEMANAGERLib.dll", frAppsDir)
        MyCopyFile("AxInterop.TTSLib.dll", frAppsDir)
        MyCopyFile("Interop.ACCESSIBLEDIALOGSLib.dll", frAppsDir)
        MyCopyFile("Interop.APPWMSPYLib.dll", frAppsDir)
        MyCopyFile("Interop.DIRECTORYMANAGERLib.dll", frAppsDir)
        MyCopyFile("Interop.KEYCAPTURELib.dll", frAppsDir)
        MyCopyFile("Interop.PREFERENCEFILEMANAGERLib.dll", frAppsDir)
        MyCopyFile("Interop.TTSLib.dll", frAppsDir)

        MyCopyFile("BabelizeCS.dll", frAppsDir)
        MyCopyFile("LoudRTB.dll", frAppsDir)
        MyCopyFile("LoudControls.dll", frAppsDir)


        '--------------------------------------------------------
        RegOcx(IO.Path.Combine(frCommonDir, "AccessibleDialogs.dll"))
        ' Registration runs only after every copy has finished. RegOcx starts regsvr32 without
        ' waiting, so these registrations may overlap and their results are never checked. Some
        ' names here, such as Registry.ocx, are not copied in this run and are registered as they
        ' already stand.
        RegOcx(IO.Path.Combine(frCommonDir, "AccessibleHTML.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "AccessibleImage.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "ApplicationInterface.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "AppWMSpy.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "CHMIndex.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "ClipboardExtractor.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "DCManipulator.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "Dictionary.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "DirectInputManager.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "DirectoryManager.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "DocumentManager.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "File Receiver.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "FileConversion.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "FileSystem.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "FormAnalyzer.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "Gatekeeper.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "HintNotify.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "ImageProcessor.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "DalnelioEE.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "DALNELIOTxt.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "KeyCapture.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "LexicalInterface.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "Mp3Convert.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "OCRInterface.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "Omni3000AppBar.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "OnlineBooks.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "OnlineReference.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "PageManipulator.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "ParameterManager.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "Patcher.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "PreferenceFileManager.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "ReferenceLinker.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "RegClient.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "Registry.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "RTFPageSplitter.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "SpellBase.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "SrchRepl.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "SystemSpecs.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "TextDataCollection.dll"))
        RegOcx(IO.Path.Combine(frCommonDir, "TextReplacer.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "ThumbnailManager.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "TimeLock.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "TTS.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "TWAINInterface.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "VolumeControl.ocx"))
        RegOcx(IO.Path.Combine(frCommonDir, "WordPrediction.dll"))

        ' This re-registers the band DLL that was unregistered before copying, now pointing at the
        ' newly placed build.
        RegOcx(IO.Path.Combine(frAppsDir, "DALNELIOBand.dll"))
        ' Both calls pass a folder under common application data to SetDirReadWriteEveryonePerms,
        ' after all files are in place.
        SetAbbyyProgramDataFoldersAllAccessEveryone()
        SetDALNELIOProgramDataFoldersAllAccessEveryone()

        ' The reboot question is asked before the failure check. In silent mode the answer is
        ' always Yes, and the forced restart then exits DoPatch without recording failure or
        ' completion in the update logger. Answering No falls through to the normal failure or
        ' success handling.
        If boolRebootNeeded Then
            lbl_OneLineStatus.Text = "Patch completed, pending reboot."
            Dim rebootAnswer As MsgBoxResult
            If Not SilentUpdate Then
                rebootAnswer = MsgBox("A reboot will be required to install the update." & vbCrLf & "Click Yes to reboot now or click No to reboot later.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Restart Prompt")
            Else
                rebootAnswer = MsgBoxResult.Yes
            End If
            If rebootAnswer = MsgBoxResult.Yes Then
                ' shutdown -r -f -t 0 restarts at once and forces running programs to close; Shell
                ' does not wait for it.
                Shell(String.Format("shutdown -r -f -t 0"), AppWinStyle.MinimizedFocus, False, -1)
                Exit Sub
            End If
        End If

        ' On failure, the accumulated error messages go to the update logger. The completed-patch
        ' copy and the success status are skipped, but the program may still be relaunched.
        If boolFailure Then
            KClientLogger.SetUpdateFailed(updateName, GetAccumulatedErrorMessages)
            lbl_OneLineStatus.Text = "Patch failed."
            ' Close does not stop this method, so the relaunch check below still runs after the
            ' form starts closing.
            Me.Close()
            If (cmdLine = "-k3") Or (LaunchK3AfterPatch()) Then
                Shell(String.Format("""{0}"" -patch", IO.Path.Combine(frK3000Dir, "Welnemex 3000.exe")), AppWinStyle.MinimizedFocus, False, -1)
            End If
            Exit Sub
        End If

        ' Completion records the patch's own version, 16.13, not the version that was installed
        ' before.
        KClientLogger.SetUpdateComplete(updateName, FormatProductVersion(intPatchMajor.ToString, intPatchMinor.ToString, boolDemoVersion))

        If boolKeepCompletedPatch Then
            Dim vFileCopySrcPath As String
            Dim vFileCopyTrgDir As String
            Dim vFileCopyTrgPath As String
            ' The completed copy goes into a subfolder of the Patches folder under common
            ' application data.
            vFileCopyTrgDir = IO.Path.Combine(AllUsersRoamingAppData, "Completed Patches")
            If Not IO.Directory.Exists(vFileCopyTrgDir) Then
                ' Resume Next keeps a folder-creation error away from err_handler. After On Error
                ' GoTo 0, err_handler is no longer active, so an error before the next Resume Next
                ' leaves DoPatch to its caller.
                On Error Resume Next
                MyMakeDir(vFileCopyTrgDir)
                On Error GoTo 0
            End If

            vFileCopySrcPath = IO.Path.Combine(AllUsersRoamingAppData, strpatcherFilename)
            vFileCopyTrgPath = IO.Path.Combine(vFileCopyTrgDir, strpatcherFilename)
            ' The patcher package is kept only if it is present in the Patches folder; an older
            ' kept copy is made writable and deleted first so the copy can replace it.
            If IO.File.Exists(vFileCopySrcPath) Then
                If IO.File.Exists(vFileCopyTrgPath) Then
                    Call ClearRO(vFileCopyTrgPath)
                    Call SafeKill(vFileCopyTrgPath)
                End If
                On Error Resume Next
                ' Resume Next is active here, so a failed copy only writes a level-1 log line and
                ' does not mark the patch as failed.
                FileCopy(vFileCopySrcPath, vFileCopyTrgPath)
                If Err.Number <> 0 Then
                    Call LogInFile(1, String.Format("FileCopy failed for {0} to {1} with error {2}", vFileCopySrcPath, vFileCopyTrgPath, Err.Description))
                End If
            End If

        End If

        If boolRegistered Then
            patcher.InstalledPatchIDs.Add(strpatcherFilename)
        End If

        ' On success, the main program is started again with "-patch" under the same condition as
        ' in the failure path.
        If (cmdLine = "-k3") Or (LaunchK3AfterPatch()) Then
            Shell(String.Format("""{0}"" -patch", IO.Path.Combine(frK3000Dir, "Welnemex 3000.exe")), AppWinStyle.MinimizedFocus, False, -1)
        End If
        lbl_OneLineStatus.Text = "Patch completed successfully."
        Me.Close()
        Exit Sub

' Reached from any runtime error raised while the GoTo handler was active. The logger may still be
' Nothing if the error came before it was built, hence the check. Nothing is reported when file
' logging is off, but the form still closes.
err_handler:
        If (Err.Number <> 0) And (boolLogInFile = True) Then
            Dim vErrMsg As String = String.Format("Error number {0} {1} ({2})", Err.Number, Err.Description, Err.Source)


            If KClientLogger IsNot Nothing Then
                KClientLogger.SetUpdateFailed(updateName, vErrMsg)
            End If
            lbl_OneLineStatus.Text = "Patch failed."
            If Not SilentUpdate Then
                MsgBox(vErrMsg)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Registers silently with /s. Shell does not wait (Wait False, timeout -1), so regsvr32's
    ''' result is never seen; only a failure to start the process is caught and ignored.
    ''' </summary>
    Private Sub RegOcx(ByVal strOCX As String)

        Try
            Call LogAction(String.Format("Registering {0}", strOCX))
            Shell(String.Format("regsvr32.exe /s ""{0}""", strOCX), AppWinStyle.MinimizedFocus, False, -1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Skips files that do not exist; otherwise it unregisters silently without waiting, like
    ''' RegOcx.
    ''' </summary>
    Private Sub UnregOcx(ByVal strOCX As String)


        Try
            If IO.File.Exists(strOCX) Then
                Call LogAction(String.Format("Unregistering {0}", strOCX))
                Shell(String.Format("regsvr32.exe /u /s ""{0}""", strOCX), AppWinStyle.MinimizedFocus, False, -1)
            End If
        Catch ex As Exception
            'the value already doesn't exist don't bother logging this.
        End Try
    End Sub

    ''' <summary>
    ''' Imports a .reg file silently through regedit without waiting. Resume Next means a failure to
    ''' start regedit is ignored.
    ''' </summary>
    Private Sub AddToReg(ByVal strReg As String)
        On Error Resume Next
        Call LogAction(String.Format("Adding to Registry {0}", strReg))
        Shell(String.Format("regedit.exe /s ""{0}""", strReg), AppWinStyle.MinimizedFocus, False, -1)
    End Sub
    ''' <summary>
    ''' Lists only the top-level files of the source folder. Each one goes to MyCopyFile under its
    ''' bare file name, with the same newer-only rule as single copies.
    ''' </summary>
    Private Sub MyCopyAllFilesInFolderNoRecurse(strSourceDir As String, strToDir As String, Optional boolIfNewer As Boolean = True)
        Dim sBase As String
        For Each strFileName As String In IO.Directory.EnumerateFiles(strSourceDir)
            sBase = IO.Path.GetFileName(strFileName)
            MyCopyFile(strFileName, strToDir, boolIfNewer, sBase)
        Next
    End Sub

    ''' <summary>
    ''' Copies one file into a folder, by default only when the source is newer. It clears a
    ''' read-only target first. A locked target (error 70) is copied beside the target and handed to
    ''' MoveFile, and boolRebootNeeded is set. Any other copy error sets boolFailure. Resume Next
    ''' means errors never leave this method; they are only read from Err.
    ''' </summary>
    Private Sub MyCopyFile(ByVal strFile As String, ByVal strToDir As String, Optional ByVal boolIfNewer As Boolean = True, Optional ByVal strNewName As String = "")
        Dim intCompare As Short
        Dim strOldFilename As String
        Dim intAttributes As Short
        Dim strToFile As String

        On Error Resume Next
        ' With no new name given, the target keeps the source file name; "Dutch\K3000Msg.txt"
        ' lands as "K3000Msg.txt" in the target folder.
        If Len(strNewName) = 0 Then
            If strFile.Contains("\") Then
                strNewName = IO.Path.GetFileName(strFile)
            Else
                strNewName = strFile
            End If
        End If
        strToFile = IO.Path.Combine(strToDir, strNewName)
        If IO.File.Exists(strToFile) Then
            'remove the read only setting if there is one
            intAttributes = GetAttr(strToFile)
            ' The read-only bit is cleared so FileCopy can overwrite the target; for example,
            ' attributes 33 (Archive 32 plus ReadOnly 1) become 32.
            If intAttributes And _
                Microsoft.VisualBasic.FileAttribute.ReadOnly Then
                intAttributes = intAttributes - Microsoft.VisualBasic.FileAttribute.ReadOnly
                SetAttr(strToFile, intAttributes)
            End If
        End If
        If boolIfNewer Then
            intCompare = FileNewer(strFile, strToFile)
            ' FileNewer returning -1 or 0 means the target is newer or the same, so the copy is
            ' skipped.
            If (intCompare = -1) Or (intCompare = 0) Then
                Call LogAction("Skipping " & strFile & ".  Patching not needed because the file is newer or the same in " & strToFile & ".")
                Exit Sub
            ElseIf intCompare <> 1 Then
                If FileExists(strFile) = False Then
                    Call LogAction("Error:  Unable to install file: [" & strFile & "] does not exist.")
                Else
                    Call LogAction("Error:  Unable to compare newness of [" & strFile & "] and [" & strToFile & "].")
                End If
                Exit Sub
            End If
        End If


        Call LogAction("Copying " & strFile & " to " & strToFile & ".")

        FileCopy(strFile, strToFile)
        'If we can't copy because the file is locked, copy it next to the target and replace it on the next reboot
        If Err.Number = 70 Then
            Err.Clear()
            ' The staged name drops the last four characters and appends "1", so "C:\A\Foo.dll" is
            ' staged as "C:\A\Foo1".
            strOldFilename = strToFile.Substring(0, strToFile.Length - 4) & "1"
            FileCopy(strFile, strOldFilename)
            If Err.Number = 0 Then
                Me.patcher.MoveFile(strOldFilename, strToFile)
                boolRebootNeeded = True
                Call LogAction(String.Format("A Reboot will be required to install {0}.", strToFile))
                Err.Clear()
            End If
        End If

        ' This also catches a failed staged copy, because Err is only cleared when the staged copy
        ' succeeded.
        If Err.Number <> 0 Then
            boolFailure = True
            Call LogInFile(1, String.Format("MyCopyFile failed for {0} from {1} to {2} with error {3}", strFile, CurDir(), strToFile, Err.Description))
        End If
    End Sub

    ''' <summary>
    ''' Takes its arguments ByRef and the newer flag as Object, converts that flag with CBool, and
    ''' then behaves exactly like MyCopyFile.
    ''' </summary>
    Private Sub MyCopyFileAsm(ByRef strFile As String, ByRef strToDir As String, Optional ByRef boolIfNewer As Object = True, Optional ByRef strNewName As String = "")

        MyCopyFile(strFile, strToDir, CBool(boolIfNewer), strNewName)
    End Sub

    ''' <summary>
    ''' Appends one file's bytes to the end of another through two legacy file handles in Binary
    ''' mode. Seek positions are 1-based, so the write starts at length + 1. The data moves in
    ''' chunks of at most 16384 bytes, so a 40000-byte source is read as 16384, 16384 and 7232.
    ''' There is no error handling here, so errors go to the caller.
    ''' </summary>
    Private Sub MyAppendFile(ByRef strFmFile As String, ByRef strToFile As String)
        Dim strTxt As String
        Dim FmFileNum, ToFileNum As Short
        Dim FileLength, framt As Integer

        Call LogAction(String.Format("Appending {0} to {1}.", strFmFile, strToFile))

        FmFileNum = FreeFile()
        FileOpen(FmFileNum, strFmFile, OpenMode.Binary)
        ToFileNum = FreeFile()
        FileOpen(ToFileNum, strToFile, OpenMode.Binary)

        FileLength = LOF(ToFileNum)

        If FileLength <> 0 Then
            Seek(ToFileNum, FileLength + 1)
        End If

        FileLength = LOF(FmFileNum)

        Do While FileLength > 0
            If FileLength > 16384 Then
                framt = 16384
            Else
                framt = FileLength
            End If
            strTxt = InputString(FmFileNum, framt)
            ' Record number -1 writes at the current position, which advances after each chunk, so
            ' the chunks land one after another.
            FilePut(ToFileNum, strTxt, -1L, False)
            FileLength = FileLength - framt

        Loop

        FileClose(FmFileNum)
        FileClose(ToFileNum)

    End Sub

    ''' <summary>
    ''' Creates the folder only when neither a folder nor a file already has that path.
    ''' CreateDirectory also creates any missing parent folders.
    ''' </summary>
    Private Sub MyMakeDir(ByVal strNewDir As String)

        If Not (IO.Directory.Exists(strNewDir)) And Not (IO.File.Exists(strNewDir)) Then
            Call LogAction(String.Format("Creating Directory {0}.", strNewDir))
            IO.Directory.CreateDirectory(strNewDir)
        End If
    End Sub

    ''' <summary>
    ''' Deletes and logs only when the file exists; a locked or read-only file raises an error to
    ''' the caller.
    ''' </summary>
    Private Sub MyKillFile(ByVal strfname As String)

        If IO.File.Exists(strfname) Then
            Call LogAction(String.Format("Deleting File {0}.", strfname))

            Kill(strfname)
        End If
    End Sub

    ''' <summary>
    ''' Writes each message to the log file at level 0 and appends it to the status box. It moves
    ''' the caret to the end so the newest line stays in view. DoEvents before and after lets the
    ''' form repaint during the long DoPatch, which runs on the UI thread.
    ''' </summary>
    Private Sub LogAction(ByRef strMsg As String)
        LogInFile(0, strMsg)
        Application.DoEvents()
        txt_Status.AppendText(vbCrLf & strMsg)
        txt_Status.SelectionStart = Len(txt_Status.Text)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Asks the taskbar helper to stop with "-k" and waits a fixed second, because Shell does not
    ''' wait for the helper to exit. A missing executable is caught and ignored.
    ''' </summary>
    Private Sub StopDALNELIOTaskBar(strK3Dir As String)
        Try
            ' Stop taskbar
            Call LogAction("Stopping DALNELIO Taskbar")
            Shell(String.Format("""{0}"" -k", IO.Path.Combine(strK3Dir, "Apps/DALNELIOTaskbar.exe")), AppWinStyle.MinimizedFocus, False, -1)
            Sleep(1000)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when IsWow64Process exists and reports that this process runs under WOW64,
    ''' which is a 32-bit process on 64-bit Windows. Without that export, the result stays False.
    ''' </summary>
    Private Function IsHost64Bit() As Boolean
        Dim proc As Integer
        Dim IsOS64bit As Boolean = False
        Dim symbol As String

        symbol = "kernel32"
        proc = GetModuleHandle(symbol)
        symbol = "IsWow64Process"

        'Verify if 'IsWow64Process' function is present
        proc = GetProcAddress(proc, symbol)

        'GetProcAddress will return a pointer to the function if it is present
        'otherwise it will return 0.
        If proc <> 0 Then
            'If found, call it 
            Call IsWow64Process(GetCurrentProcess(), IsOS64bit)
        End If
        Return IsOS64bit
    End Function

    ''' <summary>
    ''' Nothing runs at load; the patch starts from Activated instead, once the form is shown.
    ''' </summary>
    Private Sub frmPatcher_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Builds the folder path by plain string concatenation under common application data, then
    ''' hands it to SetDirReadWriteEveryonePerms.
    ''' </summary>
    Private Sub SetAbbyyProgramDataFoldersAllAccessEveryone()
        Dim sAllUsersAppDataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim sAbbyyAllUsersAppDataDir As String = sAllUsersAppDataDir & "\ABBYY"
        SetDirReadWriteEveryonePerms(sAbbyyAllUsersAppDataDir)
    End Sub
    ''' <summary>
    ''' Same as the method above, but for the product's own folder under common application data.
    ''' </summary>
    Private Sub SetDALNELIOProgramDataFoldersAllAccessEveryone()
        Dim sAllUsersAppDataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim sDALNELIOAllUsersAppDataDir As String = sAllUsersAppDataDir & "\DALNELIO"
        SetDirReadWriteEveryonePerms(sDALNELIOAllUsersAppDataDir)
    End Sub

End Class
