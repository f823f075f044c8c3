Option Strict On
Option Explicit On


Imports Microsoft.Win32


Public Module modSpcFldr

    Private Const HKEY_CURRENT_USER As String = "HKEY_CURRENT_USER"
    Private Const HKEY_LOCAL_MACHINE As String = "HKEY_LOCAL_MACHINE"

    'QueryValue and WriteValue use arguments, so they can be shared between DAL and code in the patcher
    '(same with GetxxxxxFolder functions)
	Public Function QueryValue(ByVal sKeyName As String, ByVal sValueName As String, ByRef result As String) As Boolean
		Try
			Dim regKey = HKEY_CURRENT_USER & "\" & sKeyName
			result = CStr(Registry.GetValue(regKey, sValueName, Nothing))
			Return True
		Catch ex As System.Exception
			Return False
		End Try
	End Function

    Public Function QueryValue(ByVal sKeyName As String, ByVal sValueName As String, ByRef result As UInteger) As Boolean
        Try
            Dim regKey = HKEY_CURRENT_USER & "\" & sKeyName
            result = CUInt(Registry.GetValue(regKey, sValueName, Nothing))
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    Public Function WriteValue(ByVal sKeyName As String, ByVal sValueName As String, ByVal result As Integer) As Boolean
		Try
			Registry.SetValue(HKEY_CURRENT_USER & "\" & sKeyName, sValueName, result, RegistryValueKind.DWord)
			Return True
		Catch ex As System.Exception
			Return False
		End Try
	End Function

    Public Function QueryValueHKLM(ByVal sKeyName As String, ByVal sValueName As String, ByRef result As String) As Boolean
        Try
            Dim regKey = HKEY_LOCAL_MACHINE & "\" & sKeyName
            result = CStr(Registry.GetValue(regKey, sValueName, Nothing))
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    Public Function QueryValueHKLM(ByVal sKeyName As String, ByVal sValueName As String, ByRef result As UInteger) As Boolean
        Try
            Dim regKey = HKEY_LOCAL_MACHINE & "\" & sKeyName
            result = CUInt(Registry.GetValue(regKey, sValueName, Nothing))
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    Public Function GetCommonAppDataFolder() As String
        Return System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
    End Function

    Public Function GetAppDataFolder() As String
        Return My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
    End Function
    Public Function GetMyDocFolder() As String
        Return My.Computer.FileSystem.SpecialDirectories.MyDocuments

    End Function

    ' The user's documents folder, where the patch finds the user's files.
    Public Function GetDocDir() As String
        Return GetMyDocFolder()
    End Function

    ' The shared documents folder of the product's writing templates.
    Public Function GetWritingTemplatesDir() As String
        Return System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonDocuments), "DALNELIO", "Writing Templates")
    End Function

    ' The 32-bit program files folder (the only one on a 32-bit system).
    Public Function GetProgramFilesDirectory() As String
        Dim sDir As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFilesX86)
        If String.IsNullOrEmpty(sDir) Then sDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles)
        Return sDir
    End Function
End Module
