Imports System.Reflection
Imports System.Runtime.Serialization
Imports Microsoft.Win32
Imports NORREREL

''' <summary>
''' The form's constructor stops at its ATX45 control (Mono hosts no ActiveX), so these tests make the form
''' without it and give it only the plain controls that the tested methods use.
''' </summary>
Public Class FormTests

    Private Shared Function NewForm() As frmNORREREL
        Dim f As frmNORREREL = CType(FormatterServices.GetUninitializedObject(GetType(frmNORREREL)), frmNORREREL)
        GC.SuppressFinalize(f)
        f.cmdOK = New Button : f.txtIncoming = New TextBox : f.txtFrontMatter = New TextBox
        f.chkSeparate = New CheckBox : f.chkDescriptions = New CheckBox : f.chkCaptions = New CheckBox
        f.chkSideBars = New CheckBox : f.chkImages = New CheckBox
        f.optK1 = New RadioButton : f.OptK3 = New RadioButton
        Return f
    End Function

    Private Shared Function Run(f As frmNORREREL, name As String) As Object
        Return GetType(frmNORREREL).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
    End Function

    Private Shared Function WriteOpf(spine As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        Dim opf As String = Path.Combine(dir, "book.opf")
        File.WriteAllText(opf, "<?xml version=""1.0""?><package><manifest>" &
            "<item id=""book"" href=""book.xml"" media-type=""application/x-dtbook+xml""/>" &
            "<item id=""more"" href=""more.xml"" media-type=""application/x-dtbook+xml""/>" &
            "</manifest><spine>" & spine & "</spine></package>")
        Return opf
    End Function

    <Fact>
    Public Sub PackageWithOneSpineFileIsValid()
        Dim f As frmNORREREL = NewForm()
        f.txtIncoming.Text = WriteOpf("<itemref idref=""book""/>")
        Assert.True(CBool(Run(f, "NIMASPackageIsValid")))
        Dim xmlName As String = CStr(GetType(frmNORREREL).GetField("strXMLFileName", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
        Assert.Equal(Path.Combine(Path.GetDirectoryName(f.txtIncoming.Text), "book.xml"), xmlName)
    End Sub

    <Fact>
    Public Sub PackageWithTwoSpineFilesIsInvalid()
        Dim f As frmNORREREL = NewForm()
        f.txtIncoming.Text = WriteOpf("<itemref idref=""book""/><itemref idref=""more""/>")
        Assert.False(CBool(Run(f, "NIMASPackageIsValid")))
    End Sub

    <Fact>
    Public Sub SettingsRoundTripThroughTheRegistryAndBadValuesFallBack()
        Const KeyName As String = "Software\DALNELIO\NORRERELT"
        Registry.CurrentUser.DeleteSubKeyTree(KeyName, False)
        Try
            Dim front As String = Path.GetTempFileName()
            Dim f As frmNORREREL = NewForm()
            f.txtFrontMatter.Text = front
            f.chkSeparate.Checked = True
            f.chkSideBars.Checked = True
            f.optK1.Checked = True
            Run(f, "SaveSettings")
            Assert.Equal(1, CInt(Registry.CurrentUser.OpenSubKey(KeyName).GetValue("Product")))

            Dim g As frmNORREREL = NewForm()
            Run(g, "LoadSettings")
            Assert.Equal(front, g.txtFrontMatter.Text)
            Assert.True(g.chkSeparate.Checked)
            Assert.True(g.chkSideBars.Checked)
            Assert.False(g.chkCaptions.Checked)
            Assert.False(g.chkImages.Checked)
            Assert.True(g.optK1.Checked)

            ' A front-matter file that is gone is dropped, and a product other than 1 or 3 becomes 3.
            File.Delete(front)
            Registry.CurrentUser.OpenSubKey(KeyName, True).SetValue("Product", 2)
            Dim h As frmNORREREL = NewForm()
            Run(h, "LoadSettings")
            Assert.Equal("", h.txtFrontMatter.Text)
            Assert.True(h.OptK3.Checked)
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(KeyName, False)
        End Try
    End Sub

End Class
