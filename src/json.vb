Imports System.Text
Imports System.Data
Imports System.Runtime.CompilerServices
Imports System.Web

''' <summary>
''' Talks to the dshow2.asp service and converts data to and from JSON-like text. ajaxSEdata,
''' getdata1 and ajaxgetsql each check DataTpye, build a URL on softIndexUrl, append credentials
''' through addKeyUrl, pass the URL to bug and fetch it with GetWebUrl. GetJsonData pulls one quoted
''' value out of a reply by text search. DataToASname renames field keys to display labels, and
''' Dtb2Json writes a DataTable as an array literal.
''' </summary>
Module json

    Public Function GetJsonData(ByVal DataStrV As String, ByVal NameV As String)

        GetJsonData = ""

        If Len(DataStrV) = 0 Or Len(NameV) = 0 Then
            Exit Function
        End If

        Dim DataJson = ""
        Dim OStr1 = ""
        Dim OStr2 = ""
        Dim OStr3 = ""


        ' The key is searched in a lowered copy but the value is cut from the original, so its
        ' case is kept: in {"Id":"7","Nm":"ab"} with "nm" the result is "ab".
        OStr1 = """" & LCase(NameV) & """:"""

        OStr2 = InStr(LCase(DataStrV), OStr1) + Len(OStr1)


        OStr3 = """}"
        ' An absent key makes InStr return 0, so OStr2 equals Len(OStr1) and "" is returned; an
        ' empty value also gives "", and unquoted values such as numbers are never matched.
        If OStr2 > Len(OStr1) Then
            DataJson = Mid(DataStrV, OStr2)
        End If

        OStr3 = InStr(DataJson, """")
        If OStr3 > 1 Then
            GetJsonData = Mid(DataJson, 1, OStr3 - 1)
        End If

    End Function

    '-----------------ajaxSEdata-2010994-9一年--------
    '搜索商品与压缩存储问题
    '与搜索没关系,关键字放到setxt
    Public Function ajaxSEdata(Optional ByVal keyStrv As String = "")
        If DataTpye <> "wjson" And DataTpye <> "MsSql" Then
            Return ""
        End If
        Dim sendstr As String = ""
        ' With a keyword GetWebUrl sends a POST carrying setxt; without one it sends a GET.
        If Len(keyStrv) > 0 Then '提交关键字
            sendstr = "setxt=" & keyStrv
        End If

        Dim UrlString1 As String = softIndexUrl & "dshow2.asp?bm=shdse"
        UrlString1 = addKeyUrl(UrlString1)
        bug(UrlString1)
        Dim JsonStr1 As String = GetWebUrl(UrlString1, sendstr)
        Return (JsonStr1)

    End Function

    ''-----普通网站ajaxgetsql-----
    '取数据-----网站 getdata1 函数使用-----
    Public Function getdata1(ByVal bmv As String, ByVal fnv As String, ByVal fsv As String, _
                            Optional ByVal byv As String = "", Optional ByVal kn1v As String = "", _
                            Optional ByVal k1v As String = "", Optional ByVal kn2v As String = "", Optional ByVal k2v As String = "", _
                            Optional ByVal psizev As String = "", Optional ByVal pagev As String = "")

        If DataTpye <> "wjson" Then   '扩展 json格式
            Return ""
        End If

        Dim htpstr1 As String = softIndexUrl _
                                    & "dshow2.asp?bm=" & UrlGb(bmv) & "&fn=" & UrlGb(fnv) & "&fs=" & UrlGb(fsv) & "&by=" & UrlGb(byv) & _
                                    "&kn1=" & UrlGb(kn1v) & "&kn2=" & UrlGb(kn2v) & "&psize=" & UrlGb(psizev) & "&page=" & UrlGb(pagev) & _
                                    "&k1=" & UrlGb(k1v) & "&k2=" & UrlGb(k2v)
        htpstr1 = addKeyUrl(htpstr1) '再加必要的密码

        bug(htpstr1)

        Dim jsonstr2 As String = GetWebUrl(htpstr1, "")
        Return (jsonstr2)
    End Function

    Function UrlGb(ByVal v As String) As String
        ' Encoding through GB2312 bytes turns each Chinese character into two %XX escapes.
        Return System.Web.HttpUtility.UrlEncode(v, System.Text.Encoding.GetEncoding("gb2312"))
    End Function


    ''dshow.asp 与时间相关加密

    ''-----不需时序---普通网站ajaxgetsql-----
    Public Function ajaxgetsql(ByVal sqlv As String, Optional ByVal byidv As String = "", Optional ByVal pagev As String = "", Optional ByVal psizev As String = "")

        If DataTpye <> "wjson" And DataTpye <> "MsSql" Then
            Return ""
        End If

        Dim sqlurl As String = UrlGb(sqlv)

        Dim htpstr1 As String = softIndexUrl & "dshow2.asp?by=" & byidv & "&psize=" & psizev & "&page=" & pagev
        htpstr1 = addKeyUrl(htpstr1) '再加必要的密码

        Dim sendstr As String
        ' Credentials come before the SQL, so sq is last; past 16300 characters the SQL moves
        ' unencoded into a POST body and pyes=yes marks that. byidv, psizev and pagev are not
        ' encoded.
        If Len(htpstr1) + Len(sqlurl) > 16300 Then
            htpstr1 += "&pyes=yes"
            sendstr = "sq=" & sqlv
        Else
            htpstr1 = htpstr1 & "&sq=" & sqlurl
            sendstr = ""
        End If

        bug(htpstr1)

        Dim jsonstr1 As String = GetWebUrl(htpstr1, sendstr)
        Return (jsonstr1)
    End Function


    ''-url增加 密码与用户---函数------
    Public Function addKeyUrl(ByVal urlv As String)
        Dim stk = TimeKey.TimeKeyOK("", 0) '得到时间密码

        Dim sk1 As String = JiaMi(stk, KeyA)
        Dim sk2 As String = JiaMi(unabcd, KeyA)

        Dim sk3 As String

        If Len(pdabcd) > 0 Then
            ' Rotates pdabcd as its last five characters, then its first five, then the middle:
            ' "ABCDEFGHIJKL" becomes "HIJKLABCDEFG". A non-empty value shorter than 10 gives Mid a
            ' negative length, which raises an exception.
            sk3 = Right(pdabcd, 5) & Left(pdabcd, 5) & _
                            Mid(pdabcd, 6, Len(pdabcd) - 10)
        Else
            sk3 = ""
        End If

        sk2 = System.Web.HttpUtility.UrlEncode(sk2, System.Text.Encoding.GetEncoding("gb2312"))
        sk3 = System.Web.HttpUtility.UrlEncode(sk3, System.Text.Encoding.GetEncoding("gb2312"))

        ' Every parameter starts with "&", so urlv must already contain a query string; sk1 is not
        ' URL-encoded.
        Return (urlv & "&pd=" & sk3 & "&stk=" & sk1 & "&un=" & sk2)
    End Function


    ''取数据-----网站 GetData 函数使用-----
    Function GetData(ByVal UrlV As String, Optional ByVal PostDataV As String = "")

        ' A value containing "http" in any case is fetched over the network; anything else is read
        ' as a local file.
        If InStr(LCase(UrlV), "http") > 0 Then
            GetData = GetWebUrl(UrlV, PostDataV)
        Else
            GetData = EditIniFile.GetTxtFile(UrlV, 0)
        End If

    End Function

    '将名字转为网站格式 用于上传
    Public Function DataToASname(ByVal TextVar As String)

        If Len(TextVar) = 0 Or System.IO.File.Exists(seINIFile) = False Then Return (TextVar)

        Dim jsons = TextVar
        TextVar = "{""表名AS"": [" & jsons & "]}"

        Dim a1, a2, a3
        a2 = "ShangPinName,DanJia,ShuLiang,ZongE,BeiZhu,"
        a3 = "产品名称,价格,数量,金额,明细备注,"

        ' a2 and a3 hold field names and labels in step: five fixed pairs, then for each non-empty
        ' m the key XianMu<m> with its XianMuName<m> label from the INI.
        For Each m In XMuAllS
            If Len(m) > 0 Then
                a1 = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & m, "")
                jsons = ("XianMu" & m)
                a2 = a2 & jsons & ","
                a3 = a3 & a1 & ","
            End If
        Next
        a2 = Split(a2, ",", -1, CompareMethod.Binary)
        a1 = Split(a3, ",", -1, CompareMethod.Binary)
        If IsArray(a1) Then
            If (UBound(a2) <> UBound(a1)) And 0 Then
                bug("名称与数据 个数不对应")
            End If
        End If

        a3 = ""
        Dim i3 = 0
        For Each ms1 In a2
            If Len(ms1) > 0 Then

                If IsArray(a1) Then
                    a3 = """" & a1(i3) & """"
                End If
                ms1 = """" & LCase(ms1) & """"
                ' Quoted lower-case names, quotes included, are replaced case-sensitively with the
                ' label at index i3, which advances only on non-empty names.
                TextVar = Replace(TextVar, ms1, a3)
                i3 += 1
            End If
        Next
        DataToASname = TextVar
    End Function

    ''----ADO 把普通dataset 转换成Json代码-----
    Public Function Dtb2Json(ByVal dtb As DataTable) As System.Text.StringBuilder
        '输出的Json变量
        Dim oJson As New System.Text.StringBuilder()

        Dim datastr As String = ""

        oJson.Append("[")
        If dtb.Rows.Count > 0 Then
            For i = 0 To dtb.Rows.Count - 1
                oJson.Append("{")
                For j = 0 To dtb.Columns.Count - 1

                    ' Values are escaped for single quotes, so O'Neil is written as
                    ' {Name:'O\'Neil'}; column names stay bare, and an empty table gives [].
                    datastr = dtb.Rows(i)(j).ToString.Replace("\", "\\").Replace("'", "\'")

                    oJson.Append(dtb.Columns(j).ColumnName.ToString + ":'" + datastr + "'")
                    If j < dtb.Columns.Count - 1 Then
                        oJson.Append(",")
                    End If
                Next
                oJson.Append("}")
                If i < dtb.Rows.Count - 1 Then
                    oJson.Append(",")
                End If
            Next
        End If
        oJson.Append("]")
        Return oJson
    End Function

End Module
