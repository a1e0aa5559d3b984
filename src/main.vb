Imports System.IO

Module main
    ''' <summary>
    ''' Set elsewhere; ErrLogSub writes ErrLog.log and sessE/sess keep their files under the sess
    ''' subfolder of this path.
    ''' </summary>
    Public AppPath As String
    Public DBckFolder As String
    Public DFFolder As String
    Public defStartFrm As Boolean
    Public temppath As String
    '用于保存临时文件。
    Public seINIFile As String
    Public OldupFile As String
    ''' <summary>
    ''' showMidfrm appends this value to relative page URLs as the BB query parameter, e.g.
    ''' "?BB=9.86".
    ''' </summary>
    Public Const BanBen As Single = 9.86F
    Public Const dataBanBen As Integer = 23
    Public AutoPrint As Boolean '自动打印
    Public PrintEndClose As Boolean  '打印后自动关闭
    Public Const XianMu As String = "XianMu"
    ''' <summary>
    ''' Number of custom columns, XianMu1 through XianMu10, that XianMuSub reads from the INI
    ''' sections XianMuShow and XianMuXH.
    ''' </summary>
    Public Const XianMuCouYes As Integer = 10
    ''' <summary>
    ''' Used as the label height in addLabel and addLabel2, and as the default page size in PageSQL.
    ''' </summary>
    Public Const ObjTrH As Integer = 20
    ''' <summary>
    ''' Filled by XianMuSub with a comma-led list of the enabled custom column display names, e.g.
    ''' ",Size,Colour".
    ''' </summary>
    Public XMuNAll2 As String
    ''' <summary>
    ''' Filled by XianMuSub with a comma-led list of enabled custom column fields, e.g.
    ''' ",XianMu1,XianMu3", ready to append after other select fields.
    ''' </summary>
    Public XianMuSQl As String '栏目拼接 sql
    ''' <summary>
    ''' Same fields as XianMuSQl, each aliased to its display name, e.g. ",XianMu1 as [Size] ".
    ''' </summary>
    Public XianMuSQlAS As String
    Public sqlXuan As String '自定义选择的sql大部分与上个类似
    ''' <summary>
    ''' Reset and recounted by XianMuSub; counts only custom columns that have a display name in the
    ''' INI file.
    ''' </summary>
    Public XMuSAll As Integer '总的可选择栏目数
    Public DanHangShu As Integer
    Public CookUType As Integer
    ''' <summary>
    ''' Column keys joined with SplitStr in ascending order of their XH number, built at the end of
    ''' XianMuSub.
    ''' </summary>
    Public XHNameAll As String
    ''' <summary>
    ''' Column keys in the fixed layout order XianMuSub builds, with XianMu9 and XianMu10 placed in
    ''' front.
    ''' </summary>
    Public noXHNameAll As String '显示的项目顺序号
    Public ShowCopy As String
    ''' <summary>
    ''' XianMuSub splits on this exact text, so the literal " ┈ " separators written inside that
    ''' method must match it.
    ''' </summary>
    Public Const SplitStr As String = " ┈ "
    Public Const SplitStr2 As String = " -※- "
    Public SoftTitle As String = "451货单打印进销存软件"
    Public sessBiaoSi As String
    Public sessShdsk As String
    Public sessKtoD As String
    Public GongSiName As String '使用者,不重启软件显示不变化。
    Public BckMsg As String
    Public ShowPageSize As Integer '每页显示记录数
    Public XiaoShuWS As Integer '数量小数
    Public XiaoShuWS2 As Integer '数量小数 第二
    Public DanTableStyle As String
    Public FontBold As String
    Public DanTitleFont As String
    Public DanTitleFSize As String
    Public NeiRongFont As String
    Public NeiRongFSize As String
    Public NeiRongTitleFont As String
    Public NeiRongTitleFSize As String
    Public showNullTR As String
    Public showloginYES As String
    Public FontBoldS As Boolean
    Public Const tovbType = 1
    Public SoftColorSe As String
    Public TitleVBackColor As Color
    Public TitleVFontColor As Color
    Public TitleVFontColor2 As Color

    Public BoxBackColor As Color
    Public LabFontColor As Color
    Public SoftBackColor As Color
    Public TextBFontColor As Color

    ''' <summary>
    ''' Base column width; DGVLieSub multiplies it by a per-column factor.
    ''' </summary>
    Public LieWidth As Integer
    '单元格宽度的计算。
    Public myScreenW As Integer '屏幕宽度
    Public myScreenH As Integer '屏幕高度
    Public pxShu As Single '原比例值20
    Public pxShu2 As Single '原比例值20*20
    ''' <summary>
    ''' Multiplier that addLabel and addLabel2 apply to the requested width.
    ''' </summary>
    Public pxShu3 As Single '原比例值0.075
    Public snkeyYes023 As Boolean
    Public snkeyYes356 As Boolean
    Public okclose As Boolean
    Public WdowsFrm As Boolean
    Public Const YesCopyTitle As String = "个体版√"
    Public Const Yes2CopyTitle As String = "企业版√"
    Public Const Yes3CopyTitle As String = "旗舰版√"
    Public Const wwwS As Boolean = True
    Public wwwYES As Boolean = False
    ''' <summary>
    ''' Split from a separator-terminated string, so the last element is always empty.
    ''' </summary>
    Public XMuNAllS As Array '所有栏目名
    ''' <summary>
    ''' Parallel to XMuNAllS: element k holds the column number whose display name is element k
    ''' there.
    ''' </summary>
    Public XMuAllS As Array '所有栏目名 程序内部标记用
    Public DFpwd As String
    Public DFPath As String
    Public IniUrl As String
    Public ConnStr2 As String
    Public ConnStr As String
    ''' <summary>
    ''' Keys for VarName and VarNameE; myArrayList2 holds the value at the same index, so the two
    ''' lists must stay the same length.
    ''' </summary>
    Public myArrayList1 As New ArrayList
    Public myArrayList2 As New ArrayList
    ''' <summary>
    ''' Late-bound, so it can hold an OleDbConnection, an ADODB connection object or a
    ''' SqlConnection, depending on which branch of ConnOpen ran.
    ''' </summary>
    Public Conn
    Public ConnSql As SqlClient.SqlConnection
    Public ConnOle As OleDb.OleDbConnection
    ''' <summary>
    ''' The code compares this against "AccEss", "MsSql", "MySql" and "wjson" with case-sensitive
    ''' string equality, so the spelling must match exactly.
    ''' </summary>
    Public DataTpye As String = "AccEss"
    Public KeyA As String = "**"
    Public DataKeyStr As String = "1ξ♀7"
    Public DataKeyStrA As String = "1ξ"
    Public DataKeyStr3 As String = "l-1O#@"
    Public DownTitle As String
    Public DiskSNTodate As String
    Public www2local As Boolean
    Public HDLSoIDList As String
    Public HDListDs As New DataSet
    Public StartShowfrm As Windows.Forms.Form
    ''' <summary>
    ''' This and the next five fields are set by ConnOpen to the column type names that match the
    ''' chosen database, so SQL text can be built without knowing the engine.
    ''' </summary>
    Public DDanJinShu As String '定义数据库中的一种数据类型字符串符号
    Public DSuanJinShu As String '定义数据库中的一种数据类型字符串符号
    Public DIntShu As String '定义数据库中的一种数据类型字符串符号
    Public DLongShu As String '定义数据库中的一种数据类型字符串符号
    Public DCharStr As String '定义数据库中的一种数据类型字符串符号
    Public DVarCharStr As String '定义数据库中的一种数据类型字符串符号
    ''' <summary>
    ''' ※-separated column names; rss converts values of these columns to numbers, so an empty field
    ''' reads as 0.
    ''' </summary>
    Public ShuNameStrAll As String = "ID※HuaDanID※DanNeiRongID※ShangPinID※HuaType※" & "DanJia※DanJiaB※DanJiaC※DanJiaD※" & "ZongE※HeJiJinE※YiFuKuan※YuQianKuan※YuQianKuanOld※" & "laikuanshu※kuanshu※ShuLiang※" & "ShuLiangAll※ChengBenJia※ChengBenJiaHeJi※shangpinkucun※"
    Public TRHeight As String = ""
    Public OKColor1 As Color = Color.PaleGreen
    ''' <summary>
    ''' CopyOKSub paints locked text boxes with this colour.
    ''' </summary>
    Public noOKColor1 As Color = Color.LightGray
    Public softIndexUrl As String
    Public unabcd As String
    Public pdabcd As String
    ''' <summary>
    ''' ConnOpen builds MySql or MsSql connections only when this is non-empty; the MsSql strings
    ''' are built only if it also contains ※.
    ''' </summary>
    Public sulink As String

    Sub ConnOpen() '连接数据库。
        Try
            ' Type names are chosen first, for every engine including wjson, so SQL-building code
            ' has them even when no connection object is made.
            If DataTpye = "MsSql" Then
                DDanJinShu = "numeric"
                DSuanJinShu = "decimal"
                DIntShu = "Integer"
                DLongShu = "Long"
                DCharStr = "Char"
                DVarCharStr = "varchar"
            Else
                DDanJinShu = "Single"
                DSuanJinShu = "Double"
                DIntShu = "Integer"
                DLongShu = "Long"
                DCharStr = "Char"
                DVarCharStr = "varchar"
            End If
            If DataTpye = "AccEss" Then
                ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DFPath
                ' ConnStr2 adds Jet's database-password setting and is the string both connection
                ' objects use; ConnStr keeps the plain form for other callers.
                ConnStr2 = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Jet OLEDB:Database Password=accpwd;Data Source=" & DFPath
                ' Conn and ConnOle are two separate connection objects on the same file, and
                ' neither is opened here.
                Conn = New OleDb.OleDbConnection(ConnStr2)
                ConnOle = New OleDb.OleDbConnection(ConnStr2)
                bug(ConnStr2)
            ElseIf DataTpye = "wjson" Then '如果是，则是直接读写数据库的。
                '只是提取数据库的sql语句，然后请求云端的服务期进行处理
            ElseIf Len(sulink) > 0 Then
                If DataTpye = "MySql" Then
                    Conn = CreateObject("ADODB.CONNECTION", "")
                    ConnStr = "DRIVER={MySql ODBC 8.0 Unicode Driver};SERVER=203.0.113.10;PORT=3306;DATABASE=ixvizo;USER=root;PASSWORD=YOUR_DB_PASSWORD;" '设定连接字符
                    ' Only this branch opens its connection here; the Access and MsSql branches
                    ' leave theirs closed for callers to open.
                    Conn.Open(ConnStr)
                    '指定客户端服务，CURSORLOCATION可以设置为'1-客户端;2-服务器端;3-两者均可使用
                    Conn.CursorLocation = 3
                ElseIf DataTpye = "MsSql" Then
                    Dim ipUrl, tdStr0, td0(), sqlIp, sqlPwd, sqlDBName As String
                    tdStr0 = sulink
                    If InStr(tdStr0, "※") > 0 Then
                        ipUrl = "127.0.0.1,2332"
                        If InStr(softIndexUrl, ":8080") Then
                            ipUrl = Replace(softIndexUrl, ":8080/e/", "")
                            ipUrl = Replace(ipUrl, "http://", "") & ",7788"
                        End If
                        td0 = Split(tdStr0, "※")
                        sqlIp = "sa"
                        sqlPwd = "YOUR_SQL_PASSWORD"
                        sqlDBName = "2su"
                        ConnStr2 = "server=" & ipUrl & ";uid=" & sqlIp & ";pwd=" & sqlPwd & ";database=" & sqlDBName
                        '连接数据库。
                        ConnStr = "Provider=SQLOLEDB;Persist Security Info=True;User ID=" & sqlIp & ";Password=" & sqlPwd & ";Initial Catalog=" & sqlDBName & ";Data Source=" & ipUrl
                    End If
                    ' If sulink had no ※, ConnStr2 still holds whatever value it had before this
                    ' call.
                    Conn = New SqlClient.SqlConnection(ConnStr2)
                    ConnSql = New SqlClient.SqlConnection(ConnStr2)
                End If
            End If
        Catch ex As Exception
            ' Exceptions are written through GetSub.WriteLog and not rethrown, so a failed setup
            ' leaves the connection fields as far as they got.
            GetSub.WriteLog(GetSub.Name & " " & ex.Message & vbCrLf & ex.StackTrace)
        End Try
        ' Runs after the Try block and writes an entry only if the legacy Err object holds an
        ' error.
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    Sub ConnClose()
        ' Each branch closes and releases only the objects its engine created in ConnOpen; the
        ' MsSql branch keys on ConnSql but releases Conn too.
        If DataTpye = "AccEss" And Not IsNothing(Conn) Then
            Conn.Close()
            Conn = Nothing
            If Not IsNothing(ConnOle) Then
                ConnOle.Close()
                ConnOle = Nothing
            End If
        ElseIf DataTpye = "MsSql" And Not IsNothing(ConnSql) Then
            Conn.Close()
            Conn = Nothing
            ConnSql.Close()
            ConnSql = Nothing
        ElseIf DataTpye = "MySql" And Not IsNothing(Conn) Then
            ' ADODB state 0 means closed; closing an already closed ADODB connection raises an
            ' error, so the state is checked first.
            If Conn.State <> 0 Then Conn.Close()
            Conn = Nothing
        End If
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Builds every column-layout global from the INI file. First the fixed columns get an order
    ''' number, then custom columns 1 to 10 are gathered, and finally all keys are sorted by order
    ''' number into XHNameAll.
    ''' </summary>
    Sub XianMuSub() '得到栏目
        Dim XianMuN As String = ""
        Dim ShowXianMuN As String = ""
        Dim XianMuNO As String = ""
        Dim XianMuNO2 As String = ""
        Dim XianMuNO9 As String = ""
        Dim XianMuNO3 As String = ""
        Dim XianMuKey As String
        Dim XianMuNOAll As String = ""
        Dim tempno As Integer
        XMuNAll2 = ""
        XianMuSQl = ""
        XianMuSQlAS = ""
        Dim TempStr1 As String = ""
        XMuSAll = 0 '总的可选择栏目数决定下面的sql语句，复查，一个集中点。
        Dim dir As New Dictionary(Of String, Integer)
        ' Fixed columns always offered; the trailing separator gives an empty last element, which
        ' the Len check skips.
        Dim XMuStr As String = "ShowPin ┈ ShuLiang ┈ DanJia ┈ ZongE ┈ BeiZhu ┈ "
        Dim Ary1 As Array = Split(XMuStr, SplitStr)
        For Each v1 In Ary1
            If Len(v1) > 0 Then
                ' A fixed column takes part only if the XianMuShow section gives it a display name
                ' under key <name>Name, e.g. "DanJiaName".
                XianMuNO2 = ReadIni(seINIFile, "XianMuShow", v1 & "Name", "")
                XianMuNO3 = ReadIni(seINIFile, "XianMuXH", v1 & "XH", "")
                If Len(XianMuNO2) > 0 Then
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH9" Then XianMuNO3 = 1
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH10" Then XianMuNO3 = 2
                    Dim Xjia As Integer = 3 '用于中间栏目
                    ' Default order numbers apply only when XianMuXH has no entry. For example,
                    ' ShowPin gets 3, ShuLiang 9, DanJia 12, ZongE 14 and BeiZhu 15.
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "ShowPinXH" Then XianMuNO3 = Xjia + 0
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH1" Then XianMuNO3 = Xjia + 1
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH2" Then XianMuNO3 = Xjia + 2
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH3" Then XianMuNO3 = Xjia + 3
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH4" Then XianMuNO3 = Xjia + 4
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH5" Then XianMuNO3 = Xjia + 5
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "ShuLiangXH" Then XianMuNO3 = Xjia + 6
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH6" Then XianMuNO3 = Xjia + 7
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH7" Then XianMuNO3 = Xjia + 8
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "DanJiaXH" Then XianMuNO3 = Xjia + 9
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "XianMuXH8" Then XianMuNO3 = Xjia + 10
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "ZongEXH" Then XianMuNO3 = Xjia + 11
                    If Len(XianMuNO3) = 0 And v1 & "XH" = "BeiZhuXH" Then XianMuNO3 = Xjia + 12
                    ' Num turns a blank or non-numeric INI value into 0, which sorts first.
                    tempno = Num(XianMuNO3)
                    dir(v1) = tempno
                End If
            End If
        Next
        '保存一个标记。
        For i = 1 To XianMuCouYes
            ' Custom columns get no default order; a missing XianMuXH<i> entry becomes 0.
            XianMuNO2 = ReadIni(seINIFile, "XianMuShow", "XianMuName" & i, "")
            tempno = Num(ReadIni(seINIFile, "XianMuXH", "XianMuXH" & i, ""))
            ' ShowPin heads the layout string before any custom column is added.
            If i = 1 Then ShowXianMuN = "ShowPin ┈ " & ShowXianMuN

            If Len(XianMuNO2) > 0 Then
                XianMuN = XianMuN & i & SplitStr
                XianMuNO = XianMuNO & XianMuNO2 & SplitStr
                XianMuNO9 = XianMuNO9 & tempno & SplitStr
                XMuNAll2 = XMuNAll2 & "," & XianMuNO2
                XianMuSQl = XianMuSQl & ",XianMu" & i
                XianMuSQlAS = XianMuSQlAS & ",XianMu" & i & " as [" & XianMuNO2 & "] "
                XMuSAll = XMuSAll + 1
                dir(XianMu & i) = tempno
                ' Only columns 1 to 8 go into the main layout; 9 and 10 are gathered in TempStr1
                ' and put in front after the loop.
                If i < 9 Then
                    ShowXianMuN = ShowXianMuN & XianMu & i & SplitStr
                End If
            End If
            ' Fixed columns are placed in the layout whether or not they have a display name. For
            ' example, with custom columns 1, 2 and 9 enabled the result is "XianMu9 ┈ ShowPin ┈
            ' XianMu1 ┈ XianMu2 ┈ ShuLiang ┈ DanJia ┈ ZongE ┈ BeiZhu ┈ ".
            If i = 5 Then ShowXianMuN = ShowXianMuN & "ShuLiang ┈ "
            If i = 7 Then ShowXianMuN = ShowXianMuN & "DanJia ┈ "
            If i = 8 Then ShowXianMuN = ShowXianMuN & "ZongE ┈ BeiZhu ┈ "
            If Len(XianMuNO2) > 0 And (i = 9 Or i = XianMuCouYes) Then
                TempStr1 = TempStr1 & XianMu & i & SplitStr
            End If
        Next
        ShowXianMuN = TempStr1 & ShowXianMuN

        '对字典重新排序，生成名称字符串，这部分打印时用，看是否加到 HdMsgSendT  sql语句中，不然丢失了！！
        Dim sortedDic = From kv As KeyValuePair(Of String, Integer) In dir Order By kv.Value
        ' Example: {ShowPin:3, XianMu1:0, ShuLiang:9} gives "XianMu1 ┈ ShowPin ┈ ShuLiang", with
        ' no trailing separator because Join is used.
        XHNameAll = String.Join(SplitStr, (From kv As KeyValuePair(Of String, Integer) In sortedDic Select kv.Key))
        noXHNameAll = ShowXianMuN
        Ary1 = Split(XHNameAll, SplitStr)
        For Each v1 In Ary1
            If Len(v1) > 0 Then
                ' Custom keys map back to their INI name key, e.g. "XianMu3" becomes
                ' "XianMuName3"; fixed keys use <key>Name.
                If InStr(v1, XianMu) > 0 Then
                    XianMuKey = Replace(v1, XianMu, "XianMuName")
                    XianMuNO2 = ReadIni(seINIFile, "XianMuShow", XianMuKey, "")
                Else
                    XianMuNO2 = ReadIni(seINIFile, "XianMuShow", v1 & "Name", "")
                End If

                If Len(XianMuNO2) > 0 Then
                    XianMuNOAll = XianMuNOAll & XianMuNO2 & SplitStr
                End If
            End If
        Next

        ' Both arrays come from separator-terminated strings, so each ends with one empty element
        ' and their indices line up.
        XMuNAllS = Split(XianMuNO, SplitStr)
        XMuAllS = Split(XianMuN, SplitStr)
    End Sub

    ''' <summary>
    ''' Converts a CSS-style size to points. For example, "16px" gives Int(16/1.333) = 12, while
    ''' "12" is returned as 12 unchanged. Non-numeric text raises a conversion error.
    ''' </summary>
    Function pxTOpt(ByVal PxVar As String) As Integer
        If InStr(PxVar, "px") > 0 Then
            pxTOpt = Int(Replace(PxVar, "px", "") / 1.333)
        Else : pxTOpt = Int(PxVar)
        End If
    End Function

    ''' <summary>
    ''' Adds a centred, zero-margin label to any container that has a Controls collection. Boldness
    ''' is re-read from INI setup2/FontBold on every call, and "1" means bold.
    ''' </summary>
    Sub addLabel(ByVal ObjV As Object, ByVal NameV As String, ByVal StrV As String, ByVal FontV As String, ByVal FontSV As Integer, ByVal WidthV As Integer)
        Dim lb As New Label
        ' Dock Fill makes the label take the size of its table cell or container, so the width set
        ' next matters only where docking does not apply.
        lb.Dock = DockStyle.Fill
        lb.Width = WidthV * pxShu3
        lb.Height = ObjTrH
        lb.Name = NameV
        lb.Text = StrV
        lb.Margin = New Padding(0, 0, 0, 0)
        lb.Padding = New Padding(0, 0, 0, 0)
        lb.TextAlign = ContentAlignment.MiddleCenter
        Dim bd As String = ReadIni(seINIFile, "setup2", "FontBold", "")
        Dim TempFS As FontStyle
        If bd = "1" Then
            TempFS = FontStyle.Bold
        Else
            TempFS = FontStyle.Regular
        End If
        ' An empty font name falls back to a fixed default so the Font constructor always gets a
        ' family.
        If Len(FontV) = 0 Then FontV = "宋体"
        lb.Font = New Font(FontV, FontSV, TempFS)
        ' The label named HeJiTR is left-aligned; every other label stays centred.
        If NameV = "HeJiTR" Then
            lb.TextAlign = ContentAlignment.MiddleLeft
        Else : lb.TextAlign = ContentAlignment.MiddleCenter
        End If
        lb.Visible = True
        ObjV.Controls.Add(lb)
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Like addLabel but not docked and always regular weight, so the given width and ObjTrH height
    ''' stay in force.
    ''' </summary>
    Sub addLabel2(ByVal ObjV As Object, ByVal NameV As String, ByVal StrV As String, ByVal FontV As String, ByVal FontSV As Integer, ByVal WidthV As Integer)
        Dim lb As New Label
        lb.Width = WidthV * pxShu3
        lb.Height = ObjTrH
        lb.Name = NameV
        lb.Text = StrV
        lb.Margin = New Padding(0, 0, 0, 0)
        lb.Padding = New Padding(0, 0, 0, 0)
        lb.TextAlign = ContentAlignment.MiddleCenter
        If Len(FontV) = 0 Then FontV = "宋体"
        lb.Font = New Font(FontV, FontSV, FontStyle.Regular)
        lb.TextAlign = ContentAlignment.MiddleCenter
        lb.Visible = True
        ObjV.Controls.Add(lb)
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Expands the placeholder tokens in print text: the line-break token becomes two CRLFs and the
    ''' date-time token becomes the current time as yyyy-MM-dd HH:mm:ss.
    ''' </summary>
    Function ReFontStyle(ByVal TextVar As String) As String
        If Len(TextVar) > 0 Then
            TextVar = Replace(TextVar, "【＃换行】", vbCrLf & vbCrLf)
            TextVar = Replace(TextVar, "【＃日期时间】", Now.ToString("yyyy-MM-dd HH:mm:ss"))
        End If
        ReFontStyle = TextVar
    End Function

    ''' <summary>
    ''' Applies up to four replacements in order, so later pairs see the output of earlier ones; a
    ''' pair with an empty search text is skipped.
    ''' </summary>
    Function ReXianText(ByVal TextVar As String, ByVal ReVar1 As String, ByVal ReValueVar1 As String, ByVal ReVar2 As String, ByVal ReValueVar2 As String, ByVal ReVar3 As String, ByVal ReValueVar3 As String, ByVal ReVar4 As String, ByVal ReValueVar4 As String) As String
        If Len(ReVar1) > 0 Then TextVar = Replace(TextVar, ReVar1, ReValueVar1)
        If Len(ReVar2) > 0 Then TextVar = Replace(TextVar, ReVar2, ReValueVar2)
        If Len(ReVar3) > 0 Then TextVar = Replace(TextVar, ReVar3, ReValueVar3)
        If Len(ReVar4) > 0 Then TextVar = Replace(TextVar, ReVar4, ReValueVar4)
        ReXianText = TextVar
    End Function

    ''' <summary>
    ''' Most procedures here call this at their end. It appends a log entry only when the Err object
    ''' holds a non-zero number, and it clears Err afterwards so the next call does not log the same
    ''' error again.
    ''' </summary>
    Sub ErrLogSub(ByVal SubName As String, Optional ByVal OthText As String = "")
        On Error Resume Next
        If Err.Number <> 0 Then
            Dim FileName As String = AppPath & "\ErrLog.log"

            Dim ErrMsg As String
            ' Each entry holds the time, procedure name, the caller's extra text (usually
            ' GetSub.Line), the error description and number, then the process command line and
            ' the current stack trace.
            ErrMsg = Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & SubName.ToString _
                & " " & OthText & " " & Err.Description & " Err:" & Err.Number & vbCrLf & vbCrLf _
                & System.Environment.CommandLine.ToString & vbCrLf & System.Environment.StackTrace.ToString

            Dim LogFile
            LogFile = CreateObject("Scripting.FileSystemObject")
            Dim TextFile
            ' OpenTextFile mode 8 appends, and True creates ErrLog.log if it does not exist yet.
            TextFile = LogFile.OpenTextFile(FileName, 8, True)
            TextFile.Write(vbCrLf & ErrMsg)
            TextFile.Close()
            TextFile = Nothing
            LogFile = Nothing
            Err.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Numeric field read: rss fetches the value and Num turns blanks or text into 0, stored as
    ''' Single.
    ''' </summary>
    Function rs0(ByVal rsObjVar As Object, ByVal LieNameVal As String) As Single
        rs0 = Num(rss(rsObjVar, LieNameVal))
    End Function

    ''' <summary>
    ''' Reads one field from a recordset-like object, or from JSON data in wjson mode. A Nothing
    ''' source yields "", values are trimmed, and columns listed in ShuNameStrAll come back as
    ''' numbers, e.g. a blank ShuLiang reads as 0.
    ''' </summary>
    Function rss(ByVal rsObjVar As Object, ByVal LieNameVal As String)
        If IsNothing(rsObjVar) Then
            rss = ""
            Exit Function
        End If
        If DataTpye = "wjson" Then
            rss = json.GetJsonData(rsObjVar, LieNameVal)
        Else
            rss = Trim(rsObjVar(LieNameVal).value.ToString)
        End If
        If StrNoIn(LieNameVal, ShuNameStrAll) Then
            rss = Num(rss)
        End If

    End Function

    ''' <summary>
    ''' Runs SQL through the path that fits DataTpye: the JSON service for wjson, myrs for MsSql and
    ''' Access, and otherwise the late-bound Conn.execute used for MySql. Exceptions are swallowed,
    ''' so callers see the initial "" on failure.
    ''' </summary>
    Function Conexe(ByVal ConVal As String)

        Conexe = ""
        Try
            If DataTpye = "wjson" Then
                Conexe = json.ajaxgetsql(ConVal, "", "", "")
                Exit Function
            ElseIf DataTpye = "MsSql" Or DataTpye = "AccEss" Then
                Dim rs As New myrs
                Conexe = rs.execute(ConVal)
                rs = Nothing
                Exit Function
            End If

            Conexe = Conn.execute(ConVal)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns the next id as MAX(id)+1; a non-numeric MAX result, such as an empty table, counts
    ''' as 0 and gives 1. For example, MAX 41 returns 42. Table and column names go straight into
    ''' the SQL text.
    ''' </summary>
    Function MaxIdAdd(ByVal BiaoNameVar As String, ByVal IDNameVar As String) As Integer
        On Error Resume Next
        Dim phuid As String
        Dim runNum As Integer
        phuid = Conexe("SELECT MAX(" & IDNameVar & ") FROM " & BiaoNameVar & " ")
        If IsNumeric(phuid) Then
            runNum = CInt(phuid)
        Else
            runNum = 0
        End If
        If IsDBNull(runNum) Or Not IsNumeric(runNum) Then
            runNum = 1
        End If
        MaxIdAdd = runNum + 1

    End Function

    ''' <summary>
    ''' Goes straight to ErrLogSub, so an entry appears only when the Err object already holds an
    ''' error.
    ''' </summary>
    Public Sub bug(ByVal bugmsgVar As String)
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Shows a form as an MDI child and records the page URL in MDI.PageActStr.Text, which request
    ''' later parses for parameters.
    ''' </summary>
    Function showMidfrm(ByVal sender As Windows.Forms.Form, ByVal frmTitleVar As String, Optional ByVal toPageUrl As String = "") As Form
        Dim a As String
        '应该在所有的窗体上调用此页
        '应该在所有提交处调用
        Dim i As Integer
        ' The URL is rebuilt when a page is given or when not in WdowsFrm mode; WdowsFrm calls
        ' with no page leave PageActStr as it was.
        If Len(toPageUrl) > 0 Or Not WdowsFrm Then
            a = toPageUrl
            ' Absolute http links outside softIndexUrl are kept as they are. Relative pages get
            ' softIndexUrl prefixed and the version appended, e.g. "list.asp" becomes softIndexUrl
            ' & "list.asp?BB=9.86" and "list.asp?id=3" becomes softIndexUrl &
            ' "list.asp?id=3&BB=9.86".
            If LCase(Left(a, Len(softIndexUrl))) <> LCase(softIndexUrl) And Left(LCase(a), 4) = "http" Then
                a = toPageUrl
            ElseIf LCase(Left(a, Len(softIndexUrl))) <> LCase(softIndexUrl) Then
                '这个是为断开链接准备的，如果切换到此url无意义的话，就不要写，否则改下。
                If InStr(LCase(a), ".asp?") = 0 Then
                    a = softIndexUrl & toPageUrl & "?BB=" & BanBen
                ElseIf InStr(LCase(a), ".asp") > 0 And InStr(LCase(a), ".asp?") = 0 Then
                    a = softIndexUrl & toPageUrl & "?BB=" & BanBen
                ElseIf InStr(LCase(a), ".asp?") > 0 Then
                    a = softIndexUrl & toPageUrl & "&BB=" & BanBen
                Else : a = softIndexUrl & toPageUrl
                End If
            End If
            '窗体的跳转，可切换
            MDI.PageActStr.Text = a
            bug(a)
        End If
        sender.MdiParent = MDI
        ' The count is taken before Show, so it counts only forms already open; Access mode
        ' offsets each new child by 30 pixels per open form to cascade them.
        i = Windows.Forms.Application.OpenForms.Count
        sender.Text = " " & frmTitleVar & " "
        sender.WindowState = FormWindowState.Normal
        If DataTpye = "AccEss" Then
            sender.Top = 30 * (i - 1)
            sender.Left = 30 * (i - 1)
        End If
        sender.Show()
        ' The start form is closed once another form besides it is open; Created guards against
        ' closing one that no longer exists.
        If i > 1 And Start.Created Then
            Start.Close()
        End If
        showMidfrm = sender
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Function

    ''' <summary>
    ''' Pass 1 to show the loading image and anything else to hide it. Refresh paints at once
    ''' instead of waiting for the message loop, so the image shows before later work on the same
    ''' thread.
    ''' </summary>
    Sub showLoadImg(ByVal ActVar As Integer)
        If ActVar = 1 Then
            MDI.Pic1.Refresh()
            MDI.downpic.Visible = True
            MDI.downpic.Refresh()
        Else
            MDI.downpic.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Linear lookup in the parallel lists filled by VarNameE; the first matching key wins, an
    ''' empty name never matches, and a missing key gives "".
    ''' </summary>
    Function VarName(ByVal StrNamev As String, Optional ByRef Str3v As String = "")

        VarName = ""
        Dim myArrayList1Count = myArrayList1.Count, tv1 As String
        For i As Integer = 0 To myArrayList1Count - 1
            tv1 = myArrayList1.Item(i)
            If Len(tv1) > 0 And tv1 = StrNamev Then
                Return myArrayList2(i)
            End If
        Next
    End Function

    ''' <summary>
    ''' Inserts or updates a key in the parallel lists, keeping both at the same index. The pair
    ''' "ClearALL"/"YeS" empties both lists instead.
    ''' </summary>
    Sub VarNameE(ByVal StrNamev As String, ByRef Str2v As String, Optional ByRef Str3v As String = "")
        If StrNamev = "ClearALL" And Str2v = "YeS" Then
            myArrayList1.Clear()
            myArrayList2.Clear()
            Exit Sub
        End If
        Dim myArrayList1Count = myArrayList1.Count, tv1 As String
        Dim found As Boolean = False
        If myArrayList1Count = 0 Then
            myArrayList1.Add(StrNamev)
            myArrayList2.Add(Str2v)
        Else
            For i As Integer = 0 To myArrayList1Count - 1
                tv1 = myArrayList1(i)
                ' The Len check means an empty key never matches an existing entry, so each call
                ' with an empty name appends a new pair.
                If Len(tv1) > 0 And tv1 = StrNamev Then
                    myArrayList2(i) = Str2v
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                myArrayList1.Add(StrNamev)
                myArrayList2.Add(Str2v)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the message form without blocking; when tofrm is given it is handed to the message
    ''' form.
    ''' </summary>
    Sub msg(ByVal text1 As String, Optional ByVal tofrm As System.Windows.Forms.Form = Nothing)
        '自执行多个窗体，信息窗体，
        Dim msgfrmv As New msgfrm
        msgfrmv.Message = text1
        If Not IsNothing(tofrm) Then
            msgfrmv.tofrm = tofrm
        End If
        msgfrmv.Show()
    End Sub

    ''' <summary>
    ''' Session values live in an INI-format file AppPath\sess\sess&lt;fileVar&gt;.jpg under section
    ''' [sess], e.g. fileVar "2" uses sess2.jpg. "ClearALL" with "YeS" rewrites the file to hold
    ''' only the section header.
    ''' </summary>
    Sub sessE(ByVal KeyStrVar As String, ByVal SessStrVar As String, Optional ByVal fileVar As String = "")
        Dim a As String = AppPath & "\sess\sess" & fileVar & ".jpg"
        If KeyStrVar = "ClearALL" And SessStrVar = "YeS" Then
            SaveTxtFile(a, "[sess]")
            Exit Sub
        End If
        WriteIni(a, "sess", KeyStrVar, SessStrVar)
    End Sub

    ''' <summary>
    ''' Reads back a value written by sessE from the same file and section; a missing key gives "".
    ''' </summary>
    Function sess(ByVal KeyStrVar As String, Optional ByVal fileVar As String = "") As String
        Dim a As String = AppPath & "\sess\sess" & fileVar & ".jpg"
        sess = ReadIni(a, "sess", KeyStrVar, "")
    End Function

    ''' <summary>
    ''' Stricter than IsNumeric: only digits, '-' and '.' are allowed, and '-' only as the first
    ''' character. For example, "-3.5" passes but "1e5", " 5" and "3-" fail.
    ''' </summary>
    Function isNum(ByVal str3 As String) As Boolean
        Dim tempv, i
        If Len(str3) = 0 Or Not IsNumeric(str3) Then
            isNum = False
            Exit Function
        Else
            isNum = True
        End If
        For i = 1 To Len(str3)
            tempv = Mid(str3, i, 1)
            If Asc(tempv) = 45 And i > 1 Then
                isNum = False
                Exit Function
            End If
            If (Asc(tempv) < 48 Or Asc(tempv) > 57) And Asc(tempv) <> 45 And Asc(tempv) <> 46 Then
                isNum = False
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Trims, then converts with CDbl but returns Single, so values beyond about seven significant
    ''' digits lose precision. Non-numeric or empty text gives 0, e.g. " 12.5 " gives 12.5.
    ''' </summary>
    Function Num(ByVal KeyStrVar As String) As Single
        Dim KeyStrVar2 As String = Trim(KeyStrVar)
        If IsNumeric(KeyStrVar2) Then
            Num = CDbl(KeyStrVar2)
        Else
            Num = 0
        End If

    End Function

    ''' <summary>
    ''' Keeps only characters that isNum accepts on their own, which are just the digits because a
    ''' lone '-' or '.' fails IsNumeric. For example, "a1-2.3" gives "123".
    ''' </summary>
    Function inNum(ByVal str3 As String)

        Dim tempv As String, i As Integer
        If Len(str3) = 0 Then
            inNum = ""
        Else
            Dim aa As String = ""
            For i = 1 To Len(str3)
                tempv = Mid(str3, i, 1)
                If isNum(tempv) Then
                    aa = aa & tempv
                End If
            Next
            inNum = aa
        End If
    End Function

    ''' <summary>
    ''' Reads the leading numeric prefix and stops at the first other character. For example,
    ''' "12.5kg" gives 12.5, "-3a" gives -3 and "abc" gives 0.
    ''' </summary>
    Function StrToNum(ByVal KeyStrVar As String) As Double
        On Error Resume Next
        Dim ts As Integer, tempv As String, ls As Integer
        Dim kongstr As String = ""
        Dim isDouble As Boolean = False
        Dim KeyStrVar2 As String = Trim(KeyStrVar)
        ls = Len(KeyStrVar2)
        If ls = 0 Then StrToNum = 0 : Exit Function
        For ts = 1 To ls
            tempv = Mid(KeyStrVar2, ts, 1)
            ' And binds tighter than Or, so a character is taken if it is a digit, a '-' in first
            ' position, or the first '.' that is not the last character.
            If Asc(tempv) > 47 And Asc(tempv) < 58 Or Asc(tempv) = 45 And ts = 1 Or Asc(tempv) = 46 And ts < ls And ((Not isDouble)) Then
                ' A '.' in last position is refused, so "5." stops there and gives 5.
                If Asc(tempv) = 46 And ts < ls Then
                    isDouble = True
                End If
                kongstr = kongstr & tempv
            ElseIf isDouble And Asc(tempv) > 47 And Asc(tempv) < 58 Then
                kongstr = kongstr & tempv
            Else
                If Not (Asc(tempv) > 47 And Asc(tempv) < 58 Or _
                   Asc(tempv) = 45 And ts = 1 Or _
                   Asc(tempv) = 46 And ts < ls And isDouble) Then
                    Exit For
                End If
            End If
        Next
        If Len(kongstr) = 0 Then
            ' An empty prefix becomes "0" so that the final numeric conversion succeeds.
            kongstr = 0
        End If
        StrToNum = kongstr
        If IsNumeric(kongstr) Then
            StrToNum = kongstr
        Else : StrToNum = 0
        End If
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Function

    Function myLeft(ByVal KeyStrVar As String, ByVal KeyStrVar2 As Integer) As String
        myLeft = Left(KeyStrVar, KeyStrVar2)
    End Function

    Function myRight(ByVal KeyStrVar As String, ByVal KeyStrVar2 As Integer) As String
        myRight = Right(KeyStrVar, KeyStrVar2)
    End Function

    ''' <summary>
    ''' Stores the query text and the lower-cased page name on MDI.PageActStr for request to read
    ''' later; an empty argument leaves both unchanged.
    ''' </summary>
    Sub PostTo(ByVal PageNameVar As String, ByVal ActStrVarAll As String)
        If Len(PageNameVar) = 0 Or Len(ActStrVarAll) = 0 Then
            Exit Sub
        End If
        MDI.PageActStr.Text = ActStrVarAll
        MDI.PageActStr.Tag = LCase(PageNameVar)
    End Sub

    ''' <summary>
    ''' Finds a parameter in query-string text, matching the name without regard to case and
    ''' returning the value with its case kept. For example, "list.asp?id=5&amp;act=Edit" with "ID"
    ''' gives "5"; the first match wins and a missing name gives "".
    ''' </summary>
    Function request(ByVal ActStrVar As String, Optional ByVal PageUrlVar As String = "") As String
        Dim PageV As String, lg As Integer
        Dim NameV As String = GetSub.FName
        Dim GetOneValue, GetOneName, PageV2 As String
        GetOneValue = ""
        GetOneName = ""
        request = ""
        NameV = LCase(NameV)
        ActStrVar = LCase(ActStrVar) '传过来的参数值，等到页面参数值时，都统一转成小写
        '转成小写，变量用甲申明，方便 oninstr语句搜索。
        If Len(PageUrlVar) = 0 Then
            PageV2 = MDI.PageActStr.Text
        Else
            PageV2 = PageUrlVar
        End If
        ' Outside WdowsFrm mode only the part after '?' is parsed, and text with no '?' returns ""
        ' at once; in WdowsFrm mode the whole text is parsed as pairs.
        If Not WdowsFrm Then
            lg = InStr(PageV2, "?")
            If lg > 0 Then
                PageV2 = Right(PageV2, Len(PageV2) - lg)
            Else
                GoTo web
            End If
        End If
        PageV = MDI.PageActStr.Tag
        Dim tempv As Array
        tempv = Split(PageV2, "&")
        lg = InStr(PageV2, "=")
        If InStr(PageV2, "&") > 0 Then
            Dim ts As Integer
            For Each s As String In tempv
                ts = Len(s)
                If ts > 0 Then
                    GetOneName = GetOnValue(s, 0)
                    If LCase(ActStrVar) = LCase(GetOneName) Then
                        GetOneValue = GetOnValue(s, 1)
                        request = GetOneValue
                        GoTo web
                    End If

                End If
            Next
        ElseIf lg > 0 Then
            GetOneName = GetOnValue(PageV2, 0)
            If LCase(ActStrVar) = LCase(GetOneName) Then
                GetOneValue = GetOnValue(PageV2, 1)
                request = GetOneValue
            End If
        End If
web:
    End Function

    ''' <summary>
    ''' Splits at the first '='. Mode 1 returns everything after it, and mode 0 returns the name
    ''' before it in lower case. For example, "Id=A=B" gives "id" and "A=B"; text with no '=' gives
    ''' "".
    ''' </summary>
    Function GetOnValue(ByVal ActStrVar As String, Optional ByVal ActStrNameVar As Integer = 0) As String
        Dim ln, lg As Integer
        ln = Len(ActStrVar)
        lg = InStr(ActStrVar, "=")
        If ln > 0 And lg > 0 Then
            If ActStrNameVar = 1 Then
                GetOnValue = Right(ActStrVar, ln - lg)
            Else
                GetOnValue = LCase(Left(ActStrVar, lg - 1))
            End If
        Else
            GetOnValue = ""
        End If
    End Function

    ''' <summary>
    ''' Looks up a key in CRLF-separated name=value lines and returns the first match, e.g. "a=1",
    ''' "b=2" with key "B" gives "2". Single-line input returns its value without checking the key.
    ''' </summary>
    Function GetMoreOnValue(ByVal strv As String, ByVal keystrv As String)
        Dim tempv As Object, i As Integer
        Dim GetOneName As String = ""
        Dim GetOneKey As String
        If InStr(strv, vbCrLf) = 0 Then
            GetOneName = GetOnValue(strv, 1)
        Else
            tempv = Split(strv, vbCrLf)
            Dim tempFor2 As String
            For i = 0 To UBound(tempv)
                tempFor2 = Trim(tempv(i))
                If Len(tempFor2) > 0 Then
                    GetOneKey = GetOnValue(tempFor2, 0)
                    If Len(GetOneKey) > 0 And LCase(GetOneKey) = LCase(keystrv) Then
                        GetOneName = GetOnValue(tempFor2, 1)
                        Exit For '搜索到了，不再处理。
                    End If
                End If
            Next
        End If
        GetMoreOnValue = GetOneName
    End Function

    ''' <summary>
    ''' Returns the text between the first occurrence of str1v and the last occurrence of str2v. For
    ''' example, ("x[ab]y]", "[", "]") gives "ab]y"; an empty argument or a missing marker gives "".
    ''' </summary>
    Function GetNameOnStr(ByVal strv, ByVal str1v, ByVal str2v)
        Dim Str0 As String
        Dim tt1 = Len(strv), tt2 = Len(str1v), tt3 = Len(str2v)
        If tt1 > 0 And tt2 > 0 And tt3 > 0 Then
            Dim tv1, tv2
            tv1 = InStr(strv, str1v)
            tv2 = InStrRev(strv, str2v)
            If tv1 > 0 And tv2 > 0 Then
                Str0 = Mid(strv, tv1 + tt2, tv2 - tv1 - tt2)
            Else : Str0 = ""
            End If
        Else
            Str0 = ""
        End If
        GetNameOnStr = Str0
    End Function

    ''' <summary>
    ''' Swaps quotes for backticks in text sent to the web side: each double quote becomes two
    ''' backticks and each single quote one, e.g. He said "it's" becomes He said ``it`s``.
    ''' </summary>
    Function webSaStr(ByVal strV As String)
        Dim tempv1 As String
        If Len(strV) = 0 Then webSaStr = strV : Exit Function
        tempv1 = strV
        strV = Replace(tempv1, Chr(34), "``")
        tempv1 = strV
        strV = Replace(tempv1, "'", "`")
        '不好的字符变成成安全的，是有关连接的，web的数据传递。
        webSaStr = strV
    End Function

    ''' <summary>
    ''' Toggles the button caption between select-all and cancel, and sets the "selectid" cell of
    ''' every row to match, so the grid needs a column with that name.
    ''' </summary>
    Sub AllSelestSub(ByVal sender As Object, ByVal DGVv As DataGridView)
        Dim aa As Boolean
        If sender.Text = "全选" Then
            aa = True
            sender.Text = "取消"
        Else
            aa = False
            sender.Text = "全选"
        End If
        For i As Integer = 0 To DGVv.Rows.Count - 1
            DGVv.Rows(i).Cells("selectid").Value = aa
        Next
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Returns True when isStrVar equals one of the ※-separated items, ignoring case and spaces
    ''' around the items. For example, "shuliang" against ShuNameStrAll gives True.
    ''' </summary>
    Function StrNoIn(ByVal isStrVar, ByVal StrNoVar)
        Dim retb As Boolean = False, tempay, bi
        tempay = Split(StrNoVar, "※")
        For Each bi In tempay
            bi = Trim(bi)
            If Len(bi) > 0 Then
                If LCase(isStrVar) = LCase(bi) Then
                    retb = True
                    Exit For
                End If
            End If
        Next
        StrNoIn = retb
    End Function

    ''' <summary>
    ''' Logical negation of StrNoIn: True when the value is not in the list.
    ''' </summary>
    Function StringIN(ByVal isStrVar, ByVal StrVar)
        If StrNoIn(isStrVar, StrVar) = False Then
            StringIN = True
        Else
            StringIN = False
        End If
    End Function

    ''' <summary>
    ''' Prepends the key, writes each character's UTF-16 code as four hex digits and reverses the
    ''' whole string. For example, text "A" with key "k" gives "006B0041", which reversed is
    ''' "1400B600".
    ''' </summary>
    Function JiaMi(ByVal text, ByVal key)
        Dim i As Object, hexNum As String, l As Object
        Dim ss As String
        ss = ""
        If Len(text) = 0 Then
            JiaMi = ""
            Exit Function
        End If
        Dim ts As String = key & text
        For i = 1 To Len(ts)
            hexNum = Hex(AscW(Mid(ts, i, 1)))
            For l = 1 To 4 - Len(hexNum) '//保证每个字符串加密后都是4个字节长度
                hexNum = "0" & hexNum
            Next
            ss = ss & hexNum
        Next
        JiaMi = StrReverse(ss) ' //压下颠倒字符串
    End Function

    ''' <summary>
    ''' Reverses the hex string, turns each four-digit group back into a character and drops as many
    ''' leading characters as the key has. Mid stops at the end, so the overlong length argument
    ''' does no harm; for example, "1400B600" with a one-character key gives "A".
    ''' </summary>
    Function jieMi(ByVal text, ByVal key)
        Dim i
        Dim tempval1, ss
        ss = ""
        tempval1 = text
        If Len(tempval1) = 0 Then
            jieMi = ""
            Exit Function
        End If

        tempval1 = StrReverse(tempval1) '//压上还原颠倒字符串
        For i = 1 To Len(tempval1) Step 4
            ss = ss & ChrW(CInt("&H" & Mid(tempval1, i, 4)))
        Next
        jieMi = Mid(ss, Len(key) + 1, Len(text) - Len(key))
    End Function

    ''' <summary>
    ''' Locks the named controls when the edition title and its licence flag say the feature is not
    ''' allowed. KeyMain is a comma-separated list of control names, found recursively in the form.
    ''' </summary>
    Public Sub CopyOKSub(ByVal frm As Object, ByVal TitleT As System.Windows.Forms.ToolTip, ByVal copyTitle As String, ByVal KeyMain As String)
        '设置按钮不可用，加参数。如果是自己的。
        Dim strVar As Array, i2 As String
        Dim Ctl As Control
        Dim CtlName As String
        strVar = Split(KeyMain, ",")
        Dim txt As TextBox
        For Each i2 In strVar
            If Len(i2) > 0 Then
                ' And binds tighter than Or here, so each edition title is paired with its own
                ' flag; the test does not depend on the control name, so it gives the same result
                ' for every name.
                If (YesCopyTitle = copyTitle And sessShdsk = "lock") Or Yes2CopyTitle = copyTitle And Not snkeyYes023 Or Yes3CopyTitle = copyTitle And Not snkeyYes356 Then
                    ' Find returns an empty array for an unknown name, and indexing it raises an
                    ' error, so every listed name must exist on the form.
                    Ctl = frm.Controls.Find(i2, True)(0)
                    CtlName = Ctl.GetType().Name.ToString
                    ' Text boxes become read-only and grey; check boxes, radio buttons, buttons
                    ' and combo boxes are disabled with a grey background image; other control
                    ' types are left alone.
                    Select Case CtlName
                        Case "TextBox"
                            txt = New TextBox
                            txt = Ctl
                            txt.ReadOnly = True
                            txt.BackColor = noOKColor1
                        Case "CheckBox", "RadioButton", "Button", "ComboBox"
                            Ctl.Enabled = False
                            Ctl.BackgroundImage = My.Resources.hui1
                    End Select
                End If
            End If
        Next
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Walks the control tree and, at each level that has a direct child named TextN, sets its
    ''' Text, or its Tag when TypeVar is "tag". Controls.Item returns Nothing for an unknown name,
    ''' so levels without the control are skipped.
    ''' </summary>
    Sub ToObjEdit(ByVal ObjBox As Object, ByVal TextN As String, Optional ByVal TextStr As String = "", Optional ByVal TypeVar As String = "")
        For Each Ctl In ObjBox.Controls
            If Ctl.HasChildren Then
                ToObjEdit(Ctl, TextN, TextStr, TypeVar)
            Else
                Dim Text1 = ObjBox.Controls.Item(TextN)
                If Not Text1 Is Nothing Then
                    If TypeVar = "tag" Then
                        Text1.Tag = TextStr
                    Else
                        Text1.Text = TextStr
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Looks only at direct children of ObjBox. It returns Text, or Tag with "tag"; with "fs" it
    ''' focuses the control and returns "". A missing control gives "".
    ''' </summary>
    Function PGetToObj(ByVal ObjBox As Object, ByVal TextN As String, Optional ByVal TypeVar As String = "") As String
        Dim Text1 = ObjBox.Controls.Item(TextN)
        If IsNothing(Text1) Then
            PGetToObj = ""
            Exit Function
        End If
        If TypeVar = "tag" Then
            PGetToObj = Text1.Tag
        ElseIf TypeVar = "fs" Then
            Text1.Focus()
            PGetToObj = ""
        Else
            PGetToObj = Text1.Text
        End If
    End Function

    ''' <summary>
    ''' Applies the theme colour fields to a form and its controls by exact type name, recursing
    ''' into group boxes, tab controls and tab pages. On Error Resume Next makes any failing
    ''' assignment be skipped silently.
    ''' </summary>
    Sub Css(ByRef frm As Object)
        On Error Resume Next

        Dim tempInt
        Dim lbl As System.Windows.Forms.Control
        Dim lblName As String
        Dim Cf As Color = LabFontColor
        Dim Cb As Color = SoftBackColor
        Dim Ccf As Color = TextBFontColor
        Dim CtitleV_B As Color = TitleVBackColor
        Dim CtitleV_F As Color = TitleVFontColor
        frm.ForeColor = Cf
        frm.BackColor = Cb

        With frm
            For tempInt = 0 To .Controls.Count - 1
                lbl = .Controls(tempInt)
                lblName = lbl.GetType().Name.ToString()
                Select Case lblName
                    Case "TextBox"
                        '文本框
                        lbl.ForeColor = Ccf

                    Case "Label"
                        ' Labels whose name contains "TitleV" get the title text colour and the
                        ' border background image; all other labels take the plain label colours.
                        If InStr(lbl.Name.ToString, "TitleV") > 0 Then
                            lbl.ForeColor = CtitleV_F
                            lbl.BackgroundImage = My.Resources.bor4bg
                        Else
                            lbl.ForeColor = Cf
                            lbl.BackColor = Cb
                        End If

                    Case "Button" '按钮
                        lbl.ForeColor = Ccf

                    Case "MyDataGrid"
                        lbl.ForeColor = Ccf

                    Case "DataGridView" '
                        lbl.ForeColor = Ccf

                    Case "GroupBox"
                        '如果还有子控件，则要再次循环调用这个函数。
                        If lbl.HasChildren Then
                            Css(lbl)
                        End If

                    Case "myGroupBox"
                        If lbl.HasChildren Then
                            Css(lbl)
                        End If

                    Case "TabControl"
                        If lbl.HasChildren Then
                            Css(lbl)
                        End If

                    Case "TabPage" '标签页
                        If lbl.HasChildren Then
                            Css(lbl)
                        End If

                End Select
            Next
        End With
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Fits every column to its content, then picks the grid mode. If the total width exceeds the
    ''' grid, DisplayedCells is used and the grid scrolls; otherwise Fill stretches the columns.
    ''' </summary>
    Sub AutoSizeColumn(ByVal DGVFiles As DataGridView)
        Dim nWidth As Integer = 0
        For i As Integer = 0 To DGVFiles.Columns.Count - 1
            DGVFiles.AutoResizeColumn(i, DataGridViewAutoSizeColumnMode.AllCells)
            nWidth += DGVFiles.Columns(i).Width
        Next
        If nWidth > DGVFiles.Size.Width Then
            DGVFiles.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        Else
            DGVFiles.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        End If
        ' Freezing column 1 also freezes column 0, so the first two columns stay visible while
        ' scrolling; the grid needs at least two columns.
        DGVFiles.Columns(1).Frozen = True
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Renames column iv, sets its header when text is given and scales its width from LieWidth,
    ''' e.g. LieWidth 80 with factor 1.5 gives 120. An index past the last column does nothing.
    ''' </summary>
    Sub DGVLieSub(ByVal dgvObjv As DataGridView, ByVal iv As Integer, ByVal LieNameV As String, ByVal LieShowV As String, ByVal LieWidthV As Single)
        If iv + 1 > dgvObjv.ColumnCount Then Exit Sub
        With dgvObjv
            .Columns(iv).Name = LieNameV
            If Len(LieShowV) > 0 Then
                .Columns(iv).HeaderText = LieShowV
            End If
            .Columns(iv).Width = CInt(LieWidth * LieWidthV)
        End With
    End Sub

    ''' <summary>
    ''' Builds TOP/NOT IN paging SQL. Page 1 takes the first PSizeVar rows, and page n skips the ids
    ''' of the first PSizeVar*(n-1). Page 0 instead runs a count query and returns its result rather
    ''' than SQL text.
    ''' </summary>
    Function PageSQL(ByVal pageVar As Integer, ByVal TableNVar As String, ByVal idRiDuanN As String, Optional ByVal WhereVar As String = "", Optional ByVal PSizeVar As Integer = ObjTrH, Optional ByVal RiDuanNVar As String = "", Optional ByVal OrderByVar As String = "")
        Dim SQLV
        bug(pageVar)
        If pageVar < 0 Or Len(pageVar) = 0 Or Not isNum(pageVar) Then
            pageVar = 1
        End If
        If Not isNum(PSizeVar) Then
            PSizeVar = ObjTrH
        End If
        If Len(RiDuanNVar) = 0 Then
            RiDuanNVar = " * "
        Else
            ' The id column is added to a custom field list unless it already appears as a
            ' substring, because the NOT IN clause needs it.
            If InStr(LCase(RiDuanNVar), LCase(idRiDuanN)) = 0 Then
                RiDuanNVar = RiDuanNVar & "," & idRiDuanN & " "
            End If
        End If
        If Len(WhereVar) = 0 Then
            ' Every query filters out rows whose id is 0, and a caller's condition is joined with
            ' "and".
            WhereVar = " where " & idRiDuanN & " <> 0 "
        Else
            WhereVar = " where " & idRiDuanN & " <> 0  and " & WhereVar
        End If
        If Len(OrderByVar) > 0 Then
            OrderByVar = " order by " & OrderByVar
        End If
        If pageVar = 0 Then
            SQLV = " select count(" & idRiDuanN & ") from [" & TableNVar & "] " & WhereVar
            SQLV = Conexe(SQLV)
        ElseIf pageVar = 1 Then
            SQLV = " select top " & PSizeVar & " " & RiDuanNVar & " from [" & TableNVar & "] " & WhereVar & " " & OrderByVar
        Else
            ' For example, page 3, size 20, table T, id column ID gives "select top 20 * from [T]
            ' where ID <> 0 and ID not in (select top 40 ID from [T] where ID <> 0 ) ". The inner
            ' and outer queries use the same ordering so pages do not overlap.
            SQLV = " select top " & PSizeVar & " " & RiDuanNVar & " from [" _
                 & TableNVar & "] " & WhereVar & " and " & idRiDuanN _
                 & " not in (select top " & Int(PSizeVar * (pageVar - 1)) & " " _
                 & idRiDuanN & " from [" & TableNVar & "] " & WhereVar & " " _
                 & OrderByVar & " ) " & OrderByVar
        End If
        PageSQL = SQLV
    End Function

    ''' <summary>
    ''' Fills the page combo with 1..pageN, where pageN is the ceiling of allidV/pagesizeV. For
    ''' example, 45 rows at 10 per page give 5 pages, 40 give 4, and 10 or fewer give 1. In wjson
    ''' mode or with a page size of 0, pageN stays 0.
    ''' </summary>
    Sub PageS(ByVal PageTv As ComboBox, Optional ByRef allidV As Integer = 10, Optional ByRef pagesizeV As Integer = 10)
        Dim pagev As Integer, pageN As Integer
        If DataTpye = "wjson" Then
        ElseIf (DataTpye = "MsSql" Or DataTpye = "AccEss") And pagesizeV <> 0 Then
            If allidV > pagesizeV Then
                If allidV Mod pagesizeV = 0 Then
                    pageN = Int(allidV / pagesizeV)
                Else
                    pageN = Int(allidV / pagesizeV) + 1
                End If
            Else
                pageN = 1
            End If
        End If
        bug(pageN)
        ' Items are rebuilt only when the count changes, so the current selection survives
        ' refreshes that keep the same page count.
        If Not (pageN = PageTv.Items.Count) Then
            PageTv.Items.Clear()
            For pagev = 1 To pageN
                PageTv.Items.Add(pagev)
            Next
        End If
        pagev = PageTv.SelectedItem
        If Len(pagev) = 0 Or Not IsNumeric(pagev) Then
            pagev = 1
        ElseIf pagev < 1 Then
            pagev = 1
        End If
    End Sub

    ''' <summary>
    ''' Tries to create the COM object from its ProgID and reports success. Err.Number is reset
    ''' afterwards so a later ErrLogSub call does not log this probe.
    ''' </summary>
    Function IsObjInstalled(ByVal strClassString) '检查一个OLE服务器是否可创建
        On Error Resume Next
        IsObjInstalled = False
        Err.Number = 0
        Dim xTestObj
        xTestObj = CreateObject(strClassString, "")
        If 0 = Err.Number Then IsObjInstalled = True
        xTestObj = Nothing
        Err.Number = 0
    End Function

    ''' <summary>
    ''' Returns the version property of the created COM object, or "" when creation fails, again
    ''' resetting Err afterwards.
    ''' </summary>
    Function getver(ByVal Classstr)
        On Error Resume Next
        getver = ""
        Err.Number = 0
        Dim xTestObj
        xTestObj = CreateObject(Classstr, "")
        If 0 = Err.Number Then getver = xTestObj.version
        xTestObj = Nothing
        Err.Number = 0
    End Function


    '这里的加密函数，16位或32位，记得要小写 

    Function myMD5(ByVal str1V As String)
        ' Both wrappers delegate to gMD5 and differ only in the length argument, "16" or "32".
        myMD5 = gMD5(str1V, "16")
    End Function

    Function MD5(ByVal str1V As String)
        MD5 = gMD5(str1V, "32")
    End Function

    ''' <summary>
    ''' Swaps both ASCII quote characters for other characters given by their character codes,
    ''' unlike webSaStr, which uses backticks; empty input returns "" at once.
    ''' </summary>
    Function ToRK2(ByVal keyVar As String)
        If Len(keyVar) = 0 Then ToRK2 = "" : Exit Function
        Dim tv As String
        tv = Replace(keyVar, Chr(34), Chr(8221))
        keyVar = tv
        tv = Replace(keyVar, Chr(39), ChrW(65287))
        keyVar = tv
        ToRK2 = keyVar
    End Function

    ''' <summary>
    ''' Evaluates an arithmetic expression with DataTable.Compute, e.g. "1*24*0" gives 0 and "2*24"
    ''' gives 48. A bad expression shows a message box and returns "".
    ''' </summary>
    Function YunSuanStr(ByVal StrVar As String)
        'StrVar="天数*时数*时差",   "1*24*0"
        Try
            Dim dt As New DataTable
            Dim value = dt.Compute(StrVar, "")
            YunSuanStr = value
        Catch ex As Exception
            MsgBox(" 运算错误 YunSuanStr err :  " & StrVar)
            YunSuanStr = ""
        End Try
    End Function

    Function CMD(ByVal Data As String)
        Dim strD As String = ""
        Try
            ' Runs cmd.exe with redirected pipes and no window, sends one command line and returns
            ' the captured standard output; any exception returns "".
            Dim p As New Process()
            p.StartInfo.FileName = "cmd.exe"
            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardInput = True
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            p.StartInfo.CreateNoWindow = True
            p.Start()
            ' Standard error is read asynchronously with no handler attached, so it is drained and
            ' discarded and cannot fill its pipe and stall the process.
            p.BeginErrorReadLine()
            System.Windows.Forms.Application.DoEvents() '调试用
            p.StandardInput.WriteLine(Data)
            ' Exit makes cmd.exe end and close its output, which lets ReadToEnd below return
            ' instead of waiting forever.
            p.StandardInput.WriteLine("Exit")
            strD = p.StandardOutput.ReadToEnd()
            p.Close()
        Catch ex As Exception
        End Try
        CMD = strD
    End Function


    ''' <summary>
    ''' Pairs each comma-separated column with the alias at the same position and lower-cases the
    ''' columns. For example, ("ID,Name", "No,Title") gives "id as [No] , name as [Title] ". A
    ''' single column is used as given, without lower-casing.
    ''' </summary>
    Function sqlASName2(ByVal sqlVar As String, ByVal ASnameVar As String) As String
        Dim tv As String
        Dim lsTemp_ChaZhaoZiTable() As String
        Dim lsTemp_ChaZhaoZiTable2() As String
        Dim tempLieName As String
        Dim ss4 As String = ""
        If InStr(sqlVar, ",") > 0 Then
            lsTemp_ChaZhaoZiTable = Split(sqlVar, ",")
            lsTemp_ChaZhaoZiTable2 = Split(ASnameVar, ",")
            tempLieName = ""
            Dim tsnc = UBound(lsTemp_ChaZhaoZiTable) '获取ztu数组的上标，从0开始，所以这里接受的int。
            For ipj As Integer = 0 To tsnc
                tv = Trim(LCase(lsTemp_ChaZhaoZiTable(ipj)))
                If Len(tv) > 0 Then
                    tempLieName = lsTemp_ChaZhaoZiTable2(ipj)
                    ss4 = ss4 & tv & " as [" & tempLieName & "] , "
                End If
            Next
        Else
            ss4 = sqlVar & " as [" & ASnameVar & "] "
        End If
        ss4 = Trim(ss4)
        ' The loop leaves a trailing " , "; trimming and then dropping the last comma leaves a
        ' clean select list.
        If Right(ss4, 1) = "," Then
            ss4 = Left(ss4, Len(ss4) - 1)
        End If
        sqlASName2 = ss4
    End Function

    ''' <summary>
    ''' Aliases known lower-case column names to fixed display headers and gives unknown columns
    ''' their own name as alias. Only comma-separated lists are processed; a single column gives "".
    ''' </summary>
    Function sqlASName(ByVal sqlVar As String) As String
        Dim tv, tempLieName As String
        Dim ss4 As String = ""
        If InStr(sqlVar, ",") > 0 Then
            Dim lsTemp_ChaZhaoZiTable() = Split(sqlVar, ",")
            tempLieName = ""
            Dim tsnc = UBound(lsTemp_ChaZhaoZiTable) '获取ztu数组的上标，从0开始，所以这里接受的int。
            For ipj As Integer = 0 To tsnc
                tv = Trim(LCase(lsTemp_ChaZhaoZiTable(ipj)))
                If Len(tv) > 0 Then
                    ' Select Case takes the first matching Case, so a name listed twice always
                    ' gets the header of its first entry.
                    Select Case tv

                        Case "songhuadate"
                            tempLieName = "日期"
                        Case "huatype"
                            tempLieName = "类型"
                        Case "souhuadanwei"
                            tempLieName = "单位名称"
                        Case "huadanhao"
                            tempLieName = "单号"
                        Case "huadanhao2"
                            tempLieName = "备注"
                        Case "souhuatel"
                            tempLieName = "电话"
                        Case "hejijine"
                            tempLieName = "金额"
                        Case "zhidan"
                            tempLieName = "制单"
                        Case "chengbenjiaheji"
                            tempLieName = "成本"
                        Case "yifukuan"
                            tempLieName = "已付"
                        Case "yuqiankuan"
                            tempLieName = "欠款"

                        Case "shangpinnameall"
                            tempLieName = "货品名称"
                        Case "shangpinid"
                            tempLieName = "ID"
                        Case "shangpinname"
                            tempLieName = "货品名称"
                        Case "shangpinnamepy"
                            tempLieName = "拼音首写"
                        Case "shangpinkucun"
                            tempLieName = "库存"
                        Case "chengbenjia"
                            tempLieName = "成本价"
                        Case "danjia"
                            tempLieName = "价格1"
                        Case "danjiab"
                            tempLieName = "价格2"
                        Case "danjiac"
                            tempLieName = "价格3"
                        Case "danjiad"
                            tempLieName = "价格4"
                        Case "classname" '类别名称
                            tempLieName = "类别名称"
                        Case "shangpintiaoma" '货品名称／代号／条码／拼音首写
                            tempLieName = "条码"
                        Case "beizhu"
                            tempLieName = "备注"
                        Case "xianmu1"
                            tempLieName = "栏目1"
                        Case "xianmu2"
                            tempLieName = "栏目2"
                        Case "xianmu3"
                            tempLieName = "栏目3"
                        Case "xianmu4"
                            tempLieName = "栏目4"

                        Case "souhuadanweiid"
                            tempLieName = "ID"
                        Case "souhuadanwei"
                            tempLieName = "单位名称"
                        Case "souhuadanweipy"
                            tempLieName = "拼音首写"
                        Case "souhuadanweitype"
                            tempLieName = "级别(1-4)"
                        Case "souhuatel"
                            tempLieName = "电话"
                        Case "backname"
                            tempLieName = "银行/户名"
                        Case "backnumber"
                            tempLieName = "帐号"
                        Case "souhuaren"
                            tempLieName = "联系人"
                        Case "souhuadizi"
                            tempLieName = "地址"
                        Case Else
                            tempLieName = tv
                    End Select
                    ss4 = ss4 & tv & " as [" & tempLieName & "] , "
                End If
            Next
        End If
        ss4 = Trim(ss4)
        If Right(ss4, 1) = "," Then
            ss4 = Left(ss4, Len(ss4) - 1)
        End If
        sqlASName = ss4
    End Function
End Module
