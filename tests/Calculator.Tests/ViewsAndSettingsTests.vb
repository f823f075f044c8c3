Public Class ViewsAndSettingsTests
    Private Shared Function Saved(ByVal name As String) As String
        Return modVarApp.GetFromNamedPrefFile("Calculator", name, "", modVarApp.strCalcSetPath)
    End Function

    <Fact>
    Public Sub ViewMenuSwitches_AndTheSettingsGoToThePreferenceFile()
        Calc.Start()
        Assert.EndsWith("Calculator.ost", modVarApp.strCalcSetPath)
        Dim f As frmStandard = Calc.Open(New frmStandard())
        ' (Mono raises CheckStateChanged only when CheckState itself is set.)
        f.cbInvertKeypad.CheckState = CheckState.Checked
        f.mnSci.PerformClick()                                  ' F5: Scientific
        Assert.True(f.IsDisposed)
        Assert.True(modVarApp.boolSwitchingView)
        Assert.Equal("0", Saved("CalcView"))
        Assert.Equal("True", Saved("InvertKeypad"))

        Using s As frmScientific = Calc.Open(New frmScientific())
            Assert.False(modVarApp.boolSwitchingView)            ' each view's Load clears it
            s.cbInvertKeypad.CheckState = CheckState.Unchecked
            s.cbSpeak.CheckState = CheckState.Unchecked                           ' speech off
            Assert.Contains("TTS: Speech check box checked", Listen(Sub() s.cbSpeak.CheckState = CheckState.Checked))
            s.cbSpeak.CheckState = CheckState.Unchecked
            s.mnBsn.PerformClick()                              ' F9: Business
        End Using
        Assert.Equal("3", Saved("CalcView"))
        Assert.Equal("True", Saved("DontSpeak"))
        Assert.Equal("False", Saved("InvertKeypad"))
        modVarApp.boolDontSpeak = False                         ' leave the defaults behind
        modVarApp.intCalcView = 2
        modVarApp.SaveCalcSettings()
    End Sub

    <Fact>
    Public Sub HelpReaders_OpenTheViewsRtfAndReadItAloud_AndF5ReadsOn()
        Using f As frmStandard = Calc.Open(New frmStandard())
            Assert.Contains("TTS: Talking Calculator, Standard view.", Listen(Sub() f.mnHelpAbout.PerformClick()))
            Shown(Of frmAbout)().lraAbout.Focus()
            Assert.Contains("TTS: It adds, subtracts", Listen(Sub() ListKey(Shown(Of frmAbout)().lraAbout, Keys.F5)))
            Shown(Of frmAbout)().lcbOK.PerformClick()
            Dim spoken As String = Listen(Sub() f.mnHotKey.PerformClick())
            Assert.Contains("TTS: Standard view hot keys.", spoken)
            Assert.Contains("Control L memory clear", Shown(Of frmHotKey)().lraHotKey.Text)
            Shown(Of frmHotKey)().lcbOK.PerformClick()
            f.Close()
        End Using
        Using s As frmScientific = Calc.Open(New frmScientific())
            Dim spoken As String = Listen(Sub() s.mnInv.PerformClick())
            Assert.Contains("TTS: Inverse functions.", spoken)
            Shown(Of frmInv)().lcbOK.PerformClick()
            s.Close()
        End Using
    End Sub
End Class
