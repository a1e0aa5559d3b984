''' <summary>
''' Lists, searches, adds, edits, saves and deletes the partner records in the souHuaDanWei table
''' for one HuaType taken from the request: 0 shows customers, any other value shows suppliers.
''' soshow builds the where and order clauses and the column lists, then hands them to the DGVSQL
''' helper, which fills the grid. Nearly every button and combo box reruns soshow. While the grid is
''' being filled or bulk-ticked, SubActOn is 1 so that DGV_CellContentClick ignores those changes;
''' that handler is also reached from double-click and value-change events. In "lock" mode the
''' balance column is left out, so later cell indexes shift down by one.
''' </summary>
Public Class fDanWei
    ''' <summary>
    ''' ActType keeps the action of the last soshow call ("add" or empty), so cell clicks skip
    ''' navigation while the grid shows a new, unsaved row.
    ''' </summary>
    Private DWHuaTypeT, ActType As String
    ''' <summary>
    ''' Cell handling runs only while both of these are 0: SubActOn is set here during fills, and
    ''' SubActOn2 copies the helper's State.
    ''' </summary>
    Private DWHuaType, SubActOn, SubActOn2 As Integer
    Private myDGVSQL As New DGVSQL

    Private Sub fDanWeiAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Css(Me)
        ' Saving and adding are hidden when www2local is set.
        If www2local Then
            Save.Visible = False
            Add.Visible = False
        End If
        DWHuaType = Num(request("DWHuaType", ""))
        ' In a single-line If, the statement after the colon belongs to the Else branch, so Label6
        ' is hidden only for suppliers.
        If DWHuaType = 0 Then DWHuaTypeT = " 【客户】 " Else DWHuaTypeT = " 【供应商】 " : Label6.Visible = False
        SubActOn = 1
        soshow()

        Call CopyOKSub(Me, title, "个体版√", "allselest")
        Call CopyOKSub(Me, title, "企业版√", "PageSizeT,GoToExcel")

    End Sub
    ''' <summary>
    ''' The box and the grid keep fixed margins; a form 800 wide gives a box 770 wide and a grid 740
    ''' wide.
    ''' </summary>
    Private Sub fDanWeiAdmin_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Box1.Width = Me.Width - 30
        Box1.Height = Me.Height - DGV.Top - 50
        DGV.Width = Box1.Width - 30
        DGV.Height = Box1.Height - 80
    End Sub
    Private Sub soshow(Optional ByVal SPAct As String = "")
      Dim SouKey, CmdText, wherestr, orderstr, SouKeyName, SelectStr, MrSelect, SaveDel, ValV, ShowText, n, [iS], SaveSelect As String, id As Integer, je As Single
        ' A failing statement is skipped and the next one runs, so a failed query leaves the
        ' earlier grid and label text in place.
        On Error Resume Next
        ActType = SPAct
        SouKey = Trim(SouKeyT.Text)
        SaveDel = "ShangPinTiaoMa"
      ' The default customer level comes from the local ini file, or "1" if it is not set, and is
      ' used as the level of new rows.
      Selectstr = EditIniFile.ReadIni(seINIFile, "setup", "seDanWeiType", "1")
        '例如：选择单位的级别默认是有seDanWeiType ini本地设置定义的，系统中4个级别，可以分别指定不同的级别作为默认值：
        '用在货单填写时当选择了客户时，这个seDanWeiType值对应的客户级别的货品价格则默认在该货单上指定为价格，以方便用户操作，但用户也可以在货单上任意调整改变这个价格为别的级别，只用这里指定的是通常会选择的默认级别。
        orderstr = " order by souHuaDanWei,souHuaDanWeiid desc "
        ' SouKeyName, ShowText and ValV line up by position: field, header and default value for a
        ' new row.
        If sessShdsk = "lock" Then
            SouKeyName = "souHuaDanWei,souHuaDanWeiType,souHuaTel,BackName,BackNumber,souHuaRen,souHuaDanWeiPY,souHuaDiZi,BeiZhu"
            ShowText = "单位名称,级别,电话,银行户名,账号,联系人,拼音,地址,备注"
            ValV = "," & Selectstr & ",,,,,"
        Else
            SouKeyName = "souHuaDanWei,YuQianKuan,souHuaDanWeiType,souHuaTel,BackName,BackNumber,souHuaRen,souHuaDanWeiPY,souHuaDiZi,BeiZhu"
            ShowText = "单位名称,余欠款,级别,电话,银行户名,账号,联系人,拼音,地址,备注"
            ' Outside lock mode the extra balance column gets the default 0, and the level default
            ' moves one place to the right.
            ValV = ",0," & Selectstr & ",,,,,"
        End If

        wherestr = ""
        If SPAct = "add" Then
            n = "添加单位："
        ElseIf Len(SouKey) > 0 Then
            ' The term is matched as a substring of the name or its pinyin. Single quotes are
            ' doubled so the term stays inside the SQL literal, for example O'Neil becomes
            ' O''Neil.
            wherestr = " where HuaType=" & DWHuaType & " and ( souHuaDanWei like '%" & Replace(SouKey, "'", "''") & "%' or souHuaDanWeiPY like '%" & Replace(SouKey, "'", "''") & "%' ) "
            n = "查找关于：" & SouKey
        Else
            wherestr = " where HuaType=" & DWHuaType
            n = "所有单位："
            ' The total balance is shown only outside lock mode and on non-MsSql databases, and
            ' isnumeric leaves out balances stored as non-numeric text.
            If sessShdsk <> "lock" AndAlso DataTpye <> "MsSql" Then YuQianKuanV.Text = "余欠款 " & Conexe("select sum(YuQianKuan) from souHuaDanWei where HuaType=" & DWHuaType & " and isnumeric(YuQianKuan) ")
        End If

        SubActOn = 1
        ' Show fills the grid and returns the record count, which is shown on the label.
        idAllV.Text = "记录数 " & myDGVSQL.Show(DGV, PageT, PageSizeT, "souHuaDanWei", "souHuaDanWeiid", wherestr, orderstr, SouKeyName, ShowText, SPAct, ValV, "相关货单", "还款付款")
        If sessShdsk <> "lock" Then
            For idI As Integer = 0 To DGV.RowCount - 1
                If Len(je) > 0 Then
                End If
            Next
        End If
        ' Cleared only after the fill, so edits made by the user afterwards reach the cell
        ' handler.
        SubActOn = 0
        Box1.Text = n
        If sessShdsk = "lock" Then
            idAllV.Text = "记录统计：个体版√"
            YuQianKuanV.Text = "欠款统计：个体版√"
        End If
    End Sub
    Private Sub so_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles so.Click
        soshow()
    End Sub
    Private Sub delselest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delselest.Click
      Dim id As Integer, SelectStr, sql, Delstr As String, Valstr() As String
        Delstr = ""
        ' Ids come from each ticked row's Tag, and ids of 0 or below, as on unsaved rows, are
        ' skipped; rows 5 and 9 give "5,9,".
        For Idnum As Integer = 0 To DGV.Rows.Count - 1
            If DGV.Rows(Idnum).Cells("selectid").Value Then
                id = DGV.Rows(Idnum).Tag
                If id > 0 Then Delstr = Delstr & id & ","
            End If
        Next
        If MessageBox.Show("警告：正准备【删除选中】的对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            ' The trailing comma gives an empty last element, which the Len check skips.
            Valstr = Split(Delstr, ",")
            For Each idV As Object In Valstr
                sql = "Delete from souHuaDanWei where souHuaDanWeiid=" & idV
                If Len(idV) > 0 Then
                    Call Conexe(sql)
                    Call bug(sql)
                End If
            Next
            soshow()
        End If
    End Sub
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
      Dim id As Integer, SelectStr, sql, Delstr, Fields As String, Valstr() As String
        If MessageBox.Show("警告：正准备【保存选中】的对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            Delstr = ""
            Fields = "souHuaDanWei,souHuaDanWeiPY,souHuaDiZi,souHuaTel,souHuaRen,souHuaDanWeiType,YuQianKuan,BackName,BackNumber,BeiZhu"
            For Idnum As Integer = 0 To DGV.Rows.Count - 1
                If DGV.Rows(Idnum).Cells("selectid").Value Then
                    id = DGV.Rows(Idnum).Tag
                    ' Each ticked row is written with HuaType set to the form's type.
                    myDGVSQL.Save(DGV, "souHuaDanWei", "souHuaDanWeiid", Idnum, Fields, "HuaType", DWHuaType)
                    bug(id)
                End If
            Next
        End If
        ' The grid reloads even when the prompt is cancelled, so edits not yet saved are dropped.
        soshow()
    End Sub
    Private Sub allselest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles allselest.Click
        ' Ticking every box raises CellValueChanged for each row, and SubActOn=1 keeps those
        ' events from being treated as edits.
        SubActOn = 1
        Call AllSelestSub(sender, DGV)
        SubActOn = 0
    End Sub
    Private Sub Add_ClickSub(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add.Click
        Call soshow("add")
    End Sub
    Private Sub LaiKuanB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PostTo("fLaiKuan", "DWHuaType=" & DWHuaType)
        showMidfrm(New fLaiKuan, DWHuaTypeT & "来款", "")
    End Sub
    ''' <summary>
    ''' ActSubV is 0 for a plain click, 2 for a double-click and 3 for a changed value.
    ''' </summary>
    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs, Optional ByRef ActSubV As Integer = 0) Handles DGV.CellContentClick
      Dim ColIndex, i, j, id, km As Integer, val2 As Double, nI As Integer, lbbtj As String, namev As String, val As String
        nI = e.RowIndex
        ColIndex = e.ColumnIndex
        SubActOn2 = myDGVSQL.State
        ' Row -1 is the header row.
        If nI > -1 And SubActOn = 0 And SubActOn2 = 0 Then
            id = DGV.Rows(nI).Tag
            ' Any handled interaction ticks the row, so Save and delete include it.
            DGV.Rows(nI).Cells("selectid").Value = True
            If ActSubV = 3 And ColIndex = 2 Then
                ' Editing the name in cell 2 refills the pinyin cell (8 in locked mode, else 9) with
                ' its pinyin initials, so searching by initials keeps matching.
                DGV.Rows(nI).Cells(If(sessShdsk = "lock", 8, 9)).Value = ZhuanPinYin.HanZiShouPinYin(DGV.Rows(nI).Cells(2).Value)
            ElseIf ActSubV = 2 And ColIndex = 2 Then
                ' A double-click on the name opens the list of this partner's goods documents,
                ' except in add mode, where the row has not been stored yet.
                If ActType <> "add" Then
                    val = DGV.Rows(nI).Cells(2).Value
                    PostTo("cHDList", "souHuaDanWei=" & val & "&HDLHuaType=" & DWHuaType)
                    showMidfrm(New cHDList, val & " 货单", "")
                End If
            ElseIf (ColIndex = 0 Or ColIndex = 3) And ActType <> "add" And www2local = False Then
                PostTo("fLaiKuan", "souHuaDanWeiID=" & id & "&DWHuaType=" & DWHuaType & "&souHuaDanWei=" & DGV.Rows(e.RowIndex).Cells(2).Value)
                showMidfrm(New fLaiKuan, DWHuaTypeT & " 还款", "")
            End If
        End If
        Call ErrLogSub(GetSub.Name(), "")
    End Sub
    Private Sub DGV_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentDoubleClick
        Call DGV_CellContentClick(sender, e, 2)
    End Sub
    Private Sub DGV_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellValueChanged
        Call DGV_CellContentClick(sender, e, 3)
    End Sub
    ''' <summary>
    ''' Each keystroke queries again.
    ''' </summary>
    Private Sub SouKeyT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SouKeyT.TextChanged
        soshow()
    End Sub
    Private Sub PageSizeT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageSizeT.SelectedIndexChanged
        Call soshow()
    End Sub
    Private Sub PageT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageT.SelectedIndexChanged
        Call soshow()
    End Sub
    Private Sub GoToExcel_Click(sender As Object, e As EventArgs) Handles GoToExcel.Click
        ' Only the rows on the current page are exported, and the sheet title includes the page
        ' number.
        Call DataToExcel.DataToExl(DGV, " 单位名称 " & PageT.Text & "页")
    End Sub

End Class
