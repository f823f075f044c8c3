''' <summary>
''' Lets the user review and change three per-printer settings held by AccImage:
''' UseMemDCForRendering, UseMemDCOnlyForAnnotatedImages and MemDCColorDepth. Load reads these
''' settings for each installed printer. The first goes into PrinterList's check marks and the other
''' two into printerConfigs, which is kept index-for-index parallel with PrinterList. Selecting a
''' printer copies its entry into the check box and the depth combo, and editing those controls
''' writes back to the same entry. OK writes every printer's values back to AccImage, then adds an
''' access rule to a settings file; Cancel discards the edits.
''' </summary>
Friend Class PrinterRenderingControlForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There is one entry per PrinterList item, at the same index, and it holds the edits until OK
    ''' is pressed.
    ''' </summary>
    Private Structure printerConfig
        Dim annotatedOnly As Boolean
        Dim ColorDepth As Short
    End Structure

    Private printerConfigs() As printerConfig

    Private Sub AnnotatedOnlyCheck_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AnnotatedOnlyCheck.CheckStateChanged
        ' Assigning CheckState to a Boolean makes Checked and Indeterminate True and Unchecked
        ' False.
        If PrinterList.SelectedIndex >= 0 Then printerConfigs(PrinterList.SelectedIndex).annotatedOnly = AnnotatedOnlyCheck.CheckState
    End Sub


    Private Sub CancelBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub

    Private Sub ColorDepth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ColorDepth.SelectedIndexChanged

        If PrinterList.SelectedIndex >= 0 Then
            ' The combo position maps to a stored depth as 0→0, 1→1, 2→8 and 3→24, and
            ' PrinterList_SelectedIndexChanged applies the reverse mapping.
            Select Case ColorDepth.SelectedIndex
                Case 0
                    printerConfigs(PrinterList.SelectedIndex).ColorDepth = 0
                Case 1
                    printerConfigs(PrinterList.SelectedIndex).ColorDepth = 1
                Case 2
                    printerConfigs(PrinterList.SelectedIndex).ColorDepth = 8
                Case 3
                    printerConfigs(PrinterList.SelectedIndex).ColorDepth = 24
            End Select
        End If


    End Sub

    Private Sub PrinterRenderingControlForm_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim newPrinterName As String
        Dim printersAdded As Short

        For Each newPrinterName In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            PrinterList.Items.Add(newPrinterName)

            ' ReDim Preserve grows the array by one for each printer so that entry n matches list
            ' item n; with three printers the final bounds are 0 to 2.
            printersAdded = PrinterList.Items.Count
            ReDim Preserve printerConfigs(printersAdded - 1)
            printerConfigs(printersAdded - 1).annotatedOnly = AccImage.UseMemDCOnlyForAnnotatedImages(newPrinterName)
            printerConfigs(printersAdded - 1).ColorDepth = AccImage.MemDCColorDepth(newPrinterName)

            ' This flag lives only in the list's check marks, not in printerConfigs.
            If AccImage.UseMemDCForRendering(newPrinterName) Then PrinterList.SetItemChecked(printersAdded - 1, True)

        Next

        ' A nonzero count is treated as True.
        If PrinterList.Items.Count Then
            PrinterList.SelectedIndex = 0
        End If
        ' The handler is called directly so that, with no printers, the dependent controls still
        ' end up disabled, because no selection change fires in that case.
        PrinterList_SelectedIndexChanged(PrinterList, New System.EventArgs())

    End Sub


    Private Sub HelpBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpBtn.Click
        Dim helpForm As New PrRenderHelp
        helpForm.ShowDialog()
    End Sub

    Private Sub OKBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKBtn.Click

        Dim Cnt As Short
        Dim PrinterName As String

        For Cnt = 0 To PrinterList.Items.Count - 1
            PrinterName = PrinterList.Items(Cnt)
            ' -1 is the integer form of True, and an unchecked item writes False.
            AccImage.UseMemDCForRendering(PrinterName) = IIf(PrinterList.GetItemChecked(Cnt), -1, False)
            AccImage.UseMemDCOnlyForAnnotatedImages(PrinterName) = IIf(printerConfigs(Cnt).annotatedOnly, -1, False)
            AccImage.MemDCColorDepth(PrinterName) = printerConfigs(Cnt).ColorDepth
        Next

        Try
            ' The path is built under the all-users application data folder; if the file is absent
            ' or access fails, the exception is swallowed and the form still closes after the
            ' settings were written.
            Dim File As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "DALNELIO\\PrinterBehavior.ini")
            Dim FileSecurity As System.Security.AccessControl.FileSecurity = System.IO.File.GetAccessControl(File)
            Dim Everyone As System.Security.Principal.SecurityIdentifier = New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
            Dim FileAccessRule As System.Security.AccessControl.FileSystemAccessRule = New System.Security.AccessControl.FileSystemAccessRule(Everyone, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow)
            ' This adds an Allow rule giving the Everyone group Modify rights on the file,
            ' alongside its existing rules.
            FileSecurity.AddAccessRule(FileAccessRule)
            System.IO.File.SetAccessControl(File, FileSecurity)
        Catch ex As Exception
        End Try
        Me.Close()

    End Sub


    Private Sub PrinterList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PrinterList.SelectedIndexChanged

        If PrinterList.SelectedIndex >= 0 Then
            AnnotatedOnlyCheck.Enabled = True

            If printerConfigs(PrinterList.SelectedIndex).annotatedOnly Then
                AnnotatedOnlyCheck.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                AnnotatedOnlyCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            DepthLabel.Enabled = True
            ColorDepth.Enabled = True

            ' Any stored depth other than 1, 8 or 24 shows as the first entry; for example, a
            ' stored 16 selects index 0, and if that changes the combo's index,
            ' ColorDepth_SelectedIndexChanged then stores 0.
            Select Case printerConfigs(PrinterList.SelectedIndex).ColorDepth
                Case 1
                    ColorDepth.SelectedIndex = 1
                Case 8
                    ColorDepth.SelectedIndex = 2
                Case 24
                    ColorDepth.SelectedIndex = 3
                Case Else
                    ColorDepth.SelectedIndex = 0

            End Select

        Else
            ' Resetting these controls fires their change handlers, which write nothing because
            ' SelectedIndex is negative.
            AnnotatedOnlyCheck.Enabled = False
            AnnotatedOnlyCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
            DepthLabel.Enabled = False
            ColorDepth.Enabled = False
            ColorDepth.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' This is the entry point, and it runs the default instance of this form until it closes.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(My.Forms.PrinterRenderingControlForm)
    End Sub

End Class
