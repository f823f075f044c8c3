Imports System.Reflection
' Starts the calculator's own set-up once (catalogue, InitVars) and drives its forms as a user would.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Calc
    Private started As Boolean

    Public Sub Start()
        If started Then Return
        started = True
        modUtlApp.InitBabelizer("CalcMsg.txt", "CalcUIBounds.xml")
        modVarApp.InitVars()
    End Sub

    ''' <summary>Shows a view as modMain does (without the modal loop) after the program's start.</summary>
    Public Function Open(Of T As Form)(ByVal f As T) As T
        Start()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The open form of that type, such as a reader a menu item showed.</summary>
    Public Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().First()
    End Function

    ''' <summary>Runs the action and returns what the speech stand-in printed (its TTS: lines).</summary>
    Public Function Listen(ByVal action As Action) As String
        Dim out As New StringWriter()
        Dim old As TextWriter = Console.Out
        Console.SetOut(out)
        Try
            action()
            Application.DoEvents()
        Finally
            Console.SetOut(old)
        End Try
        Return out.ToString()
    End Function

    ''' <summary>Clicks the keys in order (or moves the focus to a control) and returns what was spoken.</summary>
    Public Function Press(ByVal ParamArray keys() As Control) As String
        Return Listen(Sub()
                          For Each k As Control In keys
                              If TypeOf k Is Button Then CType(k, Button).PerformClick() Else k.Select()
                              Application.DoEvents()
                          Next
                      End Sub)
    End Function
    ''' <summary>The view's (or a box's) own KeyDown handler, as a key press on it raises it.</summary>
    Public Sub Key(ByVal f As Control, ByVal k As Keys)
        f.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    ''' <summary>A key as the focused list (or reader box) receives it: its key down and key up messages.</summary>
    Public Sub ListKey(ByVal list As Control, ByVal k As Keys)
        For Each msg As Integer In {&H100, &H101}
            list.WindowTarget.OnMessage(Message.Create(list.Handle, msg, New IntPtr(k), IntPtr.Zero))
        Next
        Application.DoEvents()
    End Sub
End Module
