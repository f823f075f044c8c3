Imports System.Reflection

Public Class StatisticsTests
    ' frmStatistics holds 066's ActiveX file dialogs, which Mono cannot open: the form is built but
    ' not shown, and its import and calculation run through the form's own (private) routines.
    Private Shared Sub Run(ByVal f As frmStatistics, ByVal name As String, ByVal ParamArray args() As Object)
        f.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, args)
    End Sub

    <Fact>
    Public Sub ImportAndCalculate_WriteResultTxt_WhichTheResultFormReadsAloud()
        Calc.Start()
        Dim data As String = Path.GetTempFileName()
        File.WriteAllText(data, "2" & vbCrLf & "4" & vbCrLf & "4" & vbCrLf & "0" & vbCrLf & "6" & vbCrLf)
        Using f As New frmStatistics()
            f.cbIgnoreZero.CheckState = CheckState.Checked
            Assert.NotEqual(IntPtr.Zero, f.lvwData.Handle)                        ' the list's window, as on the shown form
            Run(f, "PopulateDataList", data)
            Assert.Equal(4, f.lvwData.Items.Count)                               ' the 0 is left out
            Run(f, "Calculate")
            Run(f, "cmdRemove_Click", f.cmdRemove, EventArgs.Empty)           ' Remove right after the import
            Assert.Equal({"4", "4", "6"}, f.lvwData.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        End Using
        File.Delete(data)
        Dim result As String = File.ReadAllText(Path.Combine(modVarApp.strTempDirPath, "Result.txt"))
        Assert.Contains("Count = 4,", result)
        Assert.Contains("Sum = 16,", result)
        Assert.Contains("Mean = 4,", result)
        Assert.Contains("Median = 4,", result)
        Assert.Contains("Range = 4,", result)
        Assert.Contains("Mode = 4,", result)
        Assert.Contains("Sample variance =" & CStr(8 / 3), result)
        Assert.Contains("Population variance =2,", result)

        modTTSApp.SetupVoice(modVarApp.strVoiceName, modVarApp.strVoiceManuf, modVarApp.strVoiceProduct, modVarApp.intVoiceLang)   ' as the view's Load does
        Dim r As frmStatResult = Nothing
        Dim spoken As String = Listen(Sub() r = Calc.Open(New frmStatResult()))
        Using r
            Assert.Contains("Median = 4", r.lraResult.Text)
            Assert.Contains("TTS: Statistics Result", spoken)
            r.Close()
        End Using
    End Sub
End Class
