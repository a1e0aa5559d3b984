''' <summary>
''' Shows one trading partner's outstanding balance and payment history, and records a new payment
''' against that balance. The partner name and type come from MAIN.request. soshow loads the stored
''' balance into the text boxes, pages the danweikuan history into DGV, expands the short codes in
''' one column, and deletes all but the newest 50 history rows for the partner. Typing a payment
''' amount recalculates the remaining balance from YuQianKuanOldT. SaveB_Click writes the new
''' balance, amount and date back to souHuaDanWei, may append a history row, and then calls soshow
''' again to refresh.
''' </summary>
Public Class fLaiKuan
    ''' <summary>
    ''' Set to 1 only while DGVSQL.Show runs, and reset to 0 right after.
    ''' </summary>
    Dim SubActOn As Integer
    Dim souHuaDanWeiID As Integer
    Dim DWHuaType As Integer, DWHuaTypeT As String
    Dim souHuaDanWei As String
    Private Sub fLaiKuan_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        MAIN.Css(Me)
        DWHuaType = MAIN.Num(MAIN.request("DWHuaType", ""))
        ' Zero selects the customer caption, and any other value selects the supplier caption. The
        ' same number also filters HuaType and actType in every query.
        If DWHuaType = 0 Then
            DWHuaTypeT = " 【客户】 来款 还款付款 "
        Else
            DWHuaTypeT = " 【供应商】 还款付款 "
        End If
        Call soshow("")
        MAIN.CopyOKSub(Me, title, "企业版√", "SaveB")
    End Sub
    Private Sub soshow(Optional ByVal SPAct As String = "")
        souHuaDanWei = MAIN.request("souHuaDanWei", "")
        souHuaDanWeiID = MAIN.Num(MAIN.request("souHuaDanWeiID", ""))
        DWHuaType = MAIN.Num(MAIN.request("DWHuaType", ""))
        laikuandateT.Text = Now.ToString("yyyy-MM-dd")
        Dim Sql As String, SqlJson As String
        ' Single quotes are doubled so that a name stays inside the SQL literal, so O'Neil becomes
        ' O''Neil.
        Dim souHuaDanWeiSql As String = Replace(souHuaDanWei, "'", "''")
        Dim rs As myrs = New myrs
        Sql = "select souHuaDanWeiid,HuaType,souHuaDanWei,YuQianKuan from souHuaDanWei where souHuaDanWei='" & souHuaDanWeiSql & "' and HuaType=" & DWHuaType

        SqlJson = json.getdata1("shdw", "qb", "1", "", "ht", DWHuaType, "shdw", souHuaDanWei, "", "")
        rs.open(Sql, SqlJson, "", 1, 1)
        Dim money As Single = 0
        ' If no partner row matches, money stays 0, so both balance boxes start at 0.
        If rs.eof = False Then
            money = MAIN.Num(rs.v("YuQianKuan"))
        End If
        rs.close("")
        ' YuQianKuanOldT keeps the loaded balance as the fixed baseline. Setting laikuanshuT to 0
        ' fires its TextChanged handler, which makes YuQianKuanT equal that baseline again.
        YuQianKuanT.Text = money
        YuQianKuanOldT.Text = money
        laikuanshuT.Text = 0
        souHuaDanWeiT.Text = souHuaDanWei
        Dim i As Integer, S1 As String
        Dim Z As String, OrderbyT As String
        Dim CulStr As String, CulHead As String
        Dim CulWidth As String
        Dim SearchT As String

        Z = "ShangPinTiaoMa"
        OrderbyT = " order by id desc "
        CulStr = "kuandate,beizhu,souHuaDanWei,laiKuantype,kuanshu"
        CulStr = CulStr & ",yuqiankuan,acttype"
        CulHead = "日期,备注/单号,单位名/单号,内容,款数,余欠款,类型"
        CulWidth = ",,,,,,,"
        ' Filters on both name and actType, so a customer and a supplier with the same name keep
        ' separate histories.
        SearchT = " where souHuaDanWei='" & souHuaDanWeiSql & "' and actType=" & DWHuaType & " "
        Me.SubActOn = 1
        Dim Ixvizo As New DGVSQL
        idAllV.Text = Ixvizo.Show(DGV, PageT, PageSizeT, "danweikuan", "id", SearchT, OrderbyT, CulStr, CulHead, SPAct, CulWidth, "", "")
        Me.SubActOn = 0
        Dim aa As String
        ' The two-letter codes are replaced before the single letters J, F and Q. Otherwise Q
        ' would be replaced first and XQ, SQ and YQ would never match.
        i = 5
        Dim ii As Integer
        For ii = 0 To DGV.RowCount - 1
            S1 = DGV.Rows(ii).Cells(i).Value
            If Len(S1) > 0 Then
                aa = S1
                S1 = Replace(aa, "YQ", " 原来结欠 ")
                aa = S1
                S1 = Replace(aa, "XQ", " 现在欠 ")
                aa = S1
                S1 = Replace(aa, "SQ", " 上次结欠 ")
                aa = S1
                S1 = Replace(aa, "XF", " 现付款 ")
                aa = S1
                S1 = Replace(aa, "J", " 金额")
                aa = S1
                S1 = Replace(aa, "F", " 付")
                aa = S1
                S1 = Replace(aa, "Q", " 欠")
                aa = S1
                DGV.Rows(ii).Cells(i).Value = aa
            End If
        Next ii
        If sessShdsk = "lock" Then
            idAllV.Text = "记录统计：个体版√"
            YuQianKuanV.Text = "欠款统计：个体版√"
        End If
        ' Keeps only the 50 highest ids for this partner and type. This runs on every refresh,
        ' including after each save. The MySql branch wraps the LIMIT query in the derived table
        ' keepids because MySQL rejects LIMIT directly inside IN.
        If DataTpye = "MySql" Then
            Sql = "Delete from danweikuan where souHuaDanWei='" & souHuaDanWeiSql & "' and actType=" & DWHuaType & " and id not in (select id from (select id from danweikuan where souHuaDanWei='" & souHuaDanWeiSql & "' and actType=" & DWHuaType & " order by id desc LIMIT 50) keepids)"
        Else
            Sql = "Delete from danweikuan where souHuaDanWei='" & souHuaDanWeiSql & "' and actType=" & DWHuaType & " and id not in (select top 50 id from danweikuan where souHuaDanWei='" & souHuaDanWeiSql & "' and actType=" & DWHuaType & " order by id desc)"
        End If
        MAIN.Conexe(Sql)
    End Sub
    Private Sub so_Click(sender As System.Object, e As System.EventArgs)
        soshow("")
    End Sub
    Private Sub SaveB_Click(sender As System.Object, e As System.EventArgs) Handles SaveB.Click
        Dim rs As myrs = New myrs
        Dim Sql As String, SqlJson As String
        Dim newsid
        Dim actType As Integer
        Dim RptTime As String
        Dim yuqiankuan As Single, laikuanshu As Single
        Dim msginfo As String
        RptTime = (DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"))
        ' The text boxes are converted implicitly to Single.
        yuqiankuan = YuQianKuanT.Text
        laikuanshu = laikuanshuT.Text
        souHuaDanWei = souHuaDanWeiT.Text
        Dim souHuaDanWeiSql As String = Replace(souHuaDanWei, "'", "''")
        Sql = "select souHuaDanWeiid,HuaType,souHuaDanWei,YuQianKuan,laikuanshu,laikuandate from souHuaDanWei where souHuaDanWei='" & souHuaDanWeiSql & "' and HuaType=" & DWHuaType

        SqlJson = json.getdata1("shdw", "qb", 1, "", "ht", DWHuaType, "shdw", souHuaDanWei, "", "")
        rs.open(Sql, SqlJson, "", 1, 1)
        ' Gets the partner id first, because open3 reopens the row for editing by that id.
        Me.souHuaDanWeiID = MAIN.Num(rs.v("souHuaDanWeiid"))
        rs.close("")
        rs.open3(Sql, "souHuaDanWei", "souHuaDanWeiid", souHuaDanWeiID)
        rs.s("YuQianKuan", CStr(yuqiankuan))
        rs.s("laikuanshu", CStr(laikuanshu))
        rs.s("laikuandate", laikuandateT.Text)
        rs.update()
        rs.close("")
        ' The note uses the balance as it was when the form loaded, not the edited one.
        msginfo = "上次结欠" & YuQianKuanOldT.Text & " 现付款" & laikuanshu
        newsid = MAIN.MaxIdAdd("DanWeiKuan", "ID")
        actType = DWHuaType
        ' A history row is inserted only when DataTpye is "AccEss". For other database types only
        ' the balance row is updated.
        If DataTpye = "AccEss" Then
            MAIN.Conexe("INSERT INTO DanWeiKuan (kuandate,souHuaDanWei,yuqiankuan,acttype" & _
       ",laiKuantype,kuanshu,beizhu) VALUES ('" & _
       RptTime & "','" & souHuaDanWeiSql & "'," & yuqiankuan & "," & _
       actType & ",'" & Replace(msginfo, "'", "''") & "'," & laikuanshu & ",'付款结算')")
        End If
        ' The refresh resets the amount to 0 and the date to today. The button then stays
        ' disabled, so this form instance can save only once.
        soshow("")
        SaveB.Text = "已保存！"
        SaveB.Enabled = False
    End Sub

    Private Sub fLaiKuan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged

    End Sub

    Private Sub laikuanshuT_TextChanged(sender As System.Object, e As System.EventArgs) Handles laikuanshuT.TextChanged
        ' Non-numeric text makes the subtraction throw. The error is skipped, and YuQianKuanT
        ' keeps its previous value. For example, an old balance of 300 with 120 typed gives 180.
        On Error Resume Next
        YuQianKuanT.Text = MAIN.Num(YuQianKuanOldT.Text - laikuanshuT.Text)
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The partner name and type are posted before cHDList is created so it can read them.
        MAIN.PostTo("cHDList", "souHuaDanWei=" & CStr(souHuaDanWei) & "&HDLHuaType=" & DWHuaType)
        MAIN.showMidfrm(New cHDList(), souHuaDanWei & " 货单", "")

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Puts the whole old balance in as the payment, and through TextChanged this brings the
        ' remaining balance to 0.
        laikuanshuT.Text = MAIN.Num(YuQianKuanOldT.Text)
    End Sub

    Private Sub DGV_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick
        Dim yourcurcol As Integer
        yourcurcol = e.ColumnIndex
        ' Only clicks in column 0 do anything. Cell 3 of that row is used as the order number. The
        ' first matching Huadanbiao id and the number are posted, and then RepShow is opened.
        Select Case yourcurcol
            Case 0
                Dim hdhao As String, IxvizoId As Integer
                hdhao = DGV.Rows(e.RowIndex).Cells(3).Value
                IxvizoId = MAIN.Num(MAIN.Conexe("select top 1 id from Huadanbiao where huadanhao='" & Replace(hdhao, "'", "''") & "'"))
                MAIN.PostTo("RepShow", "EditID=" & IxvizoId & "&HDhao=" & hdhao)
                MAIN.showMidfrm(New RepShow(), "显示 货单 " & hdhao, "")

        End Select

    End Sub
End Class
