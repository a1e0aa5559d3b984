''' <summary>
''' Fetches web pages and service replies and reshapes URL text. GetWebUrl does the network work: it
''' shows the loading indicator, sends a POST when post data is given and a GET otherwise, and reads
''' the reply as GB2312. It returns an empty string on any exception. GetWebDataSave builds on it to
''' store a good reply in a file. UJM and UJM1 wrap JiaMi and jieMi (key "pd") in URL encoding in
''' opposite orders, and URLDecode decodes %-escapes by hand.
''' </summary>
Module httpSub

    '-----------------------获取网页/接口 并保存 ---------
    Public Function GetWebDataSave(ByVal WebUrlV As String, ByVal SaveFileV As String)

        Dim JsonStr1 As String = GetWebUrl(WebUrlV, "")

        ' A reply counts as good only when no VB error is pending, it is longer than two
        ' characters and it contains neither "<h1>" nor "</html>", so HTML pages and the "" that
        ' GetWebUrl returns on failure are never saved.
        If (Err().Number = 0) And (Len(JsonStr1) > 2) And
            (InStr(JsonStr1, "<h1>") <= 0) And
             (InStr(JsonStr1, "</html>") <= 0) _
            Then
            '获取成功
            EditIniFile.SaveTxtFile(SaveFileV, JsonStr1)

            Return (JsonStr1)

        End If
        Return ("")
    End Function

    Public Function GetWebUrl(ByVal WebUrlV As String, Optional ByVal PostDataV As String = "")
        GetWebUrl = "0"
        Call showLoadImg(1)

        ' Lets the form repaint so the indicator just switched on shows before the blocking
        ' request starts.
        System.Windows.Forms.Application.DoEvents()

        Try

            If Len(PostDataV) > 0 Then


                Dim wc As System.Net.WebClient = New System.Net.WebClient()
                wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
                ' The post body uses the system default code page while the reply is decoded as
                ' GB2312; Exit Try skips the GET path but still reaches showLoadImg(0).
                Dim buffer As Byte() = System.Text.Encoding.Default.GetBytes(PostDataV)
                Dim recvPage As Byte() = wc.UploadData(WebUrlV, "POST", buffer)
                GetWebUrl = (System.Text.Encoding.GetEncoding("gb2312").GetString(recvPage))

                Exit Try
            End If


            Dim mHTTP As System.Net.WebRequest

            Dim sr As System.IO.StreamReader

            mHTTP = System.Net.WebRequest.Create(WebUrlV)
            mHTTP.Timeout = 8000
            mHTTP.ContentType = "application/x-www-form-urlencoded"
            mHTTP.Method = "GET"

            Dim mHTTP2 As System.Net.HttpWebRequest
            mHTTP2 = mHTTP
            mHTTP2.Timeout = 8000
            mHTTP2.KeepAlive = False
            Using resp As System.Net.WebResponse = mHTTP2.GetResponse
                sr = New System.IO.StreamReader(resp.GetResponseStream(), System.Text.Encoding.GetEncoding("gb2312"))
                Dim JsonStr = sr.ReadToEnd

                GetWebUrl = (JsonStr)
                sr.Close()
            End Using

        Catch ex As System.Exception
            ' Any failure, including the 8-second timeout, yields "" and execution continues past
            ' End Try, so the indicator is switched off on failure too.
            GetWebUrl = ""
        End Try

        Call showLoadImg(0)


    End Function

    ''获取域名----得到一个url链接中的主域名
    Public Function GetHostName(ByVal UrlStringV As String) As String
        Dim HostName As String = Left$(UrlStringV, InStrRev(UrlStringV, "/") - 1)

        HostName = Replace(HostName, "http://", "")
        HostName = Replace(HostName, ":60", "")
        HostName = Replace(HostName, ":8080", "")
        HostName = Replace(HostName, "/e", "")

        GetHostName = HostName
    End Function

    ''----------------UrlJiaMi-URL短码加密--------
    Public Function UJM(ByVal TextVar As String) As String
        TextVar = Trim(TextVar)
        TextVar = JiaMi(TextVar, "pd")
        UJM = System.Web.HttpUtility.UrlEncode(TextVar)
    End Function

    ''----------------UrlJieMi-URL短码解密--------
    'URL.Decode解密然后转化为对应的头
    Public Function UJM1(ByVal TextVar As String) As String

        TextVar = Trim(TextVar)
        TextVar = System.Web.HttpUtility.UrlDecode(TextVar)
        UJM1 = jieMi(TextVar, "pd")
    End Function


    ''---------网址URL转码函数-----------
    Public Function URLDecode(ByVal strIn)
        Dim iStart, acode, first, third, fourth, fifth, i, j
        Dim second As String

        Dim strOut As Object = ""

        first = 1
        iStart = 1


        ' Loop to find occurrences of "%"

        Dim strFind As Object = "%"

        acode = Len(strFind)

        ' first tracks the current "%" and iStart the first character not yet copied; the plain
        ' text between them is copied before each escape is decoded.
        first = InStr(CInt(first), CStr(strIn), CStr(strFind), CompareMethod.Text) '第一个%位。

        Do While first > 0

            If ((iStart = 1) And (first <> 1) _
                  Or (iStart < first)) Then
                strOut = strOut & Mid(CStr(strIn), CInt(iStart), _
                           CInt(first - iStart))
            End If

            'Look ahead in the strinString and determine if 
            ' we have a UniCode xter or an Extended Ascii char 
            ' UniCode char --> %udddd			--> %u1d2b	
            ' Ext Ascii	--> %dd				--> %f9 	

            second = UCase(Mid(CStr(strIn), CInt((first + acode)), 1))

            'figure out what we are looking at 

            If (second = "U") Then
                'code for uniCode xter 

                third = Mid(CStr(strIn), CInt((first + acode + 1)), 4)
                ' For %uXXXX the four hex digits are the UTF-16 code unit, so %u4E2D gives U+4E2D
                ' and six characters are consumed.
                strOut = strOut & ChrW("&H" & third)
                first = first + 6 ' length of "%udddd"

            ElseIf (second = "E") Then
                'code for an "E"xtended Ascii Xter 
                third = Mid(CStr(strIn), CInt(first + acode), 2)
                i = Int("&H" & third)
                If (Math.Abs(i) < 128) Then
                    first = first + 3 ' length of "%dd"
                    strOut = strOut & Chr(CInt(i))
                Else

                    fourth = Mid(CStr(strIn), CInt(first + 3 + acode), 2)
                    fifth = Mid(CStr(strIn), CInt(first + 6 + acode), 2)
                    ' Reads %Ex%yy%zz as a three-byte UTF-8 sequence, taking the low 4 bits of the
                    ' first byte and the low 6 bits of the others: %E4%B8%AD gives 4*4096 Or 56*64
                    ' Or 45 = 20013 (&H4E2D).
                    j = (("&H" & third And &HF) * 4096.0) _
                          Or (("&H" & fourth And &H3F) * _
                                  64.0) Or ("&H" & _
                                    fifth And &H3F)

                    If j < 0 Then
                        j = j + 65536
                    End If

                    strOut = strOut & ChrW(CInt(j))
                    first = first + 9 ' length "%dd%dd%dd"

                End If

            Else
                'code for an Extended Ascii char 
                third = Mid(CStr(strIn), CInt(first + acode), 2)
                i = Int("&H" & third)

                If (Math.Abs(i) < 128) Then
                    first = first + 3
                Else
                    fourth = Mid(CStr(strIn), CInt(first + 3 + acode), 2)
                    ' Any other byte of 128 or more is joined with the next escaped byte into one
                    ' two-byte code, which Chr maps through the system ANSI code page.
                    i = Int("&H" & third & fourth)
                    first = first + 6
                End If

                strOut = strOut & Chr(CInt(i))

            End If

            iStart = first
            first = InStr(CInt(first), CStr(strIn), CStr(strFind), CompareMethod.Text)

        Loop

        ' Appends the text after the last escape, or the whole input when it contains no "%".
        strOut = strOut & Mid(CStr(strIn), CInt(iStart))
        URLDecode = strOut
    End Function

    ''---------网址URL转码函数----end-------

    '---------------GetWebUrlAsync下载网页/上传数据------
    '异步方式
    Private Function GetWebUrlAsync(ByVal asyncResult As System.IAsyncResult)
        Dim rq As System.Net.WebRequest = CType(asyncResult.AsyncState, System.Net.WebRequest)
        ' Has the shape of a BeginGetResponse callback, with the request carried in AsyncState;
        ' EndGetResponse runs outside the Try, so its exceptions reach the caller.
        Dim wp As System.Net.WebResponse = rq.EndGetResponse(asyncResult)
        Try
            ' Get response  
            rq.Timeout = 8000
            rq.Method = "GET"
            Dim sr As System.IO.StreamReader
            Dim mHTTP2 As System.Net.HttpWebRequest
            mHTTP2 = rq
            mHTTP2.Timeout = 8000
            mHTTP2.KeepAlive = False
            sr = New System.IO.StreamReader(mHTTP2.GetResponse.GetResponseStream(), System.Text.Encoding.GetEncoding("gb2312"))
            Dim JsonStr = sr.ReadToEnd
            GetWebUrlAsync = (JsonStr)

            sr.Close()
        Catch ex As System.Net.WebException
            GetWebUrlAsync = ""
            Exit Function
        Finally
            If Not (wp Is Nothing) Then
                wp.Close()
            End If
        End Try

    End Function

End Module
