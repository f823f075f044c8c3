Option Explicit On
Option Strict On

Module Module1
	
	' ============================================================================

	Public Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hwnd As Integer, ByVal className As String, ByVal size As Integer) As Integer
	Public Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
	Public Declare Function FindWindow Lib "user32"  Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
	Public Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer
	Public Declare Function OpenIcon Lib "user32" (ByVal hwnd As Integer) As Integer

    Public fMainForm As frmMain           'our main window
    Public HelpFile As String             'the compressed HTML file we're going to display from (in chm format)
    Public Topic As String                'the HTML page within HelpFile to display
    Public VoiceIndex As Short            'the 1-based position into the voice name TTSOCX array specifying which voice to use (defaults to Andrew); if specified as 0, the user turned the +Voice option off
    Public HomeURL As String              'the HTML page we'll show when the user clicks the Home button (defaults to Topic, set by the /h <home_topic> option)
    Public IndexURL As String             'the HTML page we'll show when the user clicks the Index button (doesn't default to anything; the Index button is hidden unless /i was specified)
    Public WordColor As Short             '0 - 15 VB color code
    Public SentColor As Short             '0 - 15 VB color code
    Public ReadingSpeed As Short          'integer reading speed in words per minute
    Public Quiet As Boolean               'true means the user selected /q
    Public ColorNames(15) As String       'maps the VB color code to a color name

    Public Const COLOR_BLACK As Short = 0
    Public Const COLOR_BLUE As Short = 1
    Public Const COLOR_GREEN As Short = 2
    Public Const COLOR_CYAN As Short = 3
    Public Const COLOR_RED As Short = 4
    Public Const COLOR_MAGENTA As Short = 5
    Public Const COLOR_YELLOW As Short = 6
    Public Const COLOR_LT_GRAY As Short = 7
    Public Const COLOR_GRAY As Short = 8
    Public Const COLOR_LT_BLUE As Short = 9
    Public Const COLOR_LT_GREEN As Short = 10
    Public Const COLOR_LT_CYAN As Short = 11
    Public Const COLOR_LT_RED As Short = 12
    Public Const COLOR_LT_MAGENTA As Short = 13
    Public Const COLOR_LT_YELLOW As Short = 14
    Public Const COLOR_WHITE As Short = 15

	' ============================================================================
	' MAIN
	
	Sub Main()
		Dim args() As String
		Dim StatusMsg As String
		
		' Arguments land at indices 1 to 18; index 0 of the returned array is never filled, so
		' ParseArguments sees it as an empty first entry.
		args = GetCommandLine(18)
		
        HelpFile = "c:\\program files (x86)\\Welnemex Educational Systems\\Welnemex 3000\\Help\\k3000_help.chm"
		' -1 marks a colour as not given; ParseArguments only overwrites it with an in-range
		' value, so a missing or out-of-range colour still shows the usage message.
		SentColor = -1
		WordColor = -1
		Quiet = False
		
		Call ParseArguments(args)
		
        ' Another process with the same name means an instance is already open; in that case the
        ' option check below is skipped and the main window opens even with options missing.
        Dim AlreadyRunning As Boolean = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1
		' A VoiceIndex of 0 counts as missing only when /q was not given; a ReadingSpeed of 0
		' always counts as missing.
		If Not AlreadyRunning And (HelpFile = "" Or Topic = "" Or (VoiceIndex = 0 And Not Quiet) Or SentColor = -1 Or WordColor = -1 Or ReadingSpeed = 0) Then
			' StatusMsg is used only as the line break between usage lines.
			StatusMsg = vbCrLf
            MsgBox("Usage: QuataLor <chm file> /t <topic> [/h <home_topic>] [/i <index_topic>] {/v <voice> | /q} /s <sentence_color> /w <word_color> /r <reading_speed> /L=<language>" & StatusMsg & "   chm file - a compressed HTML file" & StatusMsg & "   topic - the HTML page within the <chm file> to display, e.g. topic.htm" & StatusMsg & "   home_topic - the HTML page within the <chm file> to display when the user clicks the Home button (if not specified, it's the same as <topic>)" & StatusMsg & "   index_topic - the HTML page within the <chm file> to display when the user clicks the Index button (if not specified, the Index button is hidden)" & StatusMsg & "   voice - a 1-based index into the list of TTS.OCX voices specifying which voice to use" & StatusMsg & "   /q - Quiet (no voice needed)" & StatusMsg & "   sentence_color - integer representing the VB QBColor color code (0 - 15)" & StatusMsg & "   word_color - integer representing the VB QBColor color code (0 - 15)" & StatusMsg & "   reading_speed - integer reading speed in words per minute" & StatusMsg & "   language - user interface language")
		Else
			fMainForm = New frmMain
			System.Windows.Forms.Application.Run(fMainForm)
		End If
	End Sub

    ' ============================================================================
    ' Parse cmd line args - this cannot handle any kind of complexity but it's a start

    Function GetCommandLine(Optional ByVal MaxArgs As Integer = 0) As String()
        'Purpose   :  Parses the command line into individual strings and returns
        '             them as a formal array
        'Outputs   :  Returns the arguments as a string array
        Dim strArgs() As String
        Dim intNumArgs As Integer
        Dim strChar As Char
        Dim i As Integer
        Dim bInQuotes As Boolean
        Dim bNewArg As Boolean
        Dim cmd As String
        Dim lenCmd As Integer

        'initialize array to maximum number of arguments
        If IsNothing(MaxArgs) Then
            MaxArgs = 10
        End If
        ' Index 0 stays unused, so MaxArgs + 1 slots hold MaxArgs arguments, e.g. 18 gives indices
        ' 0 to 18.
        ReDim strArgs(MaxArgs)

        'initialize working variables
        intNumArgs = 0
        bInQuotes = False
        bNewArg = False

        'get entire command line
        cmd = Command()

        lenCmd = Len(cmd)

        'loop through command line
        For i = 1 To lenCmd
            'get ith character
            strChar = CChar(Mid(cmd, i, 1))

            'see if we are starting or ending a quoted argument
            If strChar = """"c Then
                ' The quote characters themselves are kept in the argument text; they only decide
                ' whether spaces and tabs split arguments.
                bInQuotes = Not bInQuotes
            End If

            'see if a new argument is starting
            If strChar <> " " And strChar <> vbTab Then
                'it is - see if this is the first character
                If Not bNewArg Then
                    ' Checked before the count grows, so at most MaxArgs arguments are kept and
                    ' the rest of the line is dropped.
                    If intNumArgs = MaxArgs Then
                        'reached maximum number of arguments
                        Exit For
                    End If
                    'first character so increment count
                    intNumArgs = intNumArgs + 1
                    'no longer first character
                    bNewArg = True
                End If

                'add character to current argument
                strArgs(intNumArgs) = strArgs(intNumArgs) & CStr(strChar)

            Else
                'space or tab - see if quoted
                If bInQuotes Then
                    'if so it is part of the argument
                    strArgs(intNumArgs) = strArgs(intNumArgs) & CStr(strChar)

                Else
                    'not quoted so terminate argument
                    bNewArg = False
                End If
            End If
        Next i

        'resize the array to the actual number of arguments
        ReDim Preserve strArgs(intNumArgs)

        'return arguments as array of strings
        GetCommandLine = strArgs

    End Function
    ' ============================================================================
    Sub ParseArguments(ByRef args As String())
		Dim i As Short
		
		If args Is Nothing Then
			'no command line args
		Else
			
			' The upper bound is read once; the branches below step i past a flag's value, and
			' Next then moves on to the token after it.
			For i = 0 To CShort(UBound(args))
				If (args(i) = "/t" Or args(i) = "-t") And i < UBound(args) Then 
					i = CShort(i + 1)
					Topic = args(i)
                ElseIf (args(i) = "/h" Or args(i) = "-h") And i < UBound(args) Then
                    i = CShort(i + 1)
                    HomeURL = args(i)
                ElseIf (args(i) = "/i" Or args(i) = "-i") And i < UBound(args) Then
                    i = CShort(i + 1)
                    IndexURL = args(i)
                ElseIf (args(i) = "/s" Or args(i) = "-s") And i < UBound(args) Then
                    i = CShort(i + 1)
                    ' The range is tested on the double before CShort rounds it, so 14.6 is stored
                    ' as 15 while 15.6 is ignored; non-numeric text is ignored too.
                    If IsNumeric(args(i)) AndAlso (CDbl(args(i)) >= COLOR_BLACK And CDbl(args(i)) <= COLOR_WHITE) Then
                        SentColor = CShort(args(i))
                    End If
                ElseIf (args(i) = "/w" Or args(i) = "-w") And i < UBound(args) Then
                    i = CShort(i + 1)
                    If IsNumeric(args(i)) AndAlso (CDbl(args(i)) >= COLOR_BLACK And CDbl(args(i)) <= COLOR_WHITE) Then
                        WordColor = CShort(args(i))
                    End If
                ElseIf (args(i) = "/r" Or args(i) = "-r") And i < UBound(args) Then
                    i = CShort(i + 1)
                    ' Non-numeric text or values outside the Short range are ignored.
                    If FitsShort(args(i)) Then ReadingSpeed = CShort(args(i))
                ElseIf (args(i) = "/q" Or args(i) = "-q") Then
                    Quiet = True
                    'suppress this arg; it's for Java (c:\program files\ozhelp\ozhelp.jar) only
                ElseIf Left(args(i), 3) = "/L=" Then
                    'do nothing
                ElseIf (args(i) = "/v" Or args(i) = "-v") And i < UBound(args) Then
                    i = CShort(i + 1)
                    If FitsShort(args(i)) Then VoiceIndex = CShort(args(i))
                ElseIf args(i) <> "" Then
                    ' Any unrecognised non-empty token becomes the help file, so the last such token wins.
                    HelpFile = args(i)
                End If
            Next

            ' Done after the loop so /h overrides the default wherever it appears on the line.
            If HomeURL = "" Then
                HomeURL = Topic
            End If

        End If
	End Sub
	
	Private Function FitsShort(ByVal s As String) As Boolean
		Return IsNumeric(s) AndAlso Math.Round(CDbl(s)) >= Short.MinValue AndAlso Math.Round(CDbl(s)) <= Short.MaxValue
	End Function
	
	''' <summary>
	''' Cuts at the first null character, e.g. "abc" &amp; Chr(0) &amp; "xy" becomes "abc"; being
	''' ByRef, the caller's variable is cut too.
	''' </summary>
	Function StripNulls(ByRef OriginalStr As String) As String
		'This removes extra Nulls so comparisons will work
		
		If InStr(OriginalStr, Chr(0), CompareMethod.Binary) > 0 Then OriginalStr = Left(OriginalStr, InStr(OriginalStr, Chr(0), CompareMethod.Binary) - 1)
		StripNulls = OriginalStr
		
	End Function
End Module
