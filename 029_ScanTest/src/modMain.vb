' Holds LaunchInfo, text the form shows in its status bar.
Option Strict Off
Option Explicit On
Module modMain
	
	Public LaunchInfo As String
	
	
End Module
