' Loads message and UI-bound resources and refuses to run if another process has the same name. It
' then shows one of four calculator views as a modal dialog, picked by intCalcView. This repeats
' while boolSwitchingView stays True.
Imports TTSLib
Module modMain
	
	<STAThread()> _
	Sub Main()
		Dim boolDuplicateInst As Boolean
        InitBabelizer("CalcMsg.txt", "CalcUIBounds.xml")
        ' The array's upper bound is above 0 only when two or more processes, this one included,
        ' share the name.
        boolDuplicateInst = UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0

        If boolDuplicateInst Then
            MsgBox("Duplicate Instance")

        Else
            Call InitVars()

            Dim boolFirstLoad As Boolean
            boolFirstLoad = False
            boolSwitchingView = True
            While boolSwitchingView
                If intCalcView = 0 Then
                    frmScientific.ShowDialog()
                ElseIf intCalcView = 1 Then
                    frmStatistics.ShowDialog()
                ElseIf intCalcView = 2 Then
                    frmStandard.ShowDialog()
                ElseIf intCalcView = 3 Then
                    frmBusiness.ShowDialog()
                End If

            End While
        End If

    End Sub
End Module
