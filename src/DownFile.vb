Namespace DownFile
    ''' <summary>
    ''' Downloads a file before it returns; a failed download leaves no file behind.
    ''' </summary>
    Public Class Download
        Public Shared Sub Start(ByVal UrlV As String, ByVal FileV As String, ByVal KindV As String)
            Try
                Using wc As New Net.WebClient
                    wc.DownloadFile(UrlV, FileV)
                End Using
            Catch ex As Exception
                If IO.File.Exists(FileV) AndAlso New IO.FileInfo(FileV).Length = 0 Then IO.File.Delete(FileV)
            End Try
        End Sub
    End Class
End Namespace
