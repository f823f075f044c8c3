Option Strict Off
Option Explicit On
' Called by the pre-patcher, the patcher and NORREREL; the folder, version and error-list helpers of the patchers are at the end.
Public Module modDirUtils
	
	'A few background routines, including the log file routine and functions to
	'split file names into paths and file names
	
	
	'some code in here for error handling
	Public boolLogInFile As Boolean
	Private strLogFileName As String
	Private strErrorMessages As String = ""
	
	Private strFindCaption As String
	Private lngFoundWindow As Integer
	
	
	''' <summary>
	''' 52 bytes is the 13 four-byte fields of typFixedFileInfo.
	''' </summary>
	Private Const lngFFILen As Integer = 52
	
	Private Structure typFixedFileInfo
		Dim lngSignature As Integer
		Dim lngStrucVersion As Integer
		Dim lngFileVersionMS As Integer
		Dim lngFileVersionLS As Integer
		Dim lngProdVersionMS As Integer
		Dim lngProdVersionLS As Integer
		Dim lngFileFlagsMask As Integer
		Dim lngFileFlags As Integer
		Dim lngFileOS As Integer
		Dim lngFileType As Integer
		Dim lngFileSubType As Integer
		Dim lngFileDateMS As Integer
		Dim lngFileDateLS As Integer
	End Structure
	
	' select a log file name before installation
	Public Sub SelectLogFileName(ByRef strFileName As String)
		strLogFileName = strFileName
	End Sub
	
	'inputs = error message string , error message class
	'based on classes 1 = error and 2 = warning
	Public Sub LogInFile(ByRef intErrClass As Short, ByRef strErrMsg As String)
		' Logging never raises. If the log name has not been set through SelectLogFileName, or the
		' file cannot be opened, the call does nothing.
		On Error Resume Next
		' Errors (class 1) are also kept for GetAccumulatedErrorMessages, whether or not logging is on.
		If intErrClass = 1 Then strErrorMessages = strErrorMessages & strErrMsg & vbCrLf
		If boolLogInFile Then
			Dim hFileNum As Short
			hFileNum = FreeFile
			' The file is opened and closed on each call, and each message appends one line of
			' time, class and message.
			FileOpen(hFileNum, strLogFileName, OpenMode.Append)
			PrintLine(hFileNum, Now, intErrClass, strErrMsg)
			FileClose(hFileNum)
		End If
	End Sub
	
	' split file path/name into path and name.
	Public Sub SplitPath(ByRef filePath As String, ByRef outPath As String, ByRef outName As String)
		Dim lenSt As Short
		Dim backslash_pos As Short
		outPath = ""
		outName = ""
		lenSt = Len(filePath)
		If lenSt = 0 Then Exit Sub
		' The path part keeps its trailing backslash. Example: "C:\a\b.txt" gives "C:\a\" and
		' "b.txt". "C:b.txt" gives "C:.\" and "b.txt". With no drive or backslash the whole text
		' is the name.
		backslash_pos = InStrRev(filePath, "\")
		If backslash_pos Then
			outPath = Left(filePath, backslash_pos)
			outName = Mid(filePath, backslash_pos + 1)
		Else
			If Mid(filePath, 2, 1) = ":" Then
				outPath = Left(filePath, 2) & ".\"
				outName = Right(filePath, lenSt - 2)
			Else
				outName = filePath
			End If
		End If
	End Sub
	
	' split file name into name and extension
	Public Sub SplitName(ByRef fileName As String, ByRef outName As String, ByRef outExt As String)
		Dim dot_pos As Short
		' Splits at the last dot and keeps the dot in the extension. Example: "a.b.txt" gives
		' "a.b" and ".txt".
		dot_pos = InStrRev(fileName, ".")
		If dot_pos = 0 Then
			outName = fileName
			outExt = ""
		Else
			outName = Left(fileName, dot_pos - 1)
			outExt = Mid(fileName, dot_pos)
		End If
	End Sub
	
	'------------------------------------------------------------------
	'function deletes file
	Public Sub SafeKill(ByRef strName As String)
		On Error Resume Next
		Kill(strName)
	End Sub
	
	'clears read-only attribute of file (if set) so file can be overwritten or deleted
	Public Sub ClearRO(ByRef strName As String)
		On Error GoTo CantClear
		Dim intAttrib As Short
		intAttrib = GetAttr(strName)
		If (intAttrib And FileAttribute.ReadOnly) <> 0 Then
			' Subtraction only clears the bit because the bit was checked to be set first.
			intAttrib = intAttrib - FileAttribute.ReadOnly
			SetAttr(strName, intAttrib)
		End If
		On Error Resume Next
		Exit Sub
		'errors are ignored
CantClear: 
	End Sub
	
	'function assumes name passed A is a directory
	'- if open leads to error - "backs up a level"
	Public Function BackUpOneLevel(ByRef strPath As String) As String
		Dim sPath As String
		If Right(strPath, 1) = "\" Then
			sPath = Left(strPath, Len(strPath) - 1)
		Else
			sPath = strPath
		End If
		Dim strParentDir As String
		Dim lngPosition As Short
		' Searching after removing a trailing backslash makes "C:\a\b\" and "C:\a\b" both give
		' "C:\a\".
		lngPosition = InStrRev(sPath, "\")
		If lngPosition > 1 Then
			strParentDir = Left(strPath, lngPosition)
		Else
			strParentDir = sPath
		End If
		BackUpOneLevel = strParentDir
	End Function
	
	
	'------------------------------------------------------------------
	' Checks whether a file exists. A simplified version of fubFileOrDirExists
	' given at the MS site.
	Public Function FileExists(ByRef strName As String) As Boolean
		Dim intAttribute As Short
		
		' Ignore errors in this function.
		On Error Resume Next
		FileExists = False
		intAttribute = GetAttr(strName)
		' Reading Err works only because of Resume Next. A directory counts as not a file.
		If Err.Number = 0 Then
			If (intAttribute And FileAttribute.Directory) = 0 Then
				FileExists = True
			End If
		End If
		' Restore generic error handler.
		On Error GoTo 0
	End Function
	
	'------------------------------------------------------------------
	' Checks whether a folder exists.
	Public Function FolderExists(ByRef strName As String) As Boolean
		Dim intAttribute As Short
		Dim outName As String
		
		' Ignore errors in this function.
		On Error GoTo NotFound
		
		FolderExists = False
		outName = strName
		' GetAttr function fails if the name ends with \, so cut it off!
		If Right(strName, 1) = "\" Then
			' A single "\" or a name ending in "\\" is passed on unchanged.
			If Len(strName) > 1 And Right(strName, 2) <> "\\" Then
				outName = Left(strName, Len(strName) - 1)
			End If
		End If
		intAttribute = GetAttr(outName)
		If (intAttribute And FileAttribute.Directory) Then
			FolderExists = True
		Else
			FolderExists = False
		End If
' A missing path makes GetAttr fail and jump here, leaving False.
NotFound: 
	End Function

	'------------------------------------------------------------------
	' The install folder of a product, without a trailing backslash: the folder of its program as
	' registered under App Paths ("K3000" is Welnemex 3000.exe, any other product <product>.exe),
	' else for K3000 the ProgramPath value of its Installed key. "" when neither is set.
	Public Function GetProgDir(ByVal strProduct As String) As String
		Dim strExe As String = IIf(strProduct = "K3000", "Welnemex 3000.exe", strProduct & ".exe")
		Dim strPath As String = Nothing
		Dim strKey As String
		For Each strKey In New String() {"SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\", "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\App Paths\"}
			If modSpcFldr.QueryValueHKLM(strKey & strExe, "", strPath) AndAlso Not String.IsNullOrEmpty(strPath) Then
				GetProgDir = System.IO.Path.GetDirectoryName(strPath.Trim(""""c))
				LogInFile(0, String.Format("{0} is installed in {1}", strProduct, GetProgDir))
				Exit Function
			End If
		Next
		GetProgDir = ""
		If strProduct = "K3000" Then
			For Each strKey In New String() {"SOFTWARE\DALNELIO\Welnemex 3000\Installed", "SOFTWARE\Wow6432Node\DALNELIO\Welnemex 3000\Installed"}
				If modSpcFldr.QueryValueHKLM(strKey, "ProgramPath", strPath) AndAlso Not String.IsNullOrEmpty(strPath) Then
					GetProgDir = strPath.TrimEnd("\"c)
					Exit For
				End If
			Next
		End If
		LogInFile(0, String.Format("{0} is installed in [{1}]", strProduct, GetProgDir))
	End Function

	' The shared "Common" folder that sits beside the product folder.
	Public Function GetCommonDir(ByVal strProgDir As String) As String
		GetCommonDir = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(strProgDir), "Common")
	End Function

	' Reads the file version; False when the file is missing or carries none.
	Public Function GetVNum(ByVal strFile As String, ByRef intMajor As Integer, ByRef intMinor As Integer, ByRef intBuild As Integer) As Boolean
		GetVNum = False
		If Not System.IO.File.Exists(strFile) Then Exit Function
		Dim vi As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(strFile)
		If vi.FileVersion Is Nothing Then Exit Function
		intMajor = vi.FileMajorPart
		intMinor = vi.FileMinorPart
		intBuild = vi.FileBuildPart
		GetVNum = True
	End Function

	' 1 when strFile should replace strToFile (strToFile is missing, or strFile has the higher file
	' version, or with equal or no versions the later write time), 0 when they are alike, -1 when
	' strToFile is newer, 2 when strFile is missing.
	Public Function FileNewer(ByVal strFile As String, ByVal strToFile As String) As Short
		If Not FileExists(strFile) Then Return 2
		If Not FileExists(strToFile) Then Return 1
		Dim vFrom As String = System.Diagnostics.FileVersionInfo.GetVersionInfo(strFile).FileVersion
		Dim vTo As String = System.Diagnostics.FileVersionInfo.GetVersionInfo(strToFile).FileVersion
		Dim verFrom As Version = Nothing
		Dim verTo As Version = Nothing
		Dim intCompare As Integer = 0
		If Version.TryParse(vFrom, verFrom) And Version.TryParse(vTo, verTo) Then
			intCompare = verFrom.CompareTo(verTo)
		End If
		If intCompare = 0 Then
			intCompare = System.IO.File.GetLastWriteTimeUtc(strFile).CompareTo(System.IO.File.GetLastWriteTimeUtc(strToFile))
		End If
		Return Math.Sign(intCompare)
	End Function

	' The errors (class 1) logged through LogInFile so far, one a line.
	Public Function GetAccumulatedErrorMessages() As String
		GetAccumulatedErrorMessages = strErrorMessages
	End Function

	' Lets every account read and write the folder, its subfolders and files.
	Public Sub SetDirReadWriteEveryonePerms(ByVal strDir As String)
		Try
			If Not System.IO.Directory.Exists(strDir) Then Exit Sub
			Dim dirInfo As New System.IO.DirectoryInfo(strDir)
			Dim security As System.Security.AccessControl.DirectorySecurity = dirInfo.GetAccessControl()
			Dim everyone As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
			security.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(everyone, System.Security.AccessControl.FileSystemRights.Modify Or System.Security.AccessControl.FileSystemRights.Synchronize, System.Security.AccessControl.InheritanceFlags.ContainerInherit Or System.Security.AccessControl.InheritanceFlags.ObjectInherit, System.Security.AccessControl.PropagationFlags.None, System.Security.AccessControl.AccessControlType.Allow))
			dirInfo.SetAccessControl(security)
			LogInFile(0, String.Format("Everyone may now read and write {0}", strDir))
		Catch ex As Exception
			LogInFile(1, String.Format("Cannot open {0} to everyone: {1}", strDir, ex.Message))
		End Try
	End Sub
End Module
