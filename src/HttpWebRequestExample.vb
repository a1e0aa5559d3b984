' Starts an asynchronous HTTP request to a fixed URL and reports the result from a callback. Main
' returns right after BeginGetResponse, and OnResponseCallback gets the request back from
' AsyncState so it can call EndGetResponse.
Imports System.IO
Imports System.Net

Public Class HttpWebRequestExample

    Public Shared Sub Main()
        ' 创建 HttpWebRequest 的实例
        Dim request As HttpWebRequest = CType(WebRequest.Create("http://www.example.com"), HttpWebRequest)

        ' 开始异步请求
        request.BeginGetResponse(New AsyncCallback(AddressOf OnResponseCallback), request)

        Console.WriteLine("异步请求已启动，主线程继续执行。")

    End Sub

    Private Shared Sub OnResponseCallback(asyncResult As IAsyncResult)
        ' 从 asyncResult 中获取原始请求
        Dim request As HttpWebRequest = CType(asyncResult.AsyncState, HttpWebRequest)

        ' 结束异步请求并获取响应
        Dim response As HttpWebResponse
        Try
            ' A failed request surfaces here as a WebException, which prints the message and ends
            ' the callback.
            response = CType(request.EndGetResponse(asyncResult), HttpWebResponse)
        Catch ex As WebException
            Console.WriteLine("异步请求失败：" & ex.Message)
            Return
        End Try

        ' 获取响应流
        Using responseStream As StreamReader = New StreamReader(response.GetResponseStream())

        End Using

    End Sub

    ''' <summary>
    ''' AsyncState must be the StreamReader. EndRead returns 0 only when the stream has no more
    ''' data, and that case takes the completion branch.
    ''' </summary>
    Private Shared Sub OnReadCallback(asyncResult As IAsyncResult)
        ' 从 asyncResult 中获取 StreamReader 实例
        Dim responseStream As StreamReader = CType(asyncResult.AsyncState, StreamReader)

        ' 结束异步读取操作
        Dim bytesRead As Integer = responseStream.BaseStream.EndRead(asyncResult)

        If bytesRead > 0 Then
            If responseStream.Peek > -1 Then
            End If
        Else
            ' 已读取完所有数据
            Console.WriteLine("异步读取完成。")

        End If

    End Sub

End Class
