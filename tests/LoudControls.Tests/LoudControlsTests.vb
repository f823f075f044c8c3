Imports LoudControls
Imports TTSLib

''' <summary>
''' The talking controls on a host form, joined to a voice of the speech stand-in (AxTTS) the way
''' the calculator's forms join them (SetVoice, SetReferee, Quiescent = False). What the controls
''' say is read back from the stand-in's "TTS: " lines. Keys go to a control as window messages.
''' </summary>
Public Class LoudControlsTests
    Implements IDisposable

    Private ReadOnly host As New Form
    Private ReadOnly tts As New AxTTSLib.AxTTS
    Private ReadOnly other As New TextBox
    Private ReadOnly spoken As New StringWriter
    Private ReadOnly oldOut As TextWriter = Console.Out
    Private ReadOnly objVoice As voice
    Private ReadOnly objReferee As RefereedVoice

    Public Sub New()
        host.Controls.Add(tts)
        host.Controls.Add(other)
        host.Show()
        Application.DoEvents()
        objVoice = tts.Voices(1)
        objVoice.Activate()
        objReferee = objVoice.Referee(2)
        Console.SetOut(spoken)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Console.SetOut(oldOut)
        host.Close()
        host.Dispose()
    End Sub

    Private Function Said() As String()
        Application.DoEvents()
        Return spoken.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Where(Function(l) l.StartsWith("TTS: ")).Select(Function(l) l.Substring(5).TrimEnd()).ToArray()
    End Function

    Private Shared Sub Press(ctl As Control, key As Keys, Optional ch As Char = Nothing)
        ctl.WindowTarget.OnMessage(Message.Create(ctl.Handle, &H100, New IntPtr(key), IntPtr.Zero))
        If ch <> Nothing Then ctl.WindowTarget.OnMessage(Message.Create(ctl.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero))
        ctl.WindowTarget.OnMessage(Message.Create(ctl.Handle, &H101, New IntPtr(key), IntPtr.Zero))
        Application.DoEvents()
    End Sub

    Private Shared Sub Type(ctl As Control, text As String)
        For Each c In text
            Press(ctl, CType(AscW(Char.ToUpper(c)), Keys), c)
        Next
    End Sub

    Private Sub Focus(ctl As Control)
        ctl.Focus()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub TextBox_AnnouncesItselfAndEchoesTypedWords()
        Dim box As New LoudTextBox With {.AnnounceNil = "Name, blank", .EchoWords = True}
        host.Controls.Add(box)
        box.SetVoice(objVoice)
        box.SetReferee(objReferee)
        box.Quiescent = False
        Focus(box)
        Type(box, "hi there ")
        Assert.Equal("hi there ", box.Text)
        Assert.Equal({"Name, blank", "hi", "there"}, Said())
        Type(box, "ł")                                          ' outside the ANSI code page
        Assert.Equal("hi there ł", box.Text)
    End Sub

    <Fact>
    Public Sub TextBox_SpellsItsTextAndSaysItsSelection()
        Dim box As New LoudTextBox With {.Announcement = "Initials %%", .Text = "Ab cd"}
        host.Controls.Add(box)
        box.SetVoice(objVoice)
        box.SetReferee(objReferee)
        box.Quiescent = False
        Focus(box)
        Press(box, Keys.L, ChrW(12))
        box.Select(3, 2)
        Press(box, Keys.Y, ChrW(25))
        Press(box, Keys.Y, ChrW(25))
        Assert.Equal("Ab cd", box.Text)
        Assert.Equal({3, 2}, {box.SelectionStart, box.SelectionLength})
        Assert.Equal({"Initials Ab cd", "Ab cd Cap A b space c d", "cd", "cd"}, Said())
    End Sub

    <Fact>
    Public Sub ListBox_SaysItemNOfMOnAMove()
        Dim list As New LoudListBox With {.ListPosAct = 1, .ListPosStr = "item %% of %%"}
        host.Controls.Add(list)
        list.AddItem("Degrees", "Angles in degrees")
        list.AddItem("Radians", "Angles in radians")
        list.SelectedIndex = 0
        list.SetVoice(objVoice)
        list.SetReferee(objReferee)
        list.Quiescent = False
        Focus(list)
        Press(list, Keys.Down)
        Press(list, Keys.Down)
        Assert.Equal(1, list.SelectedIndex)
        Assert.Equal({"Angles in degrees, item 1 of 2", "Radians, item 2 of 2", "End of list."}, Said())
        list.Circular = True
        Press(list, Keys.Down)                                   ' wraps to the first item and stays there
        Assert.Equal(0, list.SelectedIndex)
        list.SelectedIndex = -1                                  ' nothing selected: nothing to say or spell
        Press(list, Keys.F7)
        Press(list, Keys.L, ChrW(12))
        Press(list, Keys.Y, ChrW(25))
        Assert.Equal(-1, list.SelectedIndex)
    End Sub

    <Fact>
    Public Sub NumericBox_RefusesAValueOutOfRangeAndSaysSo()
        Dim box As New LoudNumericTextBox With {.Minimum = 1, .Maximum = 12, .Announcement = "Month %%", .Text = "20"}
        host.Controls.Add(box)
        box.SetVoice(objVoice)
        box.SetReferee(objReferee)
        box.Quiescent = False
        Focus(box)
        Focus(other)
        Assert.Equal("12", box.Text)
        Focus(box)
        Press(box, Keys.End)
        Type(box, "3")
        Assert.Equal("12", box.Text)
        Assert.Equal({"Month 20", "12", "Month 12", "12"}, Said())
        Dim wide As New LoudNumericTextBox With {.Maximum = 20000, .Text = "9999"}
        host.Controls.Add(wide)
        Focus(wide)
        Press(wide, Keys.End)
        Type(wide, "9")                                         ' 99999 is refused, not an overflow
        Assert.Equal("9999", wide.Text)
    End Sub
End Class
