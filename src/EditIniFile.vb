Imports System.Runtime.InteropServices
''' <summary>
''' Wraps the ANSI kernel32 profile functions for INI access, plus plain text-file and path-name
''' helpers.
''' </summary>
Module EditIniFile

    ' The input strings go as LPStr: a plain ByVal String of a Declare is copied back after the call, which mono does
    ' from the first Len(s) UTF-8 bytes, garbling or failing on non-ASCII text and failing on Nothing.

    ''' <summary>
    ''' 获取Ini文件内容
    ''' </summary>
    ''' <param name="lpAppName"></param>
    ''' <param name="lpKeyName"></param>
    ''' <param name="nDefault"></param>
    ''' <param name="lpFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Declare Function GetPrivateProfileInt Lib "kernel32" Alias _
    "GetPrivateProfileIntA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpAppName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName _
    As String, ByVal nDefault As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) _
    As Integer

    ''' <summary>
    ''' 获取Ini文件内容
    ''' </summary>
    ''' <param name="lpAppName"></param>
    ''' <param name="lpKeyName"></param>
    ''' <param name="lpDefault"></param>
    ''' <param name="lpReturnedString"></param>
    ''' <param name="nSize"></param>
    ''' <param name="lpFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias _
    "GetPrivateProfileStringA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpAppName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal _
    lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpDefault As String, ByVal _
    lpReturnedString As String, ByVal nSize As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName _
    As String) As Integer

    ''' <summary>
    ''' 写入Ini文件
    ''' </summary>
    ''' <param name="lpAppName"></param>
    ''' <param name="lpKeyName"></param>
    ''' <param name="lpString"></param>
    ''' <param name="lpFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias _
    "WritePrivateProfileStringA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpAppName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal _
    lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As _
    String) As Integer

    ''' <summary>
    ''' 读取Ini文件中Int值
    ''' </summary>
    ''' <param name="sectionName"></param>
    ''' <param name="keyName"></param>
    ''' <param name="defaultValue"></param>
    ''' <param name="iniPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetIntFromINI(ByVal sectionName As String, ByVal keyName As _
    String, ByVal defaultValue As Integer, ByVal iniPath As String) As _
    Integer
        Dim retStr As Integer

        retStr = GetPrivateProfileInt(sectionName, keyName, defaultValue, iniPath)
        GetIntFromINI = retStr
    End Function

    ''' <summary>
    ''' 读Ini文件
    ''' </summary>
    ''' <param name="iniPath"></param>
    ''' <param name="sectionName"></param>
    ''' <param name="keyName"></param>
    ''' <param name="defaultValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ReadIni(ByVal iniPath As String, ByVal sectionName As String, _
    ByVal keyName As String, Optional ByVal defaultValue As String = "") _
    As String
        Dim strTemp As String
        ' The API writes into this fixed 256-character buffer, so a stored value longer than 255
        ' characters comes back cut short.
        strTemp = Space(256)
        Dim Arg As Integer
        Arg = GetPrivateProfileString(sectionName, keyName, defaultValue, _
        strTemp, strTemp.Length, iniPath)
        ' The API puts a Chr(0) after the value inside the buffer, so everything from the first
        ' Chr(0) on is padding.
        ReadIni = Left(strTemp, InStr(strTemp, Chr(0)) - 1)
        ' A key that exists with an empty value also yields defaultValue, so it cannot be told
        ' apart from a missing key.
        If Len(ReadIni) = 0 Then
            ReadIni = defaultValue
        End If
    End Function

    ''' <summary>
    ''' 写Ini文件
    ''' </summary>
    ''' <param name="iniPath"></param>
    ''' <param name="sectionName"></param>
    ''' <param name="keyName"></param>
    ''' <param name="setValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
	Function WriteIni(ByVal iniPath As String, ByVal sectionName As String, _
	ByVal keyName As String, ByVal setValue As String) As Integer
		WriteIni = WritePrivateProfileString(sectionName, keyName, setValue, _
		iniPath)
		' Any nonzero success code becomes 1, and failure stays 0.
		If WriteIni <> 0 Then
			WriteIni = 1
		End If
	End Function

	''' <summary>
	''' 根据文件路径读取文本文件内容
	''' </summary>
	''' <param name="pathStrVar"></param>
	''' <param name="ActStrNameVar"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function GetTxtFile(ByVal pathStrVar As String, Optional ByVal ActStrNameVar As Integer = 0) As String
		Dim tmpSizeVar As Integer
		Dim myTempTextStr1 As String = ""
		Dim myFileTxtVar
		'判断文件是否存在
		With CreateObject("Scripting.FileSystemObject")
			If .FileExists(pathStrVar) Then
				'文件存在时
				tmpSizeVar = .GetFile(pathStrVar).Size
				' A missing file and an empty file both return "".
				If tmpSizeVar > 0 Then
					'文件中存在内容
					myFileTxtVar = .OpenTextFile(pathStrVar, 1, False)
					myTempTextStr1 = myFileTxtVar.readall
					myFileTxtVar.Close()
					myFileTxtVar = Nothing
				End If
			End If
		End With

		Return myTempTextStr1
	End Function

	Public Function SaveTxtFile(ByVal myFilePath1 As String, ByVal MoreText As String) As Boolean
		' Errors in opening or writing are passed over; the result, False, tells the caller the
		' save did not happen.
		On Error Resume Next
		' Empty text leaves any existing file as it was rather than emptying it.
		If Len(MoreText) > 0 Then
			'删除文件重新创建
			Dim myFileTxtVar
			With CreateObject("Scripting.FileSystemObject")
				' Mode 2 replaces the whole content, and True creates the file if it does not
				' exist.
				myFileTxtVar = .OpenTextFile(myFilePath1, 2, True)
				myFileTxtVar.Write(MoreText)
				myFileTxtVar.Close()
				myFileTxtVar = Nothing
			End With
		End If
		SaveTxtFile = (Err.Number = 0)
	End Function

	'从路径中取出文件名称（不带扩展名）
	Public Function GetFileName(ByVal PathStringV As String) As String
		Dim tmpFileNameStrVar As String = GetFileName2(PathStringV)
		If InStrRev(tmpFileNameStrVar, ".") = 0 Then Return tmpFileNameStrVar
		Dim tmpExtNameVar As String = Microsoft.VisualBasic.Right(tmpFileNameStrVar, Len(tmpFileNameStrVar) - InStrRev(tmpFileNameStrVar, "."))
		' For "C:\a\b.txt" the name is "b.txt" and the extension "txt", so Left keeps 5 - 3 - 1 =
		' 1 character, "b". Only the last dot counts, so "a.b.txt" gives "a.b".
		GetFileName = Microsoft.VisualBasic.Left(tmpFileNameStrVar, Len(tmpFileNameStrVar) - Len(tmpExtNameVar) - 1)
	End Function

	'从路径中取出文件名称（带有扩展名）
	Public Function GetFileName2(ByVal PathStringV As String) As String
		' For "C:\a\b.txt" the last "\" is at 5 of 10, so the result is "b.txt". With no "\" the
		' whole string comes back.
		GetFileName2 = Microsoft.VisualBasic.Right(PathStringV, Len(PathStringV) - InStrRev(PathStringV, "\"))
	End Function

End Module
