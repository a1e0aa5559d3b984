''' <summary>
''' Lists bill headers from HuaDanBiao in a paged grid, filtered by the search fields, and shows
''' money totals for the rows on screen. A refresh runs DGVstart, which rebuilds the two fixed grid
''' columns and calls readData. readData fills main.HDListDs with the page query from soSQLsub and
''' starts TimerShowDGV. The timer's showDGVsub then labels columns, tags each row with its bill ID
''' and number, rebuilds the page list from a count query and writes the summary. SubActOn stays 1
''' while this runs, so the page combo boxes do not start another reload while they are being
''' filled.
''' </summary>
Public Class cHDList
#Region "变量"
    Dim showtitle As String
    ''' <summary>
    ''' Holds the unit-name search text; set by soSQLsub and read again by showDGVsub to look up
    ''' that unit's stored balance.
    ''' </summary>
    Dim souHuaDanWeikey As String
    Dim souHuaDanWeikeyZeroText As String
    ''' <summary>
    ''' Raw text of the date fields, kept after each search; GoToExcel also uses StartDate in the
    ''' file name.
    ''' </summary>
    Dim StartDate, OverDate As String
    Dim sql As String
    Dim page, PageSize As Integer
    ''' <summary>
    ''' Bill type chosen in soSQLsub: 0 outbound, 1 inbound, 3 both; later steps use it to pick the
    ''' summary parts.
    ''' </summary>
    Dim HDLHuaType As Integer
    ''' <summary>
    ''' While this is 1, changes to PageT and PageSizeT do not reload the grid. showDGVsub sets it
    ''' back to 0 at the end.
    ''' </summary>
    Dim SubActOn As Integer = 1
    ''' <summary>
    ''' Index into the checked-ID list for the next bill that batch printing will print.
    ''' </summary>
    Dim PrintCou As Integer
#End Region
#Region "全部 窗口加载"
    Private Sub cHDList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim souHuaDanWeitKeep As String

        Call main.Css(Me)
        Call main.CopyOKSub(Me, title, "个体版√", "souHuaDanWeikeyT,DanhaokeyT,LianXiRenkeyT,ZhiDankeyT,ShangPinkeyT,BeiZhukeyT,StartDateT,OverDateT,PageSizeT")
        Call main.CopyOKSub(Me, title, "企业版√", "ShowZD,GoToExcel")

        Me.Width = main.myScreenW
        Me.Height = main.myScreenH

        If main.www2local Then
            MorePrintB.Visible = False
        End If

		' Values passed in through main.request can preset the unit filter and the bill type
		' before the first search.
		souHuaDanWeitKeep = main.request("souHuaDanWei", "")
		If Len(souHuaDanWeitKeep) > 0 Then souHuaDanWeikeyT.Text = souHuaDanWeitKeep
		page = 1

		Dim HDLHuaTypeKeep As String
		HDLHuaTypeKeep = main.request("HDLHuaType", "")
		If Len(HDLHuaTypeKeep) > 0 Then
            If HDLHuaTypeKeep = "1" Then
				HDLHuaTypeT.Text = "入货单"
			Else
				HDLHuaTypeT.Text = "出货单"
			End If
            ' When a bill type is passed in, the start date becomes the current year alone, which
            ' soSQLsub turns into a LIKE match on that year.
            StartDateT.Text = Now.ToString("yyyy")
        End If

        ' Blocks reloads from the combo boxes until the first showDGVsub has filled them.
        SubActOn = 1
        Call DGVstart()

        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    ''' <summary>
    ''' Fits the list box and grid to the form. The grid is 30 narrower and 60 shorter than its box,
    ''' and GroupBox2 is placed right under the box.
    ''' </summary>
    Private Sub cHDList_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        HDListBox.Width = Me.Width
        GroupBox1.Width = Me.Width
        GroupBox2.Width = Me.Width

        DGV.Width = HDListBox.Width - 30
        HDListBox.Height = Me.Height - DGV.Top - GroupBox2.Height - 70

        DGV.Height = HDListBox.Height - 60
        GroupBox2.Top = HDListBox.Top + HDListBox.Height

        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
#End Region
#Region "按钮操作"
    Private Sub so_Click(sender As Object, e As EventArgs) Handles so.Click
        ' Puts the page size back to the last one used and goes back to page 1 before searching
        ' again.
        PageSizeT.SelectedItem = CStr(PageSize)
        PageT.SelectedItem = 1
        Call DGVstart()
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Function SqlText(ByVal v As String) As String
        ' Doubles single quotes so typed text stays inside a SQL string literal; for example
        ' O'Neil becomes O''Neil.
        Return Replace(v, "'", "''")
    End Function
    ''' <summary>
    ''' Builds one of three results from the current search fields: the page query for "sql", the
    ''' count query for "all", or the readable title for anything else. Each refresh calls it three
    ''' times: readData, the count in showDGVsub and the title. Any early exit returns "".
    ''' </summary>
    Private Function soSQLsub(ByVal actVar As String) As String
        soSQLsub = ""
        '/////////////

		main.GongSiName = Replace(main.GongSiName, "送货单", "")
		main.GongSiName = Replace(main.GongSiName, "出货单", "")
		main.GongSiName = Replace(main.GongSiName, "入货单", "")

		' /////////
		If main.CookUType = 2 Then '2级用户 不能读财务
            MsgBox("货单财务栏目：需1级2级用户 登录 才能查看")
            Exit Function
        End If

		Dim BeiZhuName, ShangPinkey, LianXiRenkey, ZhiDankey, BeiZhukey, Danhaokey, KeyWordKey, HDLHuaTypeKey As String
		Dim ShowZDBool As Boolean

		BeiZhuName = EditIniFile.ReadIni(main.seINIFile, "XianMuShow", "BeiZhuName", "备注")

		KeyWordKey = keyT.Text
        ShangPinkey = ShangPinkeyT.Text
		LianXiRenkey = LianXiRenkeyT.Text
        souHuaDanWeikey = souHuaDanWeikeyT.Text
		ZhiDankey = ZhiDankeyT.Text
		Danhaokey = DanhaokeyT.Text
		BeiZhukey = BeiZhukeyT.Text
		ShowZDBool = ShowZD.Checked

		StartDate = StartDateT.Text
		OverDate = OverDateT.Text
        HDLHuaTypeKey = HDLHuaTypeT.Text

		Dim KeyWordKeyZeroText, ShangPinkeyZeroText, LianXiRenkeyZeroText, ZhiDankeyZeroText, DanhaokeyZeroText, BeiZhukeyZeroText As String
		' Any text in the type box other than the two bill words counts as both types (3).
		If HDLHuaTypeKey = "出货单" Then
            HDLHuaType = 0
        ElseIf HDLHuaTypeKey = "入货单" Then
            HDLHuaType = 1
        Else
            HDLHuaType = 3
        End If
        ' Level-3 users may only list outbound bills. Asking for inbound stops the search, and
        ' asking for both is narrowed to outbound.
        If HDLHuaType = 1 And main.CookUType = 3 Then
            MsgBox("货单财务栏目：3级用户 只能查看 出货单")
            Exit Function
        End If
        If HDLHuaType = 3 And main.CookUType = 3 Then '3级用户 只能读出货单
            HDLHuaType = 0
        End If

        ' An empty field is replaced by its hint text. Each filter below is skipped while its
        ' field equals the hint, so typing the hint word itself also adds no filter.
        KeyWordKeyZeroText = "单号/单位名/日期"
        If Len(KeyWordKey) = 0 Then
            KeyWordKey = KeyWordKeyZeroText
        End If
        ShangPinkeyZeroText = "货品名"
        If Len(ShangPinkey) = 0 Then
            ShangPinkey = ShangPinkeyZeroText
        End If
        LianXiRenkeyZeroText = "联系人"
        If Len(LianXiRenkey) = 0 Then
            LianXiRenkey = LianXiRenkeyZeroText
        End If
        ZhiDankeyZeroText = "制单人"
        If Len(ZhiDankey) = 0 Then
            ZhiDankey = ZhiDankeyZeroText
        End If
        '////单位名/////////
        souHuaDanWeikeyZeroText = "单位名"
        If Len(souHuaDanWeikey) = 0 Then
            souHuaDanWeikey = souHuaDanWeikeyZeroText
        End If
        '///////
        DanhaokeyZeroText = "单号NO."
        If Len(Danhaokey) = 0 Then
            Danhaokey = DanhaokeyZeroText
        End If
        '/////////////
        BeiZhukeyZeroText = "备注"
        If Len(BeiZhukey) = 0 Then
            BeiZhukey = BeiZhukeyZeroText
        End If
        '////////////////////////
        Dim firstsql, addSQL, addTMPSQL, daySQL, combinSelect As String
        firstsql = " select "
        addSQL = "日期,单号,单位名称,货品名称,金额,已付,成本,电话,联系人,备注,制单,类型,ID"
        ' The columns are listed in the same order as the Chinese names in addSQL. showDGVsub
        ' reads the rows back by those names and places the columns by position 2 to 14, so both
        ' lists must change together.
        addSQL = " " & main.sqlASName2(" songHuaDate,HuaDanHao,souHuaDanWei,shangpinnameall,HeJiJinE,YiFuKuan,ChengBenJiaHeJi,souHuaTel,souHuaRen,HuaDanHao2,zhiDan,HuaType,ID ", addSQL) & " "
		addTMPSQL = " from HuaDanBiao "
        daySQL = " where ID>0 "
        ' A trailing comma is removed first, so "12,15," becomes "IN (12,15)".
        If Len(main.HDLSoIDList) > 0 Then
            If Strings.Right(main.HDLSoIDList, 1) = "," Then
                main.HDLSoIDList = Strings.Left(main.HDLSoIDList, Len(main.HDLSoIDList) - 1)
            End If
            daySQL = daySQL + " and ID in (" + main.HDLSoIDList + ") "
            showtitle = " 查找 " + KeyWordKey + " ID集合：" + main.HDLSoIDList
        End If
        Dim rowSQL As String
		rowSQL = " order by ID desc "
        ''//////////////
        combinSelect = "select * from DanNeiRong where HuaDanID>0 " '明细表的搜索条件
        showtitle = "查找 "
        ' One keyword is matched against unit, both contact names, bill number, date and goods
        ' names, with OR between them.
        If Len(KeyWordKey) > 0 And Not KeyWordKey = KeyWordKeyZeroText Then
            daySQL = daySQL & " and ( souHuaDanWei like '%" & SqlText(KeyWordKey) & "%' or trim(souHuaRen) like '%" & SqlText(KeyWordKey) & "%' or trim(songHuaRen) like '%" & SqlText(KeyWordKey) & "%' or HuaDanHao like '%" & SqlText(KeyWordKey) & "%' or songHuaDate like '%" & SqlText(KeyWordKey) & "%' or shangpinnameall like '%" & SqlText(KeyWordKey) & "%' ) "
            showtitle = showtitle & " 单号/单位名/日期/货品名:" + KeyWordKey
        End If
        ' With both dates, songHuaDate is compared as text, so both ends must use the stored
        ' format. With only a start date, it is a substring match, so "yyyy" picks a year and
        ' "yyyy-MM" a month.
        If Len(StartDate) > 0 And Len(OverDate) > 0 Then
            daySQL = daySQL + " and songHuaDate >= '" + SqlText(StartDate) + "' and songHuaDate <= '" + SqlText(OverDate) + "' "
            showtitle = showtitle & StartDate & " 至 " & OverDate & " "
        ElseIf Len(StartDate) > 0 Then
            daySQL = daySQL + " and songHuaDate like '%" + SqlText(StartDate) + "%' "
            showtitle = showtitle & " 日期 " & StartDate
        End If
        '////////
        If Len(souHuaDanWeikey) > 0 And Not souHuaDanWeikey = souHuaDanWeikeyZeroText Then
            daySQL = daySQL & " and ( souHuaDanWei like '%" & SqlText(souHuaDanWeikey) & "%' ) "
            showtitle = showtitle & " 单位名:" + souHuaDanWeikey
        End If
        '//////
        If Len(ZhiDankey) > 0 And Not ZhiDankey = ZhiDankeyZeroText Then
            daySQL = daySQL & " and ( ZhiDan like '%" & SqlText(ZhiDankey) & "%' ) "
            showtitle = showtitle & " 制单人/业务员:" + ZhiDankey
        End If
        If Len(Danhaokey) > 0 And Not Danhaokey = DanhaokeyZeroText Then
            daySQL = daySQL + " and ( HuaDanHao like '%" + SqlText(Danhaokey) & "%' ) "
            showtitle = showtitle + " " + DanhaokeyZeroText + ":" + Danhaokey
        End If
        If Len(LianXiRenkey) > 0 And Not LianXiRenkey = LianXiRenkeyZeroText Then
            daySQL = daySQL + " and ( souHuaRen like '%" & SqlText(LianXiRenkey) & "%' or songHuaRen like '%" & SqlText(LianXiRenkey) & "%' ) "
            showtitle = showtitle + " 联系人:" + LianXiRenkey
        End If
        If Len(ShangPinkey) > 0 And Not ShangPinkey = ShangPinkeyZeroText Then
            daySQL = daySQL + " and ( shangpinnameall like '%" & SqlText(ShangPinkey) & "%' ) "
            showtitle = showtitle + " 货品名:" + ShangPinkey
        End If
        ' The note search runs against the detail table DanNeiRong, not the header table.
        If Len(BeiZhukey) > 0 And Not BeiZhukey = BeiZhukeyZeroText Then
            combinSelect = combinSelect + " and ( DanNeiRong.BeiZhu like '%" & SqlText(BeiZhukey) & "%' ) "
            showtitle = showtitle + " " + BeiZhuName + ":" + BeiZhukey
        End If
        showtitle = showtitle & " 的货单"

        combinSelect = combinSelect + " order by HuaDanID "
        ' Collects the bill IDs of detail rows that match the note. The list starts with "0", so
        ' IN stays valid when nothing matches; no header is returned then, because every row must
        ' have ID>0.
        If Len(BeiZhukey) > 0 And Not BeiZhukey = BeiZhukeyZeroText Then
            Dim BeiZhuRs As New myrs
            Dim BeiZhuIDs As String = "0"
            BeiZhuRs.open(combinSelect, "", "", 1, 1)
            Do While Not BeiZhuRs.eof
                BeiZhuIDs = BeiZhuIDs & "," & main.Num(BeiZhuRs.v("HuaDanID"))
                BeiZhuRs.movenext("")
            Loop
            BeiZhuRs.close("")
            daySQL = daySQL & " and ID in (" & BeiZhuIDs & ") "
        End If
        ''//////////////////
        If Len(HDLHuaType) = 0 Or HDLHuaType = 3 Then
            showtitle = showtitle + " 出入货单"
        Else
            If HDLHuaType = 1 Then
                daySQL = daySQL + " and HuaType=1 "
                showtitle = showtitle + " 入库单"
            ElseIf HDLHuaType = 0 Then
                daySQL = daySQL + " and (HuaType=0 or HuaType is null) "
                showtitle = showtitle + " 出库单"
            End If
        End If
        '//////每页几行
        PageSize = PageSizeT.SelectedItem
        If Len(PageSize) = 0 Or Not IsNumeric(PageSize) Then
            PageSize = main.ShowPageSize
        Else
            If PageSize < 1 Then
                PageSize = main.ShowPageSize
            End If
        End If
        '//页码
        page = PageT.SelectedItem

        If Len(page) = 0 Or Not IsNumeric(page) Then
            page = 1
        Else
            If page < 1 Then page = 1
        End If
        ' Pages by skipping IDs with NOT IN. For example, with PageSize 20 and page 3, the inner
        ' query takes the newest 40 IDs under the same filter, and the outer query takes the next
        ' 20 in ID-descending order.
        If main.DataTpye = "MsSql" Or main.DataTpye = "AccEss" Then
            If page = 1 Then
                sql = " select top " & PageSize & addSQL & addTMPSQL & daySQL & rowSQL
            Else
                sql = " select top " & PageSize & addSQL & addTMPSQL & daySQL & " and ID not in (select top " & Int(PageSize * (page - 1)) & " ID " & addTMPSQL & daySQL & rowSQL & " ) " & rowSQL
            End If
        Else
            ' Other databases get no TOP, so every matching row is loaded whatever page is chosen.
            sql = firstsql & addSQL & addTMPSQL & daySQL & rowSQL
        End If
		Dim sqlcount As String
        ' The count uses the same filter without paging; showDGVsub uses it to build the page
        ' list.
        sqlcount = firstsql + " count(id) " + addTMPSQL + daySQL
		main.bug(sql)
        Dim HDLHuaTypeV, subVar, souHuaDanWeiVar As String
        If HDLHuaType = 1 Then
            HDLHuaTypeV = "货品入库量"
            subVar = " "
        ElseIf HDLHuaType = 0 Then
            HDLHuaTypeV = "货品出库量"
            subVar = " "
        Else
            HDLHuaTypeV = "货品出/入库量"
            subVar = "/"
            souHuaDanWeiVar = "单位名称"
        End If
        '///////////////

        Call main.bug("page=" & page & " " & "sql=" & sql)
        ' Any actVar other than "sql" or "all" returns the title text.
        If actVar = "sql" Then
            soSQLsub = sql
        ElseIf actVar = "all" Then
            soSQLsub = sqlcount
        Else
            soSQLsub = showtitle
        End If
    End Function
#End Region
#Region "数据表格"
    ''' <summary>
    ''' The button column (index 0) and checkbox column "selectid" (index 1) are added before
    ''' binding, so the data columns start at index 2.
    ''' </summary>
    Sub DGVstart()
        DGV.DataSource = Nothing
        DGV.Rows.Clear()
        DGV.Columns.Clear()
        DGV.Refresh()
        DGV.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DGV.RowTemplate.Height = 22
        DGV.AllowUserToAddRows = False
        DGV.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        Dim dgvss As New System.Windows.Forms.DataGridView
        Dim ChkColum As New DataGridViewCheckBoxColumn
        Dim BtnColum As New DataGridViewButtonColumn
        Dim Col As String
        With DGV '2个必须的列
            .Columns.Add(BtnColum) : .Columns(0).Name = "ActV"
            .Columns(0).HeaderText = "序号" : .Columns(0).Width = main.LieWidth * 2
            Col = "selectid" : .Columns.Add(ChkColum) : .Columns(1).Name = Col : .Columns(1).ReadOnly = False : .Columns(1).HeaderText = "√" : .Columns(1).Width = main.LieWidth
        End With
        readData()
    End Sub
    Sub readData()
        ' This is cleared before each search, because soSQLsub restricts the query to this ID list
        ' when it is set; the rows of the last search go too, as Fill adds to them.
        main.HDLSoIDList = ""
        main.HDListDs.Clear()
        ' The dataset is bound right away. Row tags and totals come later from the timer, after
        ' the grid has created its rows.
        sql = soSQLsub("sql")
        Dim rs As New myrs
        rs.open2(sql, main.HDListDs)
        DGV.DataSource = main.HDListDs.Tables(0)
        rs.close("")
        '////////
        TimerShowDGV.Enabled = True
    End Sub
    ''' <summary>
    ''' Only the number button in column 0 opens the bill. The row Tag holds the bill ID and the
    ''' cell Tag holds the bill number, both set by showDGVsub.
    ''' </summary>
    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick
        Dim r As Integer = e.RowIndex
        If e.ColumnIndex = 0 Then
            Dim HDListEID As Integer = DGV.Rows(r).Tag
            Call ToShowSub(DGV.Rows(r).Tag, DGV.Rows(r).Cells(0).Tag)
        End If
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub DGV_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentDoubleClick
		Dim r As Integer = e.RowIndex
		Dim HDListEID As Integer
		HDListEID = DGV.Rows(r).Tag
		Call ToShowSub(HDListEID, DGV.Rows(r).Cells(0).Tag)

		main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    ''' <summary>
    ''' Posts the edit parameters to bEdit and opens it. Nothing happens for ID 0 or when
    ''' main.www2local is set.
    ''' </summary>
    Private Sub ToEditSub(HDListEID As Integer, HDhaoVar As String)
        If HDListEID > 0 And Not main.www2local Then
            main.PostTo("bEdit", "ActEdit=True&EditID=" & HDListEID & "&HDhao=" & HDhaoVar)
            main.showMidfrm(New bEdit, "修改 货单 " + HDhaoVar, "")
        End If
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    ''' <summary>
    ''' Opens RepShow for one bill under the same ID and www2local rules as editing.
    ''' </summary>
    Private Sub ToShowSub(HDListEID As Integer, HDhaoVar As String)
        If HDListEID > 0 And Not main.www2local Then
            main.PostTo("RepShow", "EditID=" & HDListEID & "&HDhao=" & HDhaoVar)
            main.showMidfrm(New RepShow, "显示 货单 " + HDhaoVar, "")
        End If
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
#End Region
#Region "翻页控制"
    ''' <summary>
    ''' Raises SubActOn while main.AllSelestSub changes the grid, so no reload starts in that time.
    ''' </summary>
    Private Sub allselest_Click(sender As Object, e As EventArgs) Handles allselest.Click
        SubActOn = 1
        main.AllSelestSub(sender, DGV)
        SubActOn = 0
    End Sub
    ''' <summary>
    ''' Picking a page reloads the grid, except while SubActOn is 1.
    ''' </summary>
    Private Sub PageT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageT.SelectedIndexChanged
        If Not SubActOn = 1 Then
            DGVstart()
        End If
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub GoToExcel_Click(sender As Object, e As EventArgs) Handles GoToExcel.Click
        DataToExcel.DataToExl(DGV, StartDate + " 货单报表_第 " & PageT.Text & "页")
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    ''' <summary>
    ''' The date pickers fill the text fields in yyyy-MM-dd, which soSQLsub compares as text.
    ''' </summary>
    Private Sub StartDateV_ValueChanged(sender As Object, e As EventArgs) Handles StartDateV.ValueChanged
        StartDateT.Text = StartDateV.Value.ToString("yyyy-MM-dd")
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub OverDateV_ValueChanged(sender As Object, e As EventArgs) Handles OverDateV.ValueChanged
        OverDateT.Text = OverDateV.Value.ToString("yyyy-MM-dd")
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
#End Region
#Region "选定 处理 删除 直接打印"
    ''' <summary>
    ''' Collects the IDs of checked rows into a list such as "12,15,"; rows with Tag 0 are left out.
    ''' </summary>
    Private Sub delselest_Click(sender As Object, e As EventArgs) Handles delselest.Click
		Dim HDListEID As Integer
		Dim since As String = ""
		Dim i As Integer
		For i = 0 To DGV.Rows.Count - 1
			If CBool(DGV.Rows(i).Cells("selectid").Value) Then
				HDListEID = DGV.Rows(i).Tag
				If HDListEID > 0 Then
					since = since & HDListEID & ","
				End If
			End If
		Next
		If MessageBox.Show("警告：正准备【删除选中】的对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
			'操作完毕刷新主清单页面                 
			Dim tb() As String = Split(since, ",")
			Dim beV As String
			Dim Conn As String
			For Each beV In tb
				' For each ID, the DanNeiRong detail rows are deleted before the huaDanBiao
				' header, so no detail row is left pointing at a deleted bill. The empty piece
				' after the last comma is skipped by the Len checks.
				Conn = "Delete from DanNeiRong where HuaDanID=" & beV
				If Len(beV) > 0 Then
					main.Conexe(Conn)
				End If
				'////////////
				Conn = "Delete from huaDanBiao where id=" & beV
				If Len(beV) > 0 Then
					main.Conexe(Conn)
				End If
				main.bug(Conn)
			Next
			' Only the data is reloaded here; the grid columns stay as they are.
			Call readData()
		End If
		main.ErrLogSub(GetSub.Name, GetSub.Line)
	End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim DGVPrint As New PrintDGV
        DGVPrint.PrintPreview(DGV)
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
#End Region
    Private Sub keyT_Click(sender As Object, e As EventArgs) Handles keyT.Click
        keyT.SelectAll()
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub PageSizeT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageSizeT.SelectedIndexChanged
        If Not SubActOn = 1 Then
            DGVstart()
        End If
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
#Region "批量连续打印"
    ''' <summary>
    ''' Batch printing is driven by Timer1, one bill per tick. The button stays disabled afterwards.
    ''' </summary>
    Private Sub MorePrintB_Click(sender As Object, e As EventArgs) Handles MorePrintB.Click
        If MessageBox.Show("警告：正准备【 连续打印 多个货单 】，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            PrintCou = 0
            Timer1.Enabled = True
            MorePrintB.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The checked list is rebuilt on every tick, so checking or unchecking rows during printing
    ''' changes which bills come next.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim HuaDanListEID As Integer
        Dim i As Integer
        Dim since As String = ""
        For i = 0 To DGV.Rows.Count - 1
            If CBool(DGV.Rows(i).Cells("selectid").Value) Then
                HuaDanListEID = DGV.Rows(i).Tag
                If HuaDanListEID > 0 Then
                    since = since & HuaDanListEID & ","
                End If
            End If
        Next
        ' The trailing comma leaves an empty last piece, so UBound equals the number of IDs. For
        ' "12,15," it is 2: the first tick prints 12, the second prints 15, PrintCou reaches 2 and
        ' the timer stops.
        Dim Num1() As String = Split(since, ",")
        Dim allV As Integer = UBound(Num1)
        ' With nothing checked the list is "", Val gives 0, nothing prints, and the next check
        ' stops the timer on the first tick. Rows unchecked while printing can leave PrintCou past
        ' the list's end; nothing more prints then.
        HuaDanListEID = If(PrintCou <= allV, CInt(Val(Num1(PrintCou))), 0)
        If HuaDanListEID > 0 Then
            main.PostTo("RepShow", "EditID=" & HuaDanListEID)
            ' These flags make the opened RepShow print on its own and close when printing ends.
            main.AutoPrint = True
			main.PrintEndClose = True
            PrintCou = PrintCou + 1
            main.showMidfrm(New RepShow(), "货单ID " + HuaDanListEID.ToString + " 正在打印 " + PrintCou.ToString + " / " + allV.ToString, "")
            MorePrintB.Text = "正在打印 " + PrintCou.ToString
        End If
		If PrintCou >= allV Then
			Timer1.Enabled = False
			MorePrintB.Text = "连续打印 完毕"
		End If
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		Dim nowtime As String
		nowtime = Now.ToString("yyyy-MM-dd HH:mm:ss")
		' Sets the start date to last month as yyyy-MM, so the search matches the whole month; the
		' end date field is left as it is.
		StartDateT.Text = DateAdd("m", -1, nowtime).ToString("yyyy-MM")
		Call readData()
	End Sub
	Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
		Dim nowtime As String
		nowtime = Now.ToString("yyyy")
		' Sets the start date to the current year only, then reloads the rows.
		StartDateT.Text = nowtime
		Call readData()
	End Sub
#End Region
    ''' <summary>
    ''' Runs once per readData: it turns itself off, then decorates the grid that was just bound.
    ''' </summary>
    Private Sub TimerShowDGV_Tick(sender As Object, e As EventArgs) Handles TimerShowDGV.Tick
        TimerShowDGV.Enabled = False
        Call showDGVsub()
    End Sub
    ''' <summary>
    ''' Labels the bound columns, tags the rows, rebuilds the page list and builds the money summary
    ''' for the rows on this page.
    ''' </summary>
    Sub showDGVsub()
        '///////////
        Dim sumXiaoE, sumYing, DanYing As Single
        Dim DanWeiYuQianKuan As Single
        Dim ZhangMaXiao, ZhangMaRu As Single
        '/////////////
        Dim HuaType As Integer
        Dim YingXiao, HuaTypeStr, songHuaDateS As String
        Dim DanXiao As Single
        Dim DanWeiYuQianKuanBool As Boolean
        '//////
        main.DGVLieSub(DGV, 2, "songHuaDateV", "日期", 3)
        main.DGVLieSub(DGV, 3, "HuaDanHaoV", "单号", 3)
        main.DGVLieSub(DGV, 4, "souHuaDanWeiV", "单位名称", 5)
        main.DGVLieSub(DGV, 5, "ShangPinNameAllV", "货品名称", 10)
        main.DGVLieSub(DGV, 6, "HeJiJinEV", "金额", 3)
        main.DGVLieSub(DGV, 7, "YiFuKuanV", "已付", 3)
        main.DGVLieSub(DGV, 8, "ChengBenJiaHeJiV", "成本", 3)
        main.DGVLieSub(DGV, 9, "souHuaTelV", "电话", 3)
        main.DGVLieSub(DGV, 10, "souHuaRenV", "联系人", 3)
        main.DGVLieSub(DGV, 11, "HuaDanHao2V", "备注", 2.5)
        main.DGVLieSub(DGV, 12, "ZhiDanV", "制单", 2.5)
        main.DGVLieSub(DGV, 13, "HuaTypeV", "0出_1入", 3)
        main.DGVLieSub(DGV, 14, "IDV", "货单ID", 3)
        '////////////////////
        Dim OK As Integer
        Dim genji As String
        Dim HuaDanID, HuaDanIDKeep As Integer
        Dim HuaDanI As String
        Dim rs As New myrs
        Dim cou, danjia, jine, yifu As Single
        Dim souHuaDanWeiStr, ShangPinNameAllStr, sql As String
        Dim keyTStr As String

        ' A stored balance is used only when the unit filter matches exactly one souHuaDanWei
        ' record; none or several matches fall back to the page's own total.
        If Len(souHuaDanWeikey) > 0 And Not souHuaDanWeikey = souHuaDanWeikeyZeroText Then
            sql = "select YuQianKuan from souHuaDanWei where souHuaDanWei like '%" & SqlText(souHuaDanWeikey) & "%' "
            genji = ""
            rs.open(sql, "", "", 1, 1)
            If Not rs.eof And rs.recordcount = 1 Then
                DanWeiYuQianKuanBool = True
                DanWeiYuQianKuan = CSng(rs.v("YuQianKuan"))
            Else
                DanWeiYuQianKuanBool = False
            End If
            rs.close("")
        End If

        keyTStr = ""
        YingXiao = "财务统计： "
        ' The record set reads the same dataset the grid is bound to, so moving it once per grid
        ' row keeps the two in step.
        rs.open("", main.HDListDs, "", 1, 1)

        ' Runs the count query so main.PageS can fill PageT for the current page size.
        OK = main.Num(main.Conexe(soSQLsub("all")))
        idAllV.Text = "记录数 " & OK
        Call main.PageS(PageT, OK, PageSize)

		Dim allPage As Integer = PageT.Items.Count

        Dim I As Integer = 0
        ' Only the first PageSize rows are tagged and counted. With a full load on
        ' non-MsSql/Access databases, the rows past that stay untagged with ID 0.
        For I = 0 To DGV.Rows.Count - 1
            If I >= PageSize Then
                Exit For
            End If
            HuaDanID = main.Num(rs.v("ID"))
            HuaDanI = rs.v("单号")
            DGV.Rows(I).Cells(0).Value = I + 1
            DGV.Rows(I).Cells(0).Tag = HuaDanI
            DGV.Rows(I).Cells(0).ToolTipText = HuaDanI
            ' The hidden bill ID is what open, delete and batch print read back.
            DGV.Rows(I).Tag = HuaDanID '再存为 不显示 的 表ID 以便 删除时用
            ShangPinNameAllStr = DGV.Rows(I).Cells("ShangPinNameAllV").Value.ToString
            ShangPinNameAllStr = Replace(ShangPinNameAllStr, "※", "/")
            DGV.Rows(I).Cells("ShangPinNameAllV").Value = ShangPinNameAllStr

            ShangPinNameAllStr = DGV.Rows(I).Cells("ZhiDanV").Value.ToString
            ShangPinNameAllStr = Replace(Replace(ShangPinNameAllStr, "制单：", ""), "制单:", "")
            DGV.Rows(I).Cells("ZhiDanV").Value = ShangPinNameAllStr

            souHuaDanWeiStr = rs.v("单位名称") '不加别的列 在这取
            songHuaDateS = rs.v("日期")
            jine = main.Num(rs.v("金额"))
            yifu = main.Num(rs.v("已付"))
            danjia = main.Num(rs.v("成本"))
            HuaType = main.Num(rs.v("类型"))
            '类型/////////
            If HuaType = 1 Then
                HuaTypeStr = "入库"
                DanXiao = jine - yifu
                danjia = 0
                ZhangMaRu = ZhangMaRu + jine
                sumXiaoE = sumXiaoE + DanXiao
            Else
                HuaTypeStr = "出库"
                DanXiao = jine - yifu
                ZhangMaXiao = ZhangMaXiao + jine
                sumYing = sumYing + DanXiao
            End If
            DGV.Rows(I).Cells("HuaTypeV").ToolTipText = HuaTypeStr

            cou = cou + danjia
            DanYing = DanXiao
            HuaDanIDKeep = HuaDanID
            keyTStr = keyTStr & HuaDanID & ","
            rs.movenext("")
        Next
        rs.close("")
        keyTStr = Trim(keyTStr)

        If main.myRight(keyTStr, 1) = "," Then
            keyTStr = main.myLeft(keyTStr, Len(keyTStr) - 1)
        End If
        ' FormatNumber rounds to one decimal place, and the text is stored back into the Single.
        ZhangMaXiao = FormatNumber(ZhangMaXiao, 1, , , TriState.False)
        cou = FormatNumber(cou, 1, , , TriState.False)
        ZhangMaRu = FormatNumber(ZhangMaRu, 1, , , TriState.False)
        sumYing = FormatNumber(sumYing, 1, , , TriState.False)
        sumXiaoE = FormatNumber(sumXiaoE, 1, , , TriState.False)
        ' Len of a Single is its byte size, so only the type tests decide which parts appear:
        ' sales, cost and profit unless the list is inbound only.
        If Not HDLHuaType = 1 Then
            If Len(ZhangMaXiao) > 0 Then
                YingXiao = YingXiao + "　销售额 " & ZhangMaXiao & "(出货单金额)"
            End If
            If Len(cou) > 0 Then
                YingXiao = YingXiao + "　成本额 " & cou & "(入货价)"
            End If
            If Len(cou) > 0 Then
                YingXiao = YingXiao + "　盈利额 " & FormatNumber(ZhangMaXiao - cou, 1, , , TriState.False) & "(出货价-入货价)"
            End If
        End If
        If Not HDLHuaType = 0 And Len(ZhangMaRu) > 0 Then
            YingXiao = YingXiao + "　入货额 " & ZhangMaRu & "(入货单金额总和)"
        End If
        ' The stock value, inbound total minus outbound cost, is shown only when both types are
        ' listed.
        If Not HDLHuaType = 0 And Not HDLHuaType = 1 Then
            If Len(cou) > 0 Then
                YingXiao = YingXiao + "　存货额：" & FormatNumber(ZhangMaRu - cou, 1, , , TriState.False) & "(入货额-出货单的成本额)"
            End If
        End If
        ' What others owe us comes from the unit's stored balance when exactly one unit matched;
        ' otherwise it is the sum of unpaid outbound amounts.
        If Len(sumYing) > 0 And DanWeiYuQianKuanBool Then
            YingXiao = YingXiao + "　欠我款 " & DanWeiYuQianKuan & "(" & souHuaDanWeikey & " 现在欠款)"
        ElseIf Len(sumYing) > 0 And Not DanWeiYuQianKuanBool Then
            YingXiao = YingXiao + "　欠我款 " & sumYing & "(出货单欠款总和)"
        End If
        If Len(sumXiaoE) > 0 Then
            YingXiao = YingXiao + "　欠他款 " & sumXiaoE & "(入货单欠款总和)"
        End If
        ' When main.sessShdsk is "lock", the figures are hidden behind the edition label.
        If main.sessShdsk = "lock" Then
            CaiWuLab.Text = "财务统计：个体版√"
        Else
            CaiWuLab.Text = YingXiao
        End If

        ' Calls soSQLsub a third time to get the title.
        HDListBox.Text = soSQLsub("")
        '///////////////
        If ShowZD.Checked Then
            main.msg("请稍候,正在加载中...", Nothing)
            main.HDLSoIDList = keyTStr
            If My.Application.OpenForms("dHDList") Is Nothing = False Then
                dHDList.Close()
            End If
            dHDList.ListForm = Me
            main.showMidfrm(dHDList, "明细功能 / 对账单 / 出入库量", "")
        End If
        ' Reloads from the page combo boxes are allowed again once the page list is built.
        SubActOn = 0
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub cHDList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub
End Class
