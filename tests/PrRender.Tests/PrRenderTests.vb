''' <summary>
''' The printer-rendering form as Main opens it, over the installed printers (CUPS gives Mono at
''' least one) and the imaging stand-in, which keeps the choices in PrinterBehavior.ini.
''' </summary>
Public Class PrRenderTests

    ' The form class is the program's own (Friend), so it is made by name.
    Private Shared Function OpenForm() As Form
        Dim f = CType(Activator.CreateInstance(Type.GetType("PrRender.PrinterRenderingControlForm, PrRender"), True), Form)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Ctl(f As Form, name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub OK_WritesAPrintersChoices_AndANewFormReadsThemBack()
        Dim ini = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "DALNELIO", "PrinterBehavior.ini")
        Dim saved = If(File.Exists(ini), File.ReadAllBytes(ini), Nothing)
        Try
            Dim f = OpenForm()
            Assert.NotEqual(0, Ctl(f, "PrinterList").Items.Count)
            Ctl(f, "PrinterList").SetItemChecked(0, True)
            ' A click sets CheckState (under Mono, setting Checked raises no CheckStateChanged).
            Ctl(f, "AnnotatedOnlyCheck").CheckState = CheckState.Checked
            Ctl(f, "ColorDepth").SelectedIndex = 2
            Ctl(f, "OKBtn").PerformClick()
            Application.DoEvents()

            Dim g = OpenForm()
            Assert.True(Ctl(g, "PrinterList").GetItemChecked(0))
            Assert.True(Ctl(g, "AnnotatedOnlyCheck").Checked)
            Assert.Equal("Gray scale", Ctl(g, "ColorDepth").Text)
            g.Close()
        Finally
            If saved Is Nothing Then File.Delete(ini) Else File.WriteAllBytes(ini, saved)
        End Try
    End Sub
End Class
