' Adds an ActiveX AppWMSpy control field to the partial frmBusiness calculator form.
Imports Microsoft.Win32
Imports LoudControls
Imports System.Math
Imports System.Resources
Imports System.Security.Principal


Partial Friend Class frmBusiness
    Inherits frmCalculatorBase

#Region "events"
    ''' <summary>
    ''' WithEvents lets methods declared with Handles AppSpy receive this control's events.
    ''' </summary>
    Public WithEvents AppSpy As AxAPPWMSPYLib.AxAppWMSpy

#End Region


End Class
