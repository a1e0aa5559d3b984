' Prepares the bill-entry form for one bill, using the incoming layout when HuaType is 1 and the
' outgoing layout otherwise. startSub reads the request parameters and the ini settings into
' form-level fields such as EditID, ActEdit, HuaType, DanHangShu, ZheKouStyle and the column
' widths, then sizes the boxes and tables. When ActEdit is set and EditID is above 0 it fills the
' header fields from the stored bill and the customer balance; otherwise it fills defaults for a
' new bill. It then writes one header label row into Table0 and the item rows into Table, and both
' must list their columns in the same order. Each row control is named with the suffix "_" plus
' its row number.
Partial Public Class bEdit
    Inherits System.Windows.Forms.Form

#Region "添加项目"
    Private Sub startSub()
        ' With On Error Resume Next a failing line is skipped and the next one runs, so the sub
        ' still reaches the logging call at the end.
        On Error Resume Next
        now1 = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim EditIDs = request("EditID", "")
        ' EditID is changed only when the request carries a non-empty value; otherwise it keeps
        ' its current value.
        If Len(EditIDs) > 0 Then EditID = Num(EditIDs)
        '是否连接编辑
        Dim ActEditS = request("ActEdit", "")
        If Len(ActEditS) > 0 Then
            ' Any non-empty value other than the exact text "true" sets ActEdit to False.
            If ActEditS = "true" Then ActEdit = True Else ActEdit = False
        End If

        Dim HuaTypeS = request("HuaType", "")
        ' The request's HuaType is used only for a new bill (EditID 0). Otherwise it is read from
        ' the stored bill, so an existing bill keeps its own type. With EditID 0 and no parameter,
        ' the query runs with ID=0.
        If EditID = 0 And Len(HuaTypeS) > 0 Then
            HuaType = Num(HuaTypeS)
        Else
            HuaType = Num(Conexe("select HuaType from HuaDanBiao where ID=" & EditID))
        End If

        Dim XianMuName8 As String
        XianMuName8 = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName8", "")
        '折扣style
        If InStr(XianMuName8, "折") > 0 And snkeyYes356 Then
            ZheKouStyle = "1"
        ElseIf InStr(XianMuName8, "加") > 0 And snkeyYes356 Then
            ZheKouStyle = "2"
        End If
        '清空
        If Table.Controls.Count > 2 Then
            Table.Controls.Clear()
        End If

        If sessShdsk = "lock" Then
            YuQianKuanT.Visible = False
            YuQianKuanOldT.Visible = False
        End If

        YiFuKuanTo0 = EditIniFile.ReadIni(seINIFile, "setup2", "YiFuKuanTo0", "")
        ' Both fields are reset to 0 first, so a new bill, or an edit whose record is not found,
        ' shows zero and not a leftover figure.
        YiFuKuanT.Text = 0
        YuQianKuanOldT.Text = 0

        Dim DanJiaName As String
        Dim DanJiaName2 As String
        DanJiaName = EditIniFile.ReadIni(seINIFile, "XianMuShow", "DanJiaName", "")
        DanJiaName2 = EditIniFile.ReadIni(seINIFile, "XianMuShow", "DanJiaName2", "")

        Dim ss As String
        If HuaType = 1 Then
            DanStrTitleV.Text = "【 入 货 】"
            ' ss is a suffix on the ini key names. "RuKu" selects the incoming variants of
            ' DanTitleStr, souHuaDanWeiTitle and the other keys, and the empty suffix selects the
            ' outgoing ones.
            ss = "RuKu"
            DanHangShu = EditIniFile.ReadIni(seINIFile, "setup", "DanHangShuRuKu", "5")
            Dim sjbs As String = EditIniFile.ReadIni(seINIFile, "setup", "XiaoShouBeiShu", "2")
            ' An empty or non-numeric XiaoShouBeiShu setting falls back to 2.
            If Len(sjbs) = 0 Or IsNumeric(sjbs) = False Then
                XiaoShouBeiShu = 2
            Else
                XiaoShouBeiShu = CSng(sjbs)
            End If

            SoPListTitleV.Text = "供货单位--地址--其它   全能版 按回车键 选择第1项√"
            If ActEdit Then
                SoPListTitleV.Text = "名称--" & DanJiaName & "--其它栏目"
            Else
                SoPListTitleV.Text = "名称--" & DanJiaName2 & "--" & DanJiaName & "--其它栏目"
            End If
        Else
            DanStrTitleV.Text = "【 出 货 】"
            ss = ""
            DanHangShu = EditIniFile.ReadIni(seINIFile, "setup", "DanHangShu", "5")
            SoPListTitleV.Text = "收货单位--地址--其它   全能版 按回车键 选择第1项√"
            SoPListTitleV.Text = "名称--价格--其它栏目   全能版 按回车键 选择第1项√"
        End If

        Dim DanTitleStr = EditIniFile.ReadIni(seINIFile, "setup", "DanTitleStr" & ss, "送货单")
        Dim souHuaDanWeiTitle = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDanWeiTitle" & ss, "收货单位")
        Dim souHuaDiZiTitle = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDiZiTitle" & ss, "收货地址")
        souHuaDanWeiV.Text = souHuaDanWeiTitle
        souHuaDiZiV.Text = souHuaDiZiTitle

        Dim NeiRongTRHeight As String
        Dim DateHuaDanHao = EditIniFile.ReadIni(seINIFile, "setup", "DateHuaDanHao", "")

        ShowPinWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShowPinWidth", 14)
        DanJiaWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "DanJiaWidth", 14)
        ShuLiangWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShuLiangWidth", 14)
        ZongEWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ZongEWidth", 14)
        BeiZhuWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "BeiZhuWidth", 14)
        NeiRongTRHeight = pxTOpt(EditIniFile.ReadIni(seINIFile, "setup", "NeiRongTRHeight", "20px"))
        NeiRongTitleFont = "宋体"
        NeiRongFont = "宋体"

        NeiRongTitleFSize = 9
        NeiRongFSize = 9

        Table.Visible = False
        ' Each row is given 23 px, plus two extra rows for the header and margin. For example,
        ' DanHangShu 5 gives 23*7 = 161.
        Dim pxDanHangShu As Integer = Int(23 * (DanHangShu + 2))
        TableBox.Height = pxDanHangShu

        '防止窗口太大
        Me.Height = myScreenH
        ' bh scales the box with the screen height. On a 1080-px screen bh is 180, so more than 21
        ' rows gives a box height of 730 and moves GroupBox6 to the top, and 16–21 rows give 580
        ' with GroupBox6 placed below the box. With 15 rows or fewer, the 23-px height from above
        ' stays.
        Dim bh As Integer = myScreenH - 900
        If DanHangShu > 21 Then
            TableBox.Height = 550 + bh
            GroupBox6.Top = 0
        ElseIf DanHangShu > 15 Then
            TableBox.Height = 400 + bh
            GroupBox6.Top = TableBox.Top + TableBox.Height + 25
        Else
            GroupBox6.Top = TableBox.Top + TableBox.Height + 25
        End If

        Dim NeiRongH As Integer = Int(20 * DanHangShu)
        Table.Height = NeiRongH
        ' The extra row holds the header. For example, 5 item rows give RowCount 6 and a content
        ' height of 100 px.
        Table.RowCount = DanHangShu + 1

        Dim SumColCount As Integer
        If HuaType = 1 And Not ActEdit Then
            ' Incoming bills that are not linked edits get one extra column for ChengBenJia, the
            ' column added under DanJiaName2 further down. The PuTongJi checkbox column below adds
            ' one more, so both tables must use the same count.
            SumColCount = XMuSAll + 8
        Else
            SumColCount = XMuSAll + 7
        End If
        If DanTableStyle <> "1" And snkeyYes356 Then
            PuTongBox1.Visible = True
            SumColCount = SumColCount + 1
        End If

        Table0.ColumnCount = SumColCount
        Table.ColumnCount = SumColCount

        Dim souHuaDanWei As String = ""
        Dim myrs As New myrs
        Dim HuaShu As Integer = 1
        Dim NeiRongSum As Integer = 1
        Dim HuaDanID1 As String = ""
        ' Existing header data is loaded only for a linked edit of a stored bill. ActEdit with
        ' EditID 0 falls through to the new-bill defaults, yet still enters the row-loading branch
        ' further down.
        If ActEdit And EditID > 0 Then
            Dim sql1 = "select * from HuaDanBiao where ID=" & EditID

            Dim huadanstr As String = json.getdata1("hdb", "qb", "1", "", "id", EditID, "", "", "", "")
            ' The SQL text and the string from json.getdata1 are both passed to myrs.open for the
            ' same bill.
            myrs.open(sql1, huadanstr, "", 1, 1)
            Dim HeJiJinE As Single
            Dim YiFuKuan As Single
            If Not myrs.eof Then
                '------修改
                HuaDanHaoT.Text = Trim(myrs.v("HuaDanHao"))
                huadanhao2T.Text = myrs.v("huadanhao2")
                souHuaDanWei = Trim(myrs.v("souHuaDanWei"))
                souHuaDanWeiT.Text = souHuaDanWei
                souHuaDanWeiT.Tag = souHuaDanWei
                souHuaDanWeiOldT.Text = souHuaDanWei
                souHuaDiZiT.Text = myrs.v("souHuaDiZi")
                souHuaTelT.Text = myrs.v("souHuaTel")
                souHuaRenT.Text = myrs.v("souHuaRen")
                songHuaDateT.Text = myrs.v("songHuaDate")
                songHuaRenT.Text = myrs.v("songHuaRen")
                zhiDanT.Text = myrs.v("zhiDan")
                KeFuTelT.Text = myrs.v("KeFuTel")
                HeJiDaXieT.Text = myrs.v("HeJiDaXie")

                HeJiJinE = Num(myrs.v("HeJiJinE"))
                HeJiJinET.Text = HeJiJinE
                YiFuKuan = Num(myrs.v("YiFuKuan"))
                YiFuKuanT.Text = YiFuKuan
                YiFuKuanT.Tag = YiFuKuan
                ' The bill's own unpaid part is its total minus what has been paid. For example,
                ' 300 - 100 = 200.
                DanQianKuanT.Text = (HeJiJinE - YiFuKuan)
            End If
            myrs.close("")
            Dim YuQianKuan As Single
            ' Single quotes in the unit name are doubled so the name stays inside the SQL string
            ' literal. The balance is matched on both HuaType and unit name.
            sql1 = "Select YuQianKuan,souHuaDanWei from [souHuaDanWei] where HuaType=" & HuaType & " and souHuaDanWei='" & Replace(souHuaDanWei, "'", "''") & "'"
            huadanstr = json.getdata1("shdw", "qb", "1", "", "ht", HuaType, "shdw", souHuaDanWei, "", "")
            myrs.open(sql1, huadanstr, "", 1, 1)
            If Not myrs.eof Then
                YuQianKuan = Num(myrs.v("YuQianKuan"))
                YuQianKuanT.Text = YuQianKuan
                YuQianKuanT2.Text = YuQianKuan
            Else
                YuQianKuan = 0
            End If
            myrs.close("")

            '-----------------修改时显示 要 扣除 当前单 的数量 ,入库单加入预付，减去实际
            Dim HeQ As Single = (YuQianKuan - HeJiJinE + YiFuKuan)
            YuQianKuanOldT.Text = HeQ.ToString("f" & XiaoShuWS)
            YuQianKuanOldT2.Text = HeQ.ToString("f" & XiaoShuWS)
        Else
            '增加新单
            songHuaDateT.Text = Now.ToString("yyyy-MM-dd")
            ' The flag value "1" asks AutoHuaDanHao for mode 2, which is skipped when sessShdsk is
            ' "lock". In every other case mode 1 is used.
            If DateHuaDanHao = "1" And Trim(sessShdsk) <> "lock" Then
                HuaDanHaoT.Text = AutoHuaDanHao(HuaType, 2)
            Else
                HuaDanHaoT.Text = AutoHuaDanHao(HuaType, 1)
            End If
            souHuaDanWeiV.Text = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDanWeiTitle" & ss, souHuaDanWeiTitle)
            souHuaDiZiV.Text = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDiZiTitle" & ss, souHuaDiZiTitle)
            souHuaRenV.Text = EditIniFile.ReadIni(seINIFile, "setup", "souHuaRenTitle" & ss, "")
            title.SetToolTip(souHuaRenV, souHuaRenV.Text)
            Dim strs2 As String = EditIniFile.ReadIni(seINIFile, "setup", "songHuaRen" & ss, "")
            ' A value holding ※ is treated as a list. The first part becomes the text, and each
            ' non-blank part becomes a dropdown item. For example, "A※B※" sets the text to A and
            ' adds A and B. A locked session or ActEdit shows the raw string instead.
            If InStr(strs2, "※") > 0 And Not ActEdit And Trim(sessShdsk) <> "lock" Then
                Dim ts As String() = Split(strs2, "※")
                songHuaRenT.Text = ts(0)
                For Each s As String In ts
                    If Len(Trim(s)) > 0 Then songHuaRenT.Items.Add(s)
                Next
            Else
                songHuaRenT.Text = strs2
            End If
            strs2 = EditIniFile.ReadIni(seINIFile, "setup", "zhiDan" & ss, "")
            If InStr(strs2, "※") > 0 And Not ActEdit And Trim(sessShdsk) <> "lock" Then
                Dim ts As String() = Split(strs2, "※")
                zhiDanT.Text = ts(0)
                For Each s As String In ts
                    If Len(Trim(s)) > 0 Then zhiDanT.Items.Add(s)
                Next
            Else
                zhiDanT.Text = strs2
            End If
            strs2 = EditIniFile.ReadIni(seINIFile, "setup", "KeFuTel" & ss, "")
            If InStr(strs2, "※") > 0 And Not ActEdit And Trim(sessShdsk) <> "lock" Then
                Dim ts As String() = Split(strs2, "※")
                KeFuTelT.Text = ts(0)
                For Each s As String In ts
                    If Len(Trim(s)) > 0 Then KeFuTelT.Items.Add(s)
                Next
            Else
                KeFuTelT.Text = strs2
            End If
        End If

        ' Header order: checkbox column, row number, columns 9 and 10, product name, button,
        ' configured columns below 6, quantity, columns 6 and 7, cost price, price, column 8,
        ' amount, remark. The row-building code below must add controls in the same order so each
        ' cell lines up under its header.
        If DanTableStyle <> "1" And snkeyYes356 Then addLabel2(Table0, "PuTongJi_", "◆", NeiRongTitleFont, 3, 5)
        addLabel2(Table0, "XuHaoV_", "序", NeiRongTitleFont, NeiRongTitleFSize, 5)

        Dim allkuan As Integer
        Dim mywid As Integer
        Dim myXM As String
        Dim T1 As Integer = 9
        myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
        If Len(myXM) > 0 Then
            mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
            ' allkuan adds up only the widths of the configurable columns. The fixed columns are
            ' added separately when the total width is computed.
            allkuan += mywid
            addLabel2(Table0, "XianMu" & T1, myXM, NeiRongTitleFont, NeiRongTitleFSize, mywid)
        End If

        T1 = 10
        myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
        If Len(myXM) > 0 Then
            mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
            allkuan += mywid
            addLabel2(Table0, "XianMu" & T1, myXM, NeiRongTitleFont, NeiRongTitleFSize, mywid)
        End If

        addLabel2(Table0, "SPKey_", "商品名", NeiRongTitleFont, NeiRongTitleFSize, ShowPinWidth)
        addLabel2(Table0, "SPB_", "◆", NeiRongTitleFont, 3, 5)

        For Each T As Object In XMuAllS
            ' Only entries of XMuAllS that are non-empty and below 6 go here. Columns 6 to 10 are
            ' placed at fixed points elsewhere. The caption is not checked for emptiness in this
            ' loop.
            If Len(T) > 0 And Num(T) < 6 Then
                myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T, "")
                mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T, 10)
                allkuan += mywid
                addLabel2(Table0, "XianMu" & T, myXM, NeiRongTitleFont, NeiRongTitleFSize, mywid)
            End If
        Next

        addLabel2(Table0, "ShuLiang", "数量", NeiRongTitleFont, NeiRongTitleFSize, ShuLiangWidth)

        T1 = 6
        myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
        If Len(myXM) > 0 Then
            mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
            allkuan += mywid
            addLabel2(Table0, "XianMu" & T1, myXM, NeiRongTitleFont, NeiRongTitleFSize, mywid)
        End If

        T1 = 7
        myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
        If Len(myXM) > 0 Then
            mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
            allkuan += mywid
            addLabel2(Table0, "XianMu" & T1, myXM, NeiRongTitleFont, NeiRongTitleFSize, mywid)
        End If

        If HuaType = 1 Then
            If Not ActEdit Then
                addLabel2(Table0, "ChengBenJia", DanJiaName2, NeiRongTitleFont, NeiRongTitleFSize, DanJiaWidth)
            Else
                ' In a linked edit of an incoming bill, the cost-price column is not shown, and
                ' the price column takes the DanJiaName2 caption.
                DanJiaName = DanJiaName2
            End If
        End If

        addLabel2(Table0, "DanJia", DanJiaName, NeiRongTitleFont, NeiRongTitleFSize, DanJiaWidth)
        T1 = 8
        myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
        If Len(myXM) > 0 Then
            mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
            allkuan += mywid
            addLabel2(Table0, "XianMu" & T1, myXM, NeiRongTitleFont, NeiRongTitleFSize, mywid)
        End If
        addLabel2(Table0, "ZongE", "金额", NeiRongTitleFont, NeiRongTitleFSize, ZongEWidth)
        addLabel2(Table0, "BeiZhu", "备注", NeiRongTitleFont, NeiRongTitleFSize, BeiZhuWidth)

        Dim hangxu As Integer = 0
        '-------------------先算出列表的宽度，窗体的大小，以利于确定 列表框的 原始大小
        Dim WidTotal As Single = (40 + ShowPinWidth + DanJiaWidth + ShuLiangWidth + ZongEWidth + BeiZhuWidth + allkuan) * pxShu3
        TableBox.Width = WidTotal
        Table.Width = WidTotal
        ' Capping the table 40 px below the box keeps the rows inside the visible area.
        Table.MaximumSize = New Size(TableBox.Width - 0, TableBox.Height - 40)
        Table0.Width = Table.Width

        If ActEdit Then
            ' Rows are fetched by HuaDanID, with "100" passed to json.getdata1 as it is for this
            ' query.
            Dim sql2 = "select * from DanNeiRong where HuaDanID=" & EditID
            Dim mm As Integer
            Dim it As String
            it = json.getdata1("dnr", "qb", "100", "", "hid", EditID, "", "", "", "")

            myrs.open(sql2, it, "", 1, 1)
            Dim DanNeiRongID As Integer
            ' The record count is kept so the blank rows added later only fill the space the
            ' stored rows leave.
            mm = myrs.recordcount
            If Not myrs.eof Then
                Do While Not myrs.eof
                    hangxu += 1
                    ' Each stored row repeats the header's column order and optional-column
                    ' checks, with text boxes filled from the matching record fields.
                    If DanTableStyle <> "1" And snkeyYes356 Then addCheckBox(Table, "PuTongJi_" & hangxu, 5)
                    addLabel(Table, "XuHaoV_" & hangxu, hangxu, NeiRongFont, NeiRongFSize, 5)
                    '编辑已经加入的现有的数据
                    T1 = 9
                    myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
                    If Len(myXM) > 0 Then
                        mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
                        addTextBox(Table, "XianMu" & T1 & "_" & hangxu, myrs.v("XianMu" & T1), NeiRongFont, NeiRongFSize, mywid)
                    End If

                    T1 = 10
                    myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
                    If Len(myXM) > 0 Then
                        mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
                        addTextBox(Table, "XianMu" & T1 & "_" & hangxu, myrs.v("XianMu" & T1), NeiRongFont, NeiRongFSize, mywid)
                    End If

                    addTextBox(Table, "SPKey_" & hangxu, myrs.v("ShangPinName"), NeiRongFont, NeiRongFSize, ShowPinWidth)
                    '增加内容 都加上 按钮
                    addButton(Table, "SPB_" & hangxu, "◆", NeiRongFont, NeiRongFSize, 5)

                    '-------------重要，写入 每一行 隐藏的内容 ID
                    DanNeiRongID = myrs.v("DanNeiRongID")
                    ' The row-number label's Tag holds the stored row's DanNeiRongID, which ties
                    ' each on-screen row back to its database row.
                    EditToObj("XuHaoV_" & hangxu, DanNeiRongID, "tag")
                    For Each T As Object In XMuAllS
                        If Len(T) > 0 And Num(T) < 6 Then
                            mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T, 10)
                            addTextBox(Table, "XianMu" & T & "_" & hangxu, myrs.v("XianMu" & T), NeiRongFont, NeiRongFSize, mywid)
                        End If
                    Next

                    addTextBox(Table, "ShuLiang_" & hangxu, myrs.v("ShuLiang"), NeiRongFont, NeiRongFSize, ShuLiangWidth)

                    T1 = 6
                    myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
                    If Len(myXM) > 0 Then
                        mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
                        addTextBox(Table, "XianMu" & T1 & "_" & hangxu, myrs.v("XianMu" & T1), NeiRongFont, NeiRongFSize, mywid)
                    End If

                    T1 = 7
                    myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
                    If Len(myXM) > 0 Then
                        mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
                        addTextBox(Table, "XianMu" & T1 & "_" & hangxu, myrs.v("XianMu" & T1), NeiRongFont, NeiRongFSize, mywid)
                    End If

                    addTextBox(Table, "DanJia_" & hangxu, myrs.v("DanJia"), NeiRongFont, NeiRongFSize, DanJiaWidth)

                    T1 = 8
                    myXM = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & T1, "")
                    If Len(myXM) > 0 Then
                        mywid = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & T1, 10)
                        addTextBox(Table, "XianMu" & T1 & "_" & hangxu, myrs.v("XianMu" & T1), NeiRongFont, NeiRongFSize, mywid)
                    End If
                    addTextBox(Table, "ZongE_" & hangxu, myrs.v("ZongE"), NeiRongFont, NeiRongFSize, ZongEWidth)
                    addTextBox(Table, "BeiZhu_" & hangxu, myrs.v("BeiZhu"), NeiRongFont, NeiRongFSize, BeiZhuWidth)
                    myrs.movenext("")
                Loop
            End If

            ' Blank rows fill the table up to DanHangShu, numbered on from the last stored row.
            ' For example, 5 rows with 3 records add 2 blank rows starting at row 4. When there
            ' are more records than DanHangShu, no blank rows are added.
            If mm < DanHangShu Then AddNullTR(DanHangShu - mm, hangxu + 1)
            myrs.close("")
        Else
            AddNullTR(DanHangShu, 1)
        End If
        myrs = Nothing
        ' When the item table is wider than GroupBox6, GroupBox3 is moved to the right of the
        ' table so the two do not overlap.
        If Int(WidTotal) > GroupBox6.Width Then
            GroupBox3.Left = Table.Width + 60
        End If
        ' The sub's name and line from GetSub are passed to ErrLogSub after every step has run.
        ErrLogSub(GetSub.Name, GetSub.Line())
    End Sub
#End Region

End Class
