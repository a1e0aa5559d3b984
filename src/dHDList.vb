''' <summary>
''' Shows a statement for the orders whose ids are in HDLSoIDList. It has two grids: the line items,
''' and the outgoing and incoming quantity per product. Each grid can be exported to Excel. On load,
''' DZShowSub walks the line items, fills both grids and sums quantities per product and order type.
''' DZDGVstart then rebuilds the detail grid, and readData binds it to a query of the same rows. A
''' timer defers showDGVsub, which places the bound columns and copies each order's date, number and
''' unit from HDListDs, relying on HDListDs listing the orders in the grid's sequence.
''' </summary>
Public Class dHDList
    Dim sql4 As String
    Dim showtitle As String
    Dim NowMM As String
    ''' <summary>
    ''' Holds the line items bound to DZDGV; readData fills it and the bound rows are what
    ''' showDGVsub walks.
    ''' </summary>
    Dim DGVds2 As New DataSet
    ' The note list that opened this statement; its title and page name the statement and exports.
    Public ListForm As cHDList
    Private Sub dHDList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Css(Me)
        ' DZShowSub fills the in/out totals; it builds its own rows in DZDGV, which DZDGVstart then
        ' replaces with the bound statement.
        DZShowSub(HDLSoIDList)
        DZDGVstart()
        '获取数据
        showtitle = ListForm.HDListBox.Text
        DZBox.Text = showtitle
        ' Captured once at load, so exports are named with the month the statement was opened, not
        ' the month of the click.
        NowMM = Now.ToString("yyyy-MM")
    End Sub
    Sub DZDGVstart()
        ' Unbinding first is needed because Rows.Clear on a data-bound grid throws; DGVds2 is
        ' emptied too so its first table holds only this load's rows.
        DZDGV.DataSource = Nothing
        DGVds2.clear
        DZDGV.Rows.Clear()
        DZDGV.Columns.Clear()
        DZDGV.Refresh()
        DZDGV.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DZDGV.RowTemplate.Height = 22
        DZDGV.AllowUserToAddRows = False

        Dim vDataGridView As New DataGridView

        Dim H2 As New DataGridViewCheckBoxColumn
        Dim H3 As New DataGridViewButtonColumn
        vDataGridView = DZDGV

        ' The block works on DZDGV itself and adds only the three unbound order columns; binding
        ' in readData appends the data columns after them, and showDGVsub fills these three.
        With vDataGridView
            .Name = "DZDGV"
            Dim colName As String
            colName = "songHuaDateV"
            .Columns.Add(colName, "日期")
            .Columns(colName).Width = LieWidth * 3
            colName = "HuaDanHaoV"
            .Columns.Add(colName, "单号")
            .Columns(colName).Width = LieWidth * 3
            colName = "souHuaDanWeiV"
            .Columns.Add(colName, "单位名称")
            .Columns(colName).Width = LieWidth * 5
        End With

        readData(HDLSoIDList) '显示数据
    End Sub
    Sub readData(ByVal IDAllVar As String) '显示数据构造
        ' An empty id list leaves the grid with just the three columns and never starts the timer.
        If IDAllVar.Length = 0 Or IsDBNull(IDAllVar) Then Exit Sub
        ' IDAllVar is pasted into the IN clause, so it must be a comma-separated list of order
        ' ids; the sort matches DZShowSub and the order grouping in showDGVsub.
        sql4 = "select ShangPinName,DanJia,ShuLiang,ZongE,BeiZhu,HuaDanID,DanNeiRongID" & XianMuSQl & " from DanNeiRong where HuaDanID in (" & IDAllVar & ") " & " order by HuaDanID desc,DanNeiRongID asc "
        Dim rs As New myrs
        rs.open2(sql4, DGVds2)
        DZDGV.DataSource = DGVds2.Tables(0)
        rs.close()
        ' The tick runs after this handler returns and switches the timer off, so showDGVsub runs
        ' once per readData call.
        TimerShowDGV.Enabled = True '立即执行初始值显示主值DGV0
    End Sub
    Private Sub DZShowSub(IDAllVar As String)
        '显示数据构造
        If IDAllVar.Length = 0 Or IsDBNull(IDAllVar) Then Exit Sub
        '初始化
        Dim S2 As String
        Dim S3 As String
        Dim S1 As String
        Dim symb As String = "※"
        Dim Gap As Integer = 25
        DZDGV.Rows.Clear()
        DZDGV.Columns.Clear()
        DZDGV.Refresh()
        DZDGV.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DZDGV.RowTemplate.Height = 22
        DZDGV.AllowUserToAddRows = False
        Dim vDataGridView As New DataGridView

        vDataGridView = DZDGV
        '模板列
        With vDataGridView
            .Name = "DZDGV"
            Dim colName As String
            colName = "songHuaDateV"
            .Columns.Add(colName, "日期")
            .Columns(colName).Width = Gap * 4
            colName = "HuaDanHaoV"
            .Columns.Add(colName, "单号№")
            .Columns(colName).Width = Gap * 4
            colName = "souHuaDanWeiV"
            .Columns.Add(colName, "单位名称")
            .Columns(colName).Width = Gap * 4
            'ShangPinName 宽度放大
            colName = "ShangPinNameV"
            .Columns.Add(colName, "货品名称")
            .Columns(colName).Width = Gap * 8
            '增加设置的项目列
            Dim Field3A As String
            Dim XMuWidth As Integer
            ' One column per configured extra field, named and sized from the ini file, with the
            ' width scaled to pixels by pxShu3; empty entries in XMuAllS are skipped here and when
            ' values are copied below.
            For Each XMu3 In XMuAllS
                If Len(XMu3) > 0 Then
                    Field3A = ReadIni(seINIFile, "XianMuShow", "XianMuName" & XMu3, "") '读取项目名
                    XMuWidth = ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & XMu3, 14) '逻辑上设置:宽度14=1个汉字
                    colName = "XianMu" & XMu3
                    .Columns.Add(colName, Field3A)
                    .Columns(colName).Width = CInt(XMuWidth * pxShu3) '改为像素计
                End If
            Next
            colName = "DanJiaV"
            .Columns.Add(colName, "单价")
            .Columns(colName).Width = Gap * 3
            colName = "ShuLiangV"
            .Columns.Add(colName, "数量")
            .Columns(colName).Width = Gap * 3
            colName = "ZongEV"
            .Columns.Add(colName, "金额")
            .Columns(colName).Width = Gap * 3
            colName = "BeiZhuV"
            .Columns.Add(colName, "备注")
            .Columns(colName).Width = Gap * 3
        End With
        Dim XMS As String = ""
        S2 = ""
        Dim SUM1 As Single
        Dim SUM2 As Single
        Dim SUMALL As Single
        Dim S2_1 As String = ""
        S3 = ""

        Dim HuaType As String = ""
        Dim S5 As String
        Dim XuHao As Integer
        Dim S7 As String
        Dim S8 As String
        Dim S9 As String
        Dim S11 As String
        Dim j As Integer
        Dim HuaDanIDtem As Integer
        Dim DanNeiRongIDtem As Integer
        Dim XianMuValtem As String
        XuHao = 0
        ' Same rows and sort as readData with the order id first; XianMuSQl adds the extra field
        ' columns that the loop reads by name.
        sql4 = "select HuaDanID,DanNeiRongID,ShangPinName,ShuLiang,DanJia,ZongE,BeiZhu" & XianMuSQl & " from DanNeiRong where HuaDanID in (" & IDAllVar & ") " & " order by HuaDanID desc,DanNeiRongID asc "
        Dim rs As New myrs
        S9 = "" '已用
        rs.open(sql4, , , 1, 1) '默认读取模式
        If rs.eof Then
            msg("没有相关信息")
        Else
            Do While Not rs.eof
                HuaDanIDtem = rs.v("HuaDanID")
                DanNeiRongIDtem = rs.v("DanNeiRongID")
                S1 = rs.v("ShangPinName")
                S8 = rs.v("ShuLiang")
                S7 = rs.v("DanJia")
                S9 = rs.v("ZongE")
                S5 = rs.v("BeiZhu")
                '判断ID，
                If j <> HuaDanIDtem Then '选择不同时重新赋值
                    S2 = Conexe("select songHuaDate from HuaDanBiao where ID =" & HuaDanIDtem)
                    S2_1 = Conexe("select HuaDanHao from HuaDanBiao where ID =" & HuaDanIDtem)
                    S3 = Conexe("select souHuaDanWei from HuaDanBiao where ID =" & HuaDanIDtem)
                    HuaType = Conexe("select HuaType from HuaDanBiao where ID =" & HuaDanIDtem)
                    '赋值
                End If
                '生成一个序列:S1(名称)+symb，格式：品名※品名※...
                S1 = Trim(S1)
                SUM2 = Num(S8)
                S7 = Trim(S7)
                S9 = Trim(S9)
                S5 = Trim(S5)
                If Len(S1) > 0 Then
                    ' Wrapping both sides in ※ makes this a whole-name test: with XMS = "A※AB※",
                    ' looking for "B" searches "※A※AB※" for "※B※", finds nothing, and B is
                    ' appended.
                    If InStr(symb & XMS, symb & S1 & symb) = 0 Then
                        XMS = XMS & S1 & symb
                        ' A name met for the first time in this run starts its total at this
                        ' line's quantity instead of adding to a stored value.
                        SUM1 = SUM2
                    Else
                        ' Totals are kept per name and order type under the key name※type, so type
                        ' 0 and type 1 lines add up separately; quantities 5 and 3 on type 0 lines
                        ' leave 8 under "name※0".
                        S11 = sess(S1 & symb & HuaType) '已经记录过的数量
                        SUMALL = Num(S11) '数值
                        SUM1 = SUMALL + SUM2 '现存总量-更新
                    End If
                    sessE(S1 & symb & HuaType, SUM1) '写入变量内
                End If
                ' The placeholder values are overwritten below; XuHao is the new row's index,
                ' which holds because the rows were cleared and the grid has no new-row line.
                DZDGV.Rows.Add("数据1", "数据2", "数据3")
                DZDGV.Rows(XuHao).Cells("songHuaDateV").Value = S2
                DZDGV.Rows(XuHao).Cells("HuaDanHaoV").Value = S2_1
                DZDGV.Rows(XuHao).Cells("souHuaDanWeiV").Value = S3
                DZDGV.Rows(XuHao).Cells("ShangPinNameV").Value = S1
                For Each XXX In XMuAllS
                    If Len(XXX) > 0 Then
                        XianMuValtem = rs.v("XianMu" & XXX) '读取数值
                        DZDGV.Rows(XuHao).Cells("XianMu" & XXX).Value = XianMuValtem
                    End If
                Next
                DZDGV.Rows(XuHao).Cells("DanJiaV").Value = S7
                ' The quantity is shown after Num conversion, not as the raw text.
                DZDGV.Rows(XuHao).Cells("ShuLiangV").Value = SUM2
                DZDGV.Rows(XuHao).Cells("ZongEV").Value = S9
                DZDGV.Rows(XuHao).Cells("BeiZhuV").Value = S5
                j = HuaDanIDtem
                XuHao = XuHao + 1
                rs.movenext()
            Loop
        End If

        rs.close()
        rs = Nothing

        KLDGV.Rows.Clear()
        KLDGV.Columns.Clear()
        KLDGV.Refresh()
        KLDGV.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        KLDGV.RowTemplate.Height = 22
        KLDGV.AllowUserToAddRows = False
        KLDGV.Columns.Add("ShangPinNameV", "商品名")
        KLDGV.Columns("ShangPinNameV").Width = Gap * 5
        KLDGV.Columns.Add("ShuLiang0V", "出货量")
        KLDGV.Columns("ShuLiang0V").Width = Gap * 3
        KLDGV.Columns.Add("ShuLiang1V", "入货量")
        KLDGV.Columns("ShuLiang1V").Width = Gap * 3
        ' The trailing ※ leaves an empty last element, which the length check skips.
        Dim Arrand() As String = Split(XMS, symb, -1, vbBinaryCompare) '解序列
        For Each S1 In Arrand 'eg:  品名※品名※...
            If Len(S1) > 0 Then
                ' Type 0 totals go in the outgoing column and type 1 in the incoming column; both
                ' keys are reset to 0 so a later run does not start from these sums.
                KLDGV.Rows.Add(S1, sess(S1 & symb & 0), sess(S1 & symb & 1))
                sessE(S1 & symb & 0, 0) : sessE(S1 & symb & 1, 0) '清除:出货入货
            End If
        Next
    End Sub
 
    Private Sub GoToExcelDZ_Click(sender As Object, e As EventArgs) Handles GoToExcelDZ.Click
        ' The export title combines the load-time month with the page number shown in ListForm.
        DataToExl(DZDGV, NowMM & " 对账单报表_第 " & ListForm.PageT.Text & "页")
    End Sub
    Private Sub GoToExcelKL_Click(sender As Object, e As EventArgs) Handles GoToExcelKL.Click
        DataToExl(KLDGV, NowMM & " 出入库量报表_第 " & ListForm.PageT.Text & "页")
    End Sub
    Private Sub dHDList_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        DZBox.Width = Me.Width - 10
        DZBox.Height = Me.Height - 10
        ' The detail grid takes the width left after the totals grid and an 80 px margin; the
        ' totals grid sits 20 px to its right at the same height, with its export button aligned
        ' to it.
        DZDGV.Width = DZBox.Width - KLDGV.Width - 80
        DZDGV.Height = DZBox.Height - 120
        KLDGV.Left = DZDGV.Left + DZDGV.Width + 20
        KLDGV.Height = DZDGV.Height
        GoToExcelKL.Left = KLDGV.Left
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    Private Sub TimerShowDGV_Tick(sender As Object, e As EventArgs) Handles TimerShowDGV.Tick
        ' Disabled first so each enable produces a single run.
        TimerShowDGV.Enabled = False
        showDGVsub()
    End Sub
    Sub showDGVsub()
        Dim i3, iC As Integer
        Dim DTable As DataTable
        Dim MyDay3, HuaD3, DW3, HDid34 As String
        ' Indexes 0 to 2 are the unbound order columns, so the bound fields are placed from 3 on,
        ' with the extra fields after the two id columns.
        iC = 3
        DGVLieSub(DZDGV, iC, "ShangPinNameV", "货品名称", 4)
        iC = iC + 1
        DGVLieSub(DZDGV, iC, "DanJiaV", "单价", 3)
        iC = iC + 1
        DGVLieSub(DZDGV, iC, "ShuLiangV", "数量", 3)
        iC = iC + 1
        DGVLieSub(DZDGV, iC, "ZongEV", "金额", 3)
        iC = iC + 1
        DGVLieSub(DZDGV, iC, "BeiZhuV", "备注", 3)
        iC = iC + 1
        DGVLieSub(DZDGV, iC, "HuaDanIDV", "货单ID", 3)
        iC = iC + 1
        DGVLieSub(DZDGV, iC, "DanNeiRongIDV", "内容ID", 3)
        Dim Field3A As String
        Dim XMuWidth As String
        Dim colNameA As String
        For Each XMu3 In XMuAllS
            If Len(XMu3) > 0 Then
                Field3A = ReadIni(seINIFile, "XianMuShow", "XianMuName" & XMu3, "") '读取项目名
                XMuWidth = ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & XMu3, 14) '逻辑上设置:宽度14=1个汉字
                colNameA = "XianMu" & XMu3
                iC = iC + 1
                ' The ini width is divided by pxShu3 and 1 is added, where DZShowSub multiplies it
                ' to get pixels.
                DGVLieSub(DZDGV, iC, colNameA & "V", Field3A, Int(XMuWidth / pxShu3) + 1)
            End If
        Next
        DTable = HDListDs.Tables(0)
        Dim j3 As Integer = DTable.Rows.Count
        ' One packed string per order: date, number, unit and id joined by " -※- ", so element 3
        ' of the split gives the id back.
        Dim ArrandD(j3) As String
        For i3 = 0 To j3 - 1
            MyDay3 = DTable.Rows(i3)("日期").ToString
            HuaD3 = DTable.Rows(i3)("单号").ToString
            DW3 = DTable.Rows(i3)("单位名称").ToString
            HDid34 = DTable.Rows(i3)("ID").ToString
            ArrandD(i3) = MyDay3 & " -※- " & HuaD3 & " -※- " & DW3 & " -※- " & HDid34 & " -※- "
        Next
        Dim HDidT As String = ""
        Dim HDidT1 As String
        Dim j4 As Integer = 0
        Dim ArrandDT() As String
        ' j4 advances to the next packed order each time the order id changes; the first order's
        ' rows and every continuation row stay white, while the first row of each later order
        ' turns yellow.
        For i3 = 0 To DZDGV.Rows.Count - 1
            HDid34 = DZDGV.Rows(i3).Cells("HuaDanIDV").Value.ToString
            If HDid34 = HDidT Or Len(HDidT) = 0 Then
                DZDGV.Rows(i3).DefaultCellStyle.BackColor = Color.White
            Else
                DZDGV.Rows(i3).DefaultCellStyle.BackColor = Color.Yellow
                j4 = j4 + 1
            End If
            HDidT1 = HDid34
            ArrandDT = Split(ArrandD(j4), " -※- ")
            ' The order columns are filled only when the packed id matches the row's id, so if
            ' HDListDs lists orders in another sequence those rows stay blank rather than showing
            ' another order's details.
            If HDid34 = ArrandDT(3) Then
                DZDGV.Rows(i3).Cells("songHuaDateV").Value = ArrandDT(0) : DZDGV.Rows(i3).Cells("HuaDanHaoV").Value = ArrandDT(1) : DZDGV.Rows(i3).Cells("souHuaDanWeiV").Value = ArrandDT(2)
            End If
            HDidT = HDidT1
        Next
    End Sub
End Class
