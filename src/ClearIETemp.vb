' Empties the current user's Internet cache folder, and writes per-application DWORD values under
' the Internet Explorer FeatureControl registry key. IETempClear is the entry point. It calls
' ClearTemporaryInternetFiles, which deletes the top-level files first and then each subdirectory
' recursively. Any failure comes back as one wrapped exception, which IETempClear logs through
' ErrLogSub instead of showing the success message. ClearCookies and ClearHistory use the same
' delete-and-wrap pattern on the Cookies and History folders.
Imports System.IO
Imports Microsoft.Win32

Module ClearIETemp

    Public Sub IETempClear()
        Try
            ClearTemporaryInternetFiles()
            MessageBox.Show("浏览器缓存已清除。")
        Catch ex As Exception
            ' This runs only when the wrapped exception escapes, so the success message is
            ' skipped; the method name and line come from GetSub, not from ex.
            ErrLogSub(GetSub.Name(), GetSub.Line())
        End Try
    End Sub

    Private Sub ClearTemporaryInternetFiles()
        Dim tempFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)

        ' A missing cache folder is treated as already empty, and no error is raised.
        If Directory.Exists(tempFolder) Then
            Try
                Dim files As String() = Directory.GetFiles(tempFolder)
                For Each filePath As String In files
                    ' The first file that cannot be deleted, such as one locked by a running
                    ' browser, aborts the rest of the work, so later files and all subdirectories
                    ' stay in place.
                    File.Delete(filePath)
                Next

                Dim directories As String() = Directory.GetDirectories(tempFolder)
                For Each dirPath As String In directories
                    ' Passing True makes the delete recursive, so everything nested under each
                    ' directory goes with it.
                    Directory.Delete(dirPath, True)
                Next
            Catch ex As Exception
                ' Only the message text is kept; the original exception type and stack trace are
                ' lost.
                Throw New Exception("清除临时 Internet 文件时出错: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub ClearCookies()
        Dim cookieFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Cookies)

        If Directory.Exists(cookieFolder) Then
            Try
                Dim files As String() = Directory.GetFiles(cookieFolder)
                For Each filePath As String In files
                    File.Delete(filePath)
                Next

                Dim directories As String() = Directory.GetDirectories(cookieFolder)
                For Each dirPath As String In directories
                    Directory.Delete(dirPath, True)
                Next
            Catch ex As Exception
                Throw New Exception("清除 Cookies 时出错: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub ClearHistory()
        Dim historyFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.History)

        If Directory.Exists(historyFolder) Then
            Try
                Dim files As String() = Directory.GetFiles(historyFolder)
                For Each filePath As String In files
                    File.Delete(filePath)
                Next

                Dim directories As String() = Directory.GetDirectories(historyFolder)
                For Each dirPath As String In directories
                    Directory.Delete(dirPath, True)
                Next
            Catch ex As Exception
                Throw New Exception("清除历史记录时出错: " & ex.Message)
            End Try
        End If
    End Sub

    Public Sub SetBrowserFeatureControlKey(ByVal key As String, ByVal appName As String, ByVal value As Integer)
        ' CreateSubKey opens the key if it exists and creates it otherwise. For example, key
        ' "FEATURE_BROWSER_EMULATION" resolves to ...\FeatureControl\FEATURE_BROWSER_EMULATION,
        ' and Using closes the handle after the write.
        Using featureControlRoot As RegistryKey = Registry.CurrentUser.CreateSubKey(String.Concat("Software\Microsoft\Internet Explorer\Main\FeatureControl\", key), RegistryKeyPermissionCheck.ReadWriteSubTree)
            featureControlRoot.SetValue(appName, value, RegistryValueKind.DWord)
        End Using
    End Sub

End Module
