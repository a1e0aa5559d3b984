''' <summary>
''' Shows one goods slip from HuaDanBiao for viewing and printing, laying it out in labels and a
''' TableLayoutPanel sized from INI settings. Form1_Load reads EditID and HuaType and calls
''' ShowStartSub; the start button calls it again. ShowStartSub reads the header row, then the
''' balance row from souHuaDanWei, then the item rows from DanNeiRong, all through the one shared
''' recordset. It then builds the header text, item table, total row, footer text and side text.
''' EditID, HuaType and ToPrint are shared between the loader, the Edit and Delete buttons and the
''' one-shot print timer.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Kept as INI strings and converted implicitly when multiplied by pxShu; both default to "5".
    ''' </summary>
    Dim PrintTopBianJu As String
    Dim PrintLeftBianJu As String
    Dim ActEdit As Boolean
    ''' <summary>
    ''' 1 selects the alternate RuKu INI keys and records with HuaType=1. When no EditID is given, 0
    ''' selects records whose HuaType is 0 or null, and any other value takes the newest record of
    ''' any type.
    ''' </summary>
    Dim HuaType As Integer
    ''' <summary>
    ''' Zero means "newest record of HuaType". After a successful query it holds the loaded id, and
    ''' it is reset to 0 when nothing is found.
    ''' </summary>
    Dim EditID As Integer
    ''' <summary>
    ''' One late-bound ADODB recordset reused for three queries in turn, so each Open must follow
    ''' the Close of the previous query.
    ''' </summary>
    Dim rs As Object = CreateObject("ADODB.Recordset")
    ''' <summary>
    ''' When this is 1 at the end of ShowStartSub, Timer1 is enabled; Timer1_Tick clears it after
    ''' printing once.
    ''' </summary>
    Dim ToPrint As Integer
    Private Sub start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles start.Click
        ShowStartSub()
    End Sub
    ''' <summary>
    ''' Runs in a fixed order: INI settings, page size, header query, balance query, header text,
    ''' item table, total row, footer, side text, optional print. Later steps position controls from
    ''' heights set earlier.
    ''' </summary>
    Private Sub ShowStartSub()
        ' With wwwS True, errors are skipped line by line, so a failing step can leave a partly
        ' built slip instead of raising.
        If wwwS = True Then On Error Resume Next
        ' Removes labels added by an earlier run so that a rerun does not append a second set to
        ' Table and HeJiTR.
        If Table.Controls.Count > 2 Then
            Table.Controls.Clear()
            HeJiTR.Controls.Clear()
        End If
        Dim NeiRongTitleFontS, NeiRongFontS, DanTitleFontS, DanTitleFSize, strTemp1, NeiRongFSize, NeiRongTitleFSize, NeiRongTitleFontSize As String
        Dim NeiRongFontSize As Single
        DanTitleFontS = EditIniFile.ReadIni(seINIFile, "setup", "DanTitleFont", "宋体")
        NeiRongTitleFontS = EditIniFile.ReadIni(seINIFile, "setup", "NeiRongTitleFont", "宋体")
        NeiRongFontS = EditIniFile.ReadIni(seINIFile, "setup", "NeiRongFont", "宋体")
        ' New FontFamily throws ArgumentException when the configured family name is not
        ' installed.
        Dim DanTitleFont As FontFamily = New FontFamily(DanTitleFontS)
        Dim NeiRongTitleFont As FontFamily = New FontFamily(NeiRongTitleFontS)
        Dim NeiRongFont As FontFamily = New FontFamily(NeiRongFontS)
        Dim FontB As String = EditIniFile.ReadIni(seINIFile, "setup2", "FontBold", "")
        Dim FontbS As FontStyle
        ' Bold only when FontBold is exactly "1"; any other value, including missing, gives
        ' regular.
        If FontB = "1" Then FontbS = FontStyle.Bold Else FontbS = FontStyle.Regular
        DanTitleFSize = pxTOpt(EditIniFile.ReadIni(seINIFile, "setup", "DanTitleFSize", "20px"))
        NeiRongFSize = pxTOpt(EditIniFile.ReadIni(seINIFile, "setup", "NeiRongFSize", "12px"))
        NeiRongTitleFSize = pxTOpt(EditIniFile.ReadIni(seINIFile, "setup", "NeiRongTitleFSize", "13px"))

        Dim ShowTextUP1, ShowTextUP2, ShowTextDown1, ShowDanTypeText, ShowDanTypeText2, ShowDanTypeText3, TelS, ShowDanRightText2, GongSiName, DanTitleS, souHuaDanW, souHuaDanW2 As String
        ShowTextUP1 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextUP1", "收货单位：【＃收货名称】")
        ShowTextUP2 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextUP2", "收货地址：【＃收货地址】 【＃收货人电话】")
        ShowDanTypeText = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText", "")
        ShowDanTypeText2 = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText2", "")
        ShowDanTypeText3 = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText3", "")
        ' For HuaType 1 the right-side text comes from the RuKu key, and the same key is read
        ' again in the RuKu block below.
        If HuaType = 1 Then
            ShowDanRightText2 = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanRightText2RuKu", "")
        Else
            ShowDanRightText2 = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanRightText2", "")
        End If
        ShowDanRightText2V.Font = New Font(NeiRongTitleFontS, NeiRongTitleFSize, FontbS, GraphicsUnit.Point)
        ShowDanRightText2V.Text = ShowDanRightText2

        GongSiName = EditIniFile.ReadIni(seINIFile, "setup", "GongSiName", "示例公司")
        DanTitleS = EditIniFile.ReadIni(seINIFile, "setup", "DanTitleStr", "送货单")

        ShowDanTypeText = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText", "")
        souHuaDanW = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDanWeiTitle", "收货单位:")
        souHuaDanW2 = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDiZiTitle", "收货单位:")
        ShowTextDown1 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextDown1", "收货单位及经手人(盖章)：【＃收货人】　　　　　【＃制单】　　　　【＃送货人】")
        PrintTopBianJu = EditIniFile.ReadIni(seINIFile, "setup", "PrintTopBianJu", "5")
        PrintLeftBianJu = EditIniFile.ReadIni(seINIFile, "setup", "PrintLeftBianJu", "5")
        Dim PrintPageWidth, PrintPageHeight, TextHuaHang, DanTitleFSize2, shuChu, TopShuZi, showNullTR As String
        PrintPageWidth = EditIniFile.ReadIni(seINIFile, "setup", "PrintPageWidth", "200")
        PrintPageHeight = EditIniFile.ReadIni(seINIFile, "setup", "PrintPageHeight", "93")

        ' Base row height used for all vertical layout, truncated by Int; e.g. NeiRongFSize 9
        ' gives Int(21.6) = 21.
        TextHuaHang = Int(NeiRongFSize * 2.4)
        showNullTR = EditIniFile.ReadIni(seINIFile, "setup", "showNullTR", "")


        ' Replaces titles, type texts and header and footer templates with their RuKu variants.
        ' Most RuKu defaults are empty, so a missing key blanks that text rather than falling back
        ' to the default values.
        If HuaType = 1 Then
            DanTitleS = EditIniFile.ReadIni(seINIFile, "setup", "DanTitleStrRuKu", "")
            souHuaDanW = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDanWeiTitleRuKu", "")
            souHuaDanW2 = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDiZiTitleRuKu", "")
            Dim souHuaRenTitle As String = EditIniFile.ReadIni(seINIFile, "setup", "souHuaRenTitleRuKu", "")
            Dim zhiDanTitle As String = EditIniFile.ReadIni(seINIFile, "setup", "zhiDanRuKu", "")
            Dim KeFuTelTitle As String = EditIniFile.ReadIni(seINIFile, "setup", "KeFuTelRuKu", "")
            Dim songHuaRenTitle As String = EditIniFile.ReadIni(seINIFile, "setup", "songHuaRenRuKu", "")

            ShowDanTypeText = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanTypeTextRuKu", "")
            ShowDanTypeText2 = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanTypeText2RuKu", "")
            ShowDanTypeText3 = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanTypeText3RuKu", "")
            ShowDanRightText2 = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanRightText2RuKu", "")

            ShowTextUP1 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextRuKuUP1", "供货单位：【＃供货名称】")
            ShowTextUP2 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextRuKuUP2", "供货地址：【＃供货地址】 【＃供货人电话】")
            ShowTextDown1 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextRuKuDown1", "供货单位及经手人(盖章)：【＃供货人】　　　　　【＃制单】　　　　【＃入货人】")

        End If

        ' Margins and page size are converted through pxShu; width and height subtract the
        ' margins. E.g. width 200 and left margin 5 give Int(195 * pxShu), and the height gets 10
        ' extra.
        HuaDanPage.Top = Int(PrintTopBianJu * pxShu)
        HuaDanPage.Left = Int(PrintLeftBianJu * pxShu)
        HuaDanPage.Width = Int((PrintPageWidth - PrintLeftBianJu) * pxShu)
        HuaDanPage.Height = Int((PrintPageHeight - PrintTopBianJu) * pxShu) + 10

        MyPageBox.Width = Int(PrintPageWidth * pxShu)
        MyPageBox.Height = Int(PrintPageHeight * pxShu) + 10

        ' CheckT counts vertical position in TextHuaHang units; each optional text block adds 1.5
        ' of them.
        Dim addTopCout As Single = 1.5

        '####################################################
        Dim CheckT As Single = 0
        GongSiNameV.Top = Int(TextHuaHang * CheckT)
        GongSiNameV.Text = GongSiName & "　　　　" & DanTitleS
        GongSiNameV.Font = New Font(DanTitleFontS, pxTOpt(DanTitleFSize))
        ' Centres the title on half the page width, less the page's own left offset, half the
        ' label width and a further 60.
        GongSiNameV.Left = Int(HuaDanPage.Width / 2) - HuaDanPage.Left - Int(GongSiNameV.Width / 2) - 60

        '####################################################

        Dim sovb As String = My.Forms.MDI.sovb.Text
        ' Column list shared by all three header queries; its leading space keeps "top 1" separate
        ' in the HuaType=1 query, which has no space of its own.
        sqlXuan = " id,HuaType,souHuaDanWei,souHuaDiZi,souHuaTel,HuaDanHao,HuaDanHao2,XianMuAll1,XianMuAll5,songHuaDate,HeJiDaXie,HeJiJinE,ShuLiangAll,YiFuKuan,YuQianKuanOld,souHuaRen,zhiDan,songHuaRen,KeFuTel,ShangPinNameAll "
        Dim sql As String
        ' An explicit EditID wins. Otherwise the newest id of the chosen HuaType is taken, e.g.
        ' EditID 0 and HuaType 0 select the highest id whose HuaType is 0 or null.
        If EditID > 0 Then
            sql = "select top 1 " & sqlXuan & " from HuaDanBiao where id=" & EditID
        Else
            If HuaType = 1 Then
                sql = "select top 1" & sqlXuan & " from HuaDanBiao where HuaType=1 order by HuaType,id desc"
            Else
                If HuaType = 0 Then
                    sql = "select top 1 " & sqlXuan & " from HuaDanBiao where (HuaType=0 or HuaType is null) order by HuaType,id desc"
                Else
                    sql = "select top 1 " & sqlXuan & " from HuaDanBiao order by id desc"
                End If
            End If
        End If
        bug(sql)
        ' Cursor type 1 and lock type 1 are adOpenKeyset and adLockReadOnly.
        rs.Open(sql, Conn, 1, 1)

        ' No matching slip: the recordset is closed before returning so the next run can reopen
        ' it, and no layout or timer is started.
        If rs.eof Then
            rs.close()
            MsgBox("暂时没有")
            Me.EditID = 0
            Exit Sub
        End If
        ' Replaces the requested id with the loaded one so Edit and Delete act on the slip
        ' actually shown; Tag carries it to EditB_Click.
        Me.EditID = rs("id").value
        Me.Tag = Me.EditID

        Dim souHuaDanW_tempValue, HuaDanHao, HuaDanHao2, souHuaTel, souHuaRen, HuaDiz, songHuaDate, songHuaRen, zhiDan, HeJiDax, KeFuTel, ShangPinNameAll As String
        Dim HeJiJine, YiFuKuan, YuQian, YuQianKuan, YuQianKuanOld As Single

        HuaDanHao = Trim(rs("HuaDanHao").value)
        HuaDanHao2 = Trim(rs("HuaDanHao2").value)
        souHuaDanW_tempValue = rs("souHuaDanWei").value
        HuaDiz = rs("souHuaDiZi").value
        souHuaTel = rs("souHuaTel").value
        souHuaRen = rs("souHuaRen").value
        songHuaDate = rs("songHuaDate").value
        songHuaRen = rs("songHuaRen").value
        zhiDan = rs("zhiDan").value
        KeFuTel = rs("KeFuTel").value
        HeJiJine = rs("HeJiJinE").value
        HeJiDax = rs("HeJiDaXie").value

        YiFuKuan = rs("YiFuKuan").value
        YuQianKuanOld = rs0(rs, "YuQianKuanOld")
        rs.close()
        ' Looks up the balance row for the same counterpart name and HuaType; single quotes are
        ' doubled so a name with an apostrophe keeps the SQL literal intact.
        Dim sqlstring2 As String = "Select YuQianKuan,laikuandate,laikuanshu,souHuaDanWei from [souHuaDanWei] where HuaType=" & HuaType & " and souHuaDanWei='" & Replace(souHuaDanW_tempValue, "'", "''") & "'"
        rs.Open(sqlstring2, Conn, 1, 1)
        Dim laikuanshu As Single
        Dim YuQianKuanNow As Single
        Dim laikuandate As String
        ' When the counterpart has no balance row, zeros and an empty date are used so the
        ' placeholder tokens still get values.
        If Not rs.eof Then
            YuQianKuanNow = rs0(rs, "YuQianKuan")
            laikuanshu = rs0(rs, "laikuanshu")
            laikuandate = rss(rs, "laikuandate")
        Else
            YuQianKuanNow = 0
            laikuanshu = 0
            laikuandate = ""
        End If
        rs.close()

        ' Moves past the title row before the header text block starts.
        CheckT += addTopCout
        FTextUP1V.Top = Int(TextHuaHang * CheckT)

        Dim tempShowTextUP1 As String = ShowTextUP1
        ShowTextUP1 = tempShowTextUP1

        HuaDanHaoV.Font = New Font(NeiRongTitleFontS, NeiRongTitleFSize, FontbS, GraphicsUnit.Point)
        HuaDanHaoV.Text = "单号№：" & HuaDanHao
        ' The second header line is joined after a blank line, and it adds another 1.5 row units
        ' to the header height.
        If Len(ShowTextUP2) > 0 Then
            tempShowTextUP1 = ShowTextUP1
            ShowTextUP1 = tempShowTextUP1 & vbCrLf & vbCrLf & ShowTextUP2
            CheckT += addTopCout
        End If
        Dim tempShowTextUP2 As String = ShowTextUP1
        ShowTextUP1 = tempShowTextUP2
        songHuaDateV.Font = New Font(NeiRongTitleFontS, NeiRongTitleFSize, FontbS, GraphicsUnit.Point)
        songHuaDateV.Text = "日　期：" & songHuaDate
        '添加一行
        If Len(ShowDanTypeText2) > 0 Then
            tempShowTextUP1 = ShowTextUP1
            ShowTextUP1 = tempShowTextUP1 & vbCrLf & vbCrLf & ShowDanTypeText2
            tempShowTextUP1 = ShowTextUP1
            ShowTextUP1 = ReFontStyle(tempShowTextUP1)
            CheckT += addTopCout
        End If

        ' Tokens are substituted only after all header lines are joined, so a token in any of them
        ' is covered. HuaType picks supplier or receiver tokens and the matching DanHangShu key.
        tempShowTextUP1 = ShowTextUP1
        If HuaType = 1 Then
            DanHangShu = EditIniFile.ReadIni(seINIFile, "setup", "DanHangShuRuKu", "5")
            ShowTextUP1 = ReXianText(tempShowTextUP1, "【＃供货名称】", souHuaDanW_tempValue, "【＃供货地址】", HuaDiz, "【＃供货人】", souHuaRen, "【＃供货人电话】", souHuaTel)
        Else
            ShowTextUP1 = ReXianText(tempShowTextUP1, "【＃收货名称】", souHuaDanW_tempValue, "【＃收货地址】", HuaDiz, "【＃收货人】", souHuaRen, "【＃收货人电话】", souHuaTel)
            DanHangShu = EditIniFile.ReadIni(seINIFile, "setup", "DanHangShu", "5")
        End If

        ' Number, balance and paid tokens are substituted only when the trimmed sessShdsk is
        ' neither "lock" nor "yes4"; otherwise those tokens stay in the text.
        If Trim(sessShdsk) <> "lock" And Trim(sessShdsk) <> "yes4" Then tempShowTextUP1 = ShowTextUP1 : ShowTextUP1 = ReXianText(tempShowTextUP1, "【＃自定编号】", HuaDanHao2, "【＃现总欠】", YuQianKuanNow, "【＃已付款】", YiFuKuan, "", "")
        ' The last-repayment tokens are substituted only when snkeyYes023 is True.
        If snkeyYes023 = True Then tempShowTextUP1 = ShowTextUP1 : ShowTextUP1 = ReXianText(tempShowTextUP1, "【＃上次还款日期】", laikuandate, "【＃上次还款金额】", laikuanshu, "【＃上次结欠】", YuQianKuanOld, "", "")

        FTextUP1V.Font = New Font(NeiRongTitleFontS, NeiRongTitleFSize, FontbS, GraphicsUnit.Point)
        FTextUP1V.Text = ShowTextUP1
        Me.FTextUP1.Width = Me.HuaDanPage.Width
        ' Header block height comes from CheckT, e.g. TextHuaHang 21 with both optional lines
        ' gives CheckT 4.5 and Int(94.5) = 94.
        Me.FTextUP1.Height = Int(TextHuaHang * (CheckT + 0))


        HuaDanHaoV.Top = FTextUP1V.Top
        ' The number label sits 400 px in from the page's right edge, and the date label goes
        ' below it with a half-row gap.
        HuaDanHaoV.Left = Me.HuaDanPage.Width - 400

        songHuaDateV.Top = HuaDanHaoV.Top + HuaDanHaoV.Height + Int(TextHuaHang / 2)
        songHuaDateV.Left = HuaDanHaoV.Left
        Dim XMuR As Object
        Dim haveLen As Integer
        ' Sums the configured widths of the extra columns (default 15 each, scaled by pxShu2) into
        ' haveLen.
        For Each XMuR In XMuAllS
            If Len(XMuR) > 0 Then
                Dim chuanC As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", XianMu & "Width" & XMuR, 15) * pxShu2

                haveLen = haveLen + chuanC
            End If
        Next
        Table.RowCount = DanHangShu
        ' Six fixed columns (number, name, price, quantity, amount, remark) plus XMuSAll extra
        ' columns.
        Table.ColumnCount = 6 + XMuSAll

        Dim i, ii, jj As Integer
        Dim ZongLong As Decimal
        '#############################################################################
        '制作标题
        sql = "select * from DanNeiRong where HuaDanID=" & EditID
        rs.Open(sql, Conn, 1, 1)
        Dim T_ShangPinFSize, T_ShangPinFont As String
        Dim T_ShangPinFontSize As Single
        ' ii counts header columns, starting at 2 for number and name and growing by one per extra
        ' column. ii + 4 is then the full column count used for padding rows.
        ii = 2
        '=========================
        Dim ItemShu, ShangPinWidth, DanJiaWidth, ShuLiangWidth, ZongEWidth, BeiZhuWidth As Integer
        ShangPinWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShowPinWidth", 14) * pxShu2
        DanJiaWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "DanJiaWidth", 14) * pxShu2
        ShuLiangWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShuLiangWidth", 14) * pxShu2
        ZongEWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ZongEWidth", 14) * pxShu2
        BeiZhuWidth = EditIniFile.ReadIni(seINIFile, "XianMuShow", "BeiZhuWidth", 14) * pxShu2
        ' i is still 0 here, so the header labels get suffix 0 and item rows start at 1.
        addLabel(Table, "XuHaoV" & i, "序", NeiRongTitleFontS, CInt(NeiRongTitleFSize), 15)
        addLabel(Table, "ShangPinName" & i, "商品名", NeiRongTitleFontS, CInt(NeiRongTitleFSize), ShangPinWidth)

        ' ZongLong accumulates the table width from the fixed widths; the extra column widths are
        ' added as their headers are built.
        ZongLong += (15 + ShangPinWidth + DanJiaWidth + ShuLiangWidth + ZongEWidth + BeiZhuWidth)

        ' The extra and trailing header labels are added only when the slip has item rows; with
        ' none, only the number and name headers exist.
        If Not rs.EOF Then
            For Each XMuR In XMuAllS
                If Len(XMuR) > 0 Then
                    Dim ItemName As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", XianMu & "Name" & XMuR, "")
                    Dim chuanC As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", XianMu & "Width" & XMuR, 14) * pxShu2
                    ZongLong += chuanC
                    ii = ii + 1
                    addLabel(Table, XianMu & XMuR & "_" & i, ItemName, NeiRongTitleFontS, CInt(NeiRongTitleFSize), chuanC)
                End If
            Next
            addLabel(Table, "DanJia_" & i, "单价", NeiRongTitleFontS, CInt(NeiRongTitleFSize), DanJiaWidth)
            addLabel(Table, "ShuLiang_" & i, "数量", NeiRongTitleFontS, CInt(NeiRongTitleFSize), ShuLiangWidth)
            addLabel(Table, "ZongE_" & i, "金额", NeiRongTitleFontS, CInt(NeiRongTitleFSize), ZongEWidth)
            addLabel(Table, "BeiZhu_" & i, "备注", NeiRongTitleFontS, CInt(NeiRongTitleFSize), BeiZhuWidth)


            ' i is both the running row count and the 1-based number shown in the first column.
            While Not rs.EOF

                i += 1
                jj = 2
                addLabel(Table, "XuHaoV" & i, i, NeiRongFontS, CInt(NeiRongFSize), 15)
                addLabel(Table, "ShangPinName" & i, rs("ShangPinName").value, NeiRongFontS, CInt(NeiRongFSize), ShangPinWidth)
                ' Each extra column reads its value from the field named XianMu & XMuR through
                ' rss.
                For Each XMuR In XMuAllS
                    If Len(XMuR) > 0 Then
                        Dim chuanC As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", XianMu & "Width" & XMuR, 14) * pxShu2
                        jj += 1
                        addLabel(Table, XianMu & XMuR & "_" & i, rss(rs, XianMu & XMuR), NeiRongFontS, CInt(NeiRongFSize), chuanC)
                    End If
                Next
                addLabel(Table, "DanJia_" & i, rs("DanJia").value, NeiRongFontS, CInt(NeiRongFSize), DanJiaWidth)
                addLabel(Table, "ShuLiang_" & i, rs("ShuLiang").value, NeiRongFontS, CInt(NeiRongFSize), ShuLiangWidth)
                addLabel(Table, "ZongE_" & i, rs("ZongE").value, NeiRongFontS, CInt(NeiRongFSize), ZongEWidth)
                addLabel(Table, "BeiZhu_" & i, rs("BeiZhu").value, NeiRongFontS, CInt(NeiRongFSize), BeiZhuWidth)
                rs.MoveNext()
            End While
        End If
        rs.Close()
        ' With showNullTR empty, short slips are padded to DanHangShu rows of ii + 4 blank labels
        ' each. E.g. DanHangShu 5, 3 items and 1 extra column give ii = 3, so rows 4 and 5 get 7
        ' blanks. Otherwise the row count shrinks to the item count.
        If Len(showNullTR) = 0 Then
            If i < DanHangShu Then
                For ItemShu = i + 1 To DanHangShu
                    For ShuZi As Integer = 1 To ii + 4
                        addLabel(Table, ItemShu & "_" & ShuZi, " ", NeiRongFontS, CInt(NeiRongFSize), ZongEWidth)
                    Next
                Next ' ItemShu
            Else
                DanHangShu = i
            End If
        Else
            DanHangShu = i
        End If

        ' Table rows plus a half row are added to the vertical count.
        CheckT += DanHangShu + 0.5
        Table.RowCount = DanHangShu
        Table.Height = TextHuaHang * DanHangShu
        '#############################################################################

        Table.Width = ZongLong
        ' The table sits 5 px below the header block, and the total row overlaps the table's
        ' bottom edge by 1 px.
        Table.Top = FTextUP1.Height + 5
        HeJiTR.Top = Table.Top + Table.Height - 1
        HeJiTR.Width = Table.Width
        HeJiTR.Height = TextHuaHang * addTopCout
        Dim tempHeJi As String = "　合计：　金额(大写)：" & HeJiDax & "　　￥：" & HeJiJine & "元"
        addLabel(HeJiTR, "HeJiTR", tempHeJi, NeiRongTitleFontS, CInt(NeiRongTitleFSize), ZongLong)
        CheckT += addTopCout

        ' The copy mark is centred under the title only when sessShdsk is exactly "lock", compared
        ' untrimmed here.
        If sessShdsk = "lock" Then
            CopyV.Left = GongSiNameV.Left + Int(GongSiNameV.Width / 2) - Int(CopyV.Width / 2)
            CopyV.Top = GongSiNameV.Top + GongSiNameV.Height
            CopyV.Visible = True
        End If
        ' ShowTextDownN is an Integer, so adding 1.5 rounds to even: one extra block gives Int of
        ' 2.5 stored as 2, two blocks give 4.
        Dim ShowTextDownN As Integer = 1
        Dim tempShowTextDown1 As String
        If Len(ShowDanTypeText) > 0 Then
            ShowTextDownN += addTopCout
            ShowTextDown1 = ShowTextDown1 & vbCrLf & vbCrLf & ShowDanTypeText
            tempShowTextDown1 = ShowTextDown1
            ShowTextDown1 = ReFontStyle(tempShowTextDown1)
            CheckT += addTopCout
        End If
        If Len(ShowDanTypeText3) > 0 Then
            ShowTextDownN += addTopCout
            ShowTextDown1 = ShowTextDown1 & vbCrLf & vbCrLf & ShowDanTypeText3
            tempShowTextDown1 = ShowTextDown1
            ShowTextDown1 = ReFontStyle(tempShowTextDown1)
            CheckT += addTopCout
        End If

        ' Footer tokens are substituted after all footer lines are joined, using supplier or
        ' receiver token names by HuaType.
        tempShowTextDown1 = ShowTextDown1
        If HuaType = 1 Then
            ShowTextDown1 = ReXianText(tempShowTextDown1, "【＃入货人】", songHuaRen, "【＃制单】", zhiDan, "【＃客服】", KeFuTel, "【＃供货人】", souHuaRen)
        Else
            ShowTextDown1 = ReXianText(tempShowTextDown1, "【＃送货人】", songHuaRen, "【＃制单】", zhiDan, "【＃客服】", KeFuTel, "【＃收货人】", souHuaRen)
        End If
        ' The same sessShdsk and snkeyYes023 gates used for the header apply to the footer tokens.
        If Trim(sessShdsk) <> "lock" And Trim(sessShdsk) <> "yes4" Then tempShowTextDown1 = ShowTextDown1 : ShowTextDown1 = ReXianText(tempShowTextDown1, "【＃自定编号】", HuaDanHao2, "【＃现总欠】", YuQianKuanNow, "【＃已付款】", YiFuKuan, "", "")

        If snkeyYes023 = True Then tempShowTextDown1 = ShowTextDown1 : ShowTextDown1 = ReXianText(tempShowTextDown1, "【＃上次还款日期】", laikuandate, "【＃上次还款金额】", laikuanshu, "【＃上次结欠】", YuQianKuanOld, "", "")

        TextDown1V.Font = New Font(NeiRongTitleFontS, NeiRongTitleFSize, FontbS, GraphicsUnit.Point)
        TextDown1V.Text = ShowTextDown1
        FTextDown1.Width = HuaDanPage.Width
        ' Footer height is (ShowTextDownN + 2) rows, e.g. both extra blocks with TextHuaHang 21
        ' give 21 * 6 = 126.
        FTextDown1.Height = Int(TextHuaHang * (ShowTextDownN + 2))
        ' The footer is stacked from the heights of the header block, table and total row.
        FTextDown1.Top = FTextUP1.Height + Table.Height + HeJiTR.Height + 0


        ' Side text is shown only when longer than one character. It goes 10 px right of the
        ' table, and its width is added to ZongLong.
        If Len(ShowDanRightText2) > 1 Then
            ShowDanRightText2V.Top = HuaDanPage.Top
            ShowDanRightText2V.Left = Table.Left + Table.Width + 10
            ShowDanRightText2V.Visible = True
            ZongLong = ZongLong + ShowDanRightText2V.Width
        Else
            ShowDanRightText2V.Visible = False
        End If

        ' Printing happens on the next Timer1 tick, after this routine has returned, rather than
        ' inline.
        If ToPrint = 1 Then Timer1.Enabled = True
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub


    ''' <summary>
    ''' Prints once and then disables the timer and clears ToPrint so the tick does not repeat.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Focus()
        MyPrint.PrintA(Me, MenuBox)
        Timer1.Enabled = False
        ToPrint = 0
    End Sub

    ''' <summary>
    ''' Appends name, left, top and width of every top-level control to TextBox1, descending only
    ''' into GroupBox controls.
    ''' </summary>
    Private Sub GetTOAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTOAll.Click
        Dim k, Tname, TLeft, TTop, TWidth
        For k = 0 To Controls.Count - 1
            Dim varControl As Object
            varControl = Controls(k)
            Tname = varControl.Name
            TLeft = varControl.Left
            TTop = varControl.Top
            TWidth = varControl.Width
            TextBox1.Text = TextBox1.Text & "Tname=" & Tname & vbCrLf
            TextBox1.Text = TextBox1.Text & "TLeft=" & TLeft & vbCrLf
            TextBox1.Text = TextBox1.Text & "TTop=" & TTop & vbCrLf
            TextBox1.Text = TextBox1.Text & "TWidth=" & TWidth & vbCrLf
            If TypeOf varControl Is GroupBox Then
                IterateThroughControls(varControl)
            End If
        Next
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Depth-first walk that appends the same four values for each child and recurses into any
    ''' control that has children.
    ''' </summary>
    Private Sub IterateThroughControls(ByVal parent As Control)
        Dim varControl As Control
        Dim Tname, TLeft, TTop, TWidth
        For Each varControl In parent.Controls
            Tname = varControl.Name
            TLeft = varControl.Left
            TTop = varControl.Top
            TWidth = varControl.Width
            TextBox1.Text = TextBox1.Text & "Tname=" & Tname & vbCrLf
            TextBox1.Text = TextBox1.Text & "TLeft=" & TLeft & vbCrLf
            TextBox1.Text = TextBox1.Text & "TTop=" & TTop & vbCrLf
            TextBox1.Text = TextBox1.Text & "TWidth=" & TWidth & vbCrLf
            If varControl.HasChildren Then
                IterateThroughControls(varControl)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Takes the id from Tag, set when the slip was loaded, and disposes this form. It then passes
    ''' ActEdit, EditID and HuaType to bEdit through PostTo before opening the edit form.
    ''' </summary>
    Private Sub EditB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditB.Click
        EditID = Me.Tag
        ActEdit = True
        Me.Visible = False
        Me.Dispose()
        If My.Application.OpenForms.Item("bEdit") IsNot Nothing Then cHDList.Close()
        PostTo("bEdit", "ActEdit=true&EditID=" & EditID & "&HuaType=" & HuaType)
        showMidfrm(New bEdit, "货单 修改")
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' After OK, item rows are deleted before the header row, so no DanNeiRong rows are left
    ''' pointing at a removed slip.
    ''' </summary>
    Private Sub DelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelB.Click
        If MessageBox.Show("警告：正准备【删除】对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            Dim sql As String
            sql = "Delete from DanNeiRong where HuaDanID=" & EditID
            If Len(EditID) > 0 Then Conn.Execute(sql)
            sql = "Delete from huaDanBiao where id=" & EditID
            If Len(EditID) > 0 Then Conn.Execute(sql)
            bug(sql)
            Me.Close()
        End If
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    Private Sub PSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PSetup.Click
        MyPrint.Setup(Me, MyPageBox, MenuBox)
    End Sub

    ''' <summary>
    ''' A right click uses PrintB; any other button uses PrintA.
    ''' </summary>
    Private Sub PrintA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrintA.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MyPrint.PrintB(Me, MenuBox)
        Else
            MyPrint.PrintA(Me, MenuBox)
        End If
    End Sub

    ''' <summary>
    ''' A right click previews with ViewB; any other button uses ViewA.
    ''' </summary>
    Private Sub PViewA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PViewA.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MyPrint.ViewB(MyPageBox, MenuBox)
        Else
            MyPrint.ViewA(Me, MyPageBox, MenuBox)
        End If
    End Sub

    ''' <summary>
    ''' With no EditID, HuaType comes from the request. Otherwise it is read from the stored slip so
    ''' type-specific INI keys match the record.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.EditID = request("EditID")
        If Len(EditID) = 0 Or EditID = 0 Then
            HuaType = request("HuaType")
        Else
            HuaType = Conexe("select HuaType from HuaDanBiao where ID=" & Me.EditID)
        End If
        ShowStartSub()
    End Sub


    ''' <summary>
    ''' Keeps the menu 15 px right of the page and stretches the menu and Web1 to the form height;
    ''' Web1 navigates again on every resize.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        MenuBox.Left = HuaDanPage.Left + HuaDanPage.Width + 15
        MenuBox.Height = Me.Height - MenuBox.Top - 40
        Web1.Height = Me.Height - Web1.Top - 50
        Web1.Navigate("http://www.vendor.example/soft_js/nullJS.html")
    End Sub

End Class
