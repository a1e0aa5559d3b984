' Previews rows from the first sheet of an .xls workbook and imports them into a customer,
' supplier or goods table. Choosing the target in selectBiaoT_SelectedIndexChanged fills paired
' field and header lists, split on " -※- ", which startSub uses to build the grid and to map sheet
' columns by position. startSub runs on load, on a table choice, on a file pick or path edit, and
' from the import button. It writes to the database only when DaoRuBox is ticked and a table is
' chosen; otherwise it only fills the grid. With wwwYES set, the file goes to
' HDTextFile.OpenDanFileSub instead.
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing

Public Class DaoRuData
    Dim FilePath1 As String
    Dim selectBiao As String
    ''' <summary>
    ''' Target table plus two lists split on " -※- ": field names and their matching headers. Each
    ''' list ends in a separator, so the last split element is empty.
    ''' </summary>
    Dim DataBiaoName, DataTdAll, DataTdTitle As String
    Dim XianMuCouStr, XianMuNameStr, TiaoMaSetName As String
    ''' <summary>
    ''' Written to the huatype field of souHuaDanWei rows: 0 for customers, 1 for suppliers.
    ''' </summary>
    Dim huatype As Integer
    Dim TDCount As Integer
    ''' <summary>
    ''' Recordset on the target table, open only while startSub imports.
    ''' </summary>
    Dim rs2 As Object
    Private Sub DaoRuData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Css(Me)
        Call CopyOKSub(Me, title, "企业版√", "DaoRuB,OpenFileB")
        FilePath1 = FilePathT.Text
        Call startSub(FilePath1)
        ' With wwwYES the import box is hidden, and DaoRuB_Click sends the file elsewhere instead
        ' of importing it here.
        If wwwYES Then
            DaoRuBox.Visible = False
            DaoRuB.Text = "开始传送到云端"
        End If
        Call ErrLogSub(GetSub.Name, "")
    End Sub
    Private Sub startSub(ByVal ExlFilePath As String)
        Dim rs, valist, ctnod, Dannod As Object
        Dim valist2, TdName, XianMuName, CTNai, StrCTNai As String
        Dim TDI, novalint, TDCounti, j, IDInt, F As Integer
        Dim bool As Boolean
        ' Writing needs the box ticked and a table picked; before a pick DataBiaoName is empty, so
        ' only a preview is built.
        If DaoRuBox.Checked And Len(DataBiaoName) > 0 Then bool = True
        Dim Data_y, Data_x As Integer
        DataTdTitleV.Text = Replace(DataTdTitle, " -※- ", " ┈ ")
        Data_y = 85 : Data_x = 30
        DGV.Rows.Clear()
        DGV.Columns.Clear()
        DGV.Refresh()
        DGV.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DGV.RowTemplate.Height = 22
        DGV.AllowUserToAddRows = False
        Dim TDstr As String
        TDstr = "XunHaoV"
        DGV.Columns.Add(TDstr, "序")
        DGV.Columns(TDstr).Width = 25
        Dim tdall As String
        Dim TdNameArr, Allarr As Array
        TdNameArr = Split(DataTdTitle, " -※- ")
        Allarr = Split(DataTdAll, " -※- ")
        ' The trailing separator leaves an empty last element, which the loop stops before: five
        ' names plus the separator give UBound 5 and columns for indices 0 to 4.
        TDCounti = UBound(Allarr)
        For TDI = 0 To TDCounti - 1
            tdall = Allarr(TDI)
            If Len(tdall) > 0 Then
                TDstr = tdall & "V"
                DGV.Columns.Add(TDstr, TdNameArr(TDI))
                DGV.Columns(TDstr).Width = Data_y
            End If
        Next
        If Len(ExlFilePath) > 0 Then
            ctnod = CreateObject("ADODB.Connection")
            ' Reads through the Excel ODBC driver. The sheet must be named Sheet1, and its columns
            ' are matched by position, not by header.
            ctnod.Open("driver={microsoft excel driver (*.xls)};uid= ;pwd= ;dbq=" & ExlFilePath)
            valist = CreateObject("ADODB.Recordset")
            Dim selectstr As String = "Select * From [Sheet1$] "
            ' Cursor type 1 (keyset) lets recordcount give the row count that sizes the grid; lock
            ' type 1 keeps the sheet read-only.
            valist.open(selectstr, ctnod, 1, 1)
            Dim sel, pagetd, pageSizetd As String
            If LCase(DataBiaoName) = LCase("ShangPin") Then
                pageSizetd = "ShangPinID"
            Else
                pageSizetd = "souHuaDanWeiID"
            End If
            If bool Then
                ' New IDs start at the value MaxIdAdd returns and rise with each accepted row:
                ' starting from 101, the third accepted row gets 103.
                IDInt = MaxIdAdd(DataBiaoName, pageSizetd)
                rs2 = CreateObject("ADODB.Recordset")
                ' Lock type 3 (optimistic) allows AddNew and Update one row at a time.
                rs2.open(DataBiaoName, ConnStr2, 1, 3)
            End If
            novalint = valist.recordcount
            Me.idAllV.Text = "读取到记录数：" & novalint
            If valist.Eof And valist.Bof Then
                MsgBox("没有找到数据!!")
            Else
                ' One grid row is added per sheet row, but only accepted rows are filled, in
                ' order, so skipped or over-limit rows leave blank rows at the end.
                DGV.Rows.Add(novalint)
                Dim Str, kk, arr As String
                Dim ShowYON As Boolean
                Dim DataTdi, TDIV As Integer
                Str = ""
                TDIV = Int(valist.Fields.count)
                ' The last field, NamePY (拼音首写), is no column of the table: the initials are
                ' written from the first column, so a sheet column under that header is left out.
                DataTdi = UBound(Split(DataTdAll, " -※- ")) - 1
                If TDIV < DataTdi Then DataTdi = TDIV
                ' At most 500 accepted rows are read per run. F counts accepted rows and serves as
                ' both the grid row index and the ID offset.
                While Not (valist.EOF) And F < 500
                    ShowYON = Len(Trim(valist.Fields.Item(0).Value.ToString)) > 0
                    ' A row is taken only if its first two sheet columns are non-blank after
                    ' trimming.
                    If ShowYON And Len(Trim(valist.Fields.Item(1).Value.ToString)) > 0 Then
                        If bool Then
                            rs2.addnew()
                            ' For the AccEss database type the ID field is not written.
                            If DataTpye <> "AccEss" Then
                                rs2(pageSizetd) = IDInt + F
                            End If
                            If LCase(DataBiaoName) = LCase("souHuaDanWei") Then
                                rs2("huatype") = huatype
                            End If
                        End If
                        DGV.Rows(F).Cells(0).Value = F + 1
                        For TDI = 0 To DataTdi - 1
                            StrCTNai = valist.Fields.Item(TDI).Value.ToString
                            ' Cell text is cut to 100 characters, then passed through webSaStr
                            ' before it is shown or stored.
                            CTNai = Strings.Left(StrCTNai, 100)
                            CTNai = webSaStr(CTNai)
                            DGV.Rows(F).Cells(TDI + 1).Value = CTNai
                            If TDI = 0 Then
                                ' Pinyin initials come from the first column and fill the NamePYV
                                ' column built from the NamePY entry.
                                Str = ZhuanPinYin.HanZiShouPinYin(CTNai)
                                DGV.Rows(F).Cells("NamePYV").Value = Str
                            End If
                            If bool Then
                                ' The field written is the listed name with "_" removed, so a
                                ' goods project field listed as XianMu plus code plus "_" maps to
                                ' XianMu plus code.
                                rs2(Replace(Allarr(TDI), "_", "")) = CTNai
                                If LCase(DataBiaoName) = LCase("souHuaDanWei") Then
                                    rs2("souHuaDanWeiPY") = Str
                                Else
                                    rs2("ShangPinNamePY") = Str
                                End If
                            End If
                        Next
                        F = F + 1
                        ' Each row is saved as soon as all its fields are set.
                        If bool Then rs2.update()
                    End If
                    valist.MoveNext()
                End While
            End If
            If bool Then rs2.Close()
            valist.close()
            ctnod.close()
            valist = Nothing
            ctnod = Nothing
            ' After a write the count is reported and the grid is emptied.
            If bool Then
                MsgBox("导入完成" & F)
                DGV.Rows.Clear()
                DGV.Columns.Clear()
                DGV.Refresh()
            End If
        End If
    End Sub
    Private Sub PageSizeT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call startSub(FilePathT.Text)
        Call ErrLogSub(GetSub.Name, "")
    End Sub

    Private Sub PageT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call startSub(FilePathT.Text)
        Call ErrLogSub(GetSub.Name, "")
    End Sub

    Private Sub FilePathT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilePathT.TextChanged
        Dim str As String
        str = FilePathT.Text
        If Len(str) > 0 Then
            Dim fs As Object = CreateObject("scripting.filesystemobject")
            ' The path is checked with Scripting.FileSystemObject first. Since this runs on every
            ' edit of the box, a path that does not exist yet shows the message each time.
            If fs.fileexists(str) Then
                Call startSub(FilePathT.Text)
            Else
                MsgBox("文件不存在")
            End If
            fs = Nothing
        End If

    End Sub
    '选择导入的目标数据表
    Private Sub selectBiaoT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectBiaoT.SelectedIndexChanged
        selectBiao = Trim(selectBiaoT.SelectedItem)
        Dim Coustr, valuestr As String
        Dim StrI, j As Integer
        ' Customer and supplier share the souHuaDanWei table and the same lists, differing only in
        ' huatype.
        Select Case selectBiao
            Case "客户数据表"
                huatype = 0
                DataBiaoName = "souHuaDanWei"
                DataTdTitle = "名称* -※- 地址 -※- 电话 -※- 联系人 -※- 拼音首写 -※- "
                DataTdAll = "souHuaDanWei -※- souHuaDiZi -※- souHuaTel -※- souHuaRen -※- NamePY -※- "
            Case "供应数据表"
                huatype = 1
                DataBiaoName = "souHuaDanWei"
                DataTdTitle = "名称* -※- 地址 -※- 电话 -※- 联系人 -※- 拼音首写 -※- "
                DataTdAll = "souHuaDanWei -※- souHuaDiZi -※- souHuaTel -※- souHuaRen -※- NamePY -※- "
            Case "货品数据表"
                DataBiaoName = "ShangPin"
                ' The barcode field name comes from the TiaoMaSetName ini setting, defaulting to
                ' shangpintiaoma.
                TiaoMaSetName = EditIniFile.ReadIni(seINIFile, "setup2", "TiaoMaSetName", "shangpintiaoma")
                XianMuNameStr = ""
                XianMuCouStr = ""
                StrI = UBound(XMuNAllS)
                ' Headers come from XMuNAllS and field names from XMuAllS, skipping empty entries
                ' in both. The two need the same non-empty entries in the same order, or later
                ' headers sit over the wrong fields.
                For j = 0 To StrI
                    valuestr = XMuNAllS(j)
                    If Len(valuestr) > 0 Then
                        XianMuNameStr = XianMuNameStr & valuestr & " -※- "
                    End If
                Next
                StrI = UBound(XMuAllS)
                For j = 0 To StrI
                    Coustr = XMuAllS(j)
                    If Len(Coustr) > 0 Then
                        ' Project fields are listed as "XianMu" plus the code plus "_"; the table's
                        ' columns are the same names without "_".
                        XianMuCouStr = XianMuCouStr & "XianMu" & Coustr & "_ -※- "
                    End If
                Next
                DataTdTitle = "名称* -※- " & XianMuNameStr & "单价* -※- 条码 -※- 进价* -※- 库存* -※- 货源 -※- 拼音首写 -※- "
                ' The 货源 column is stored in the souHuaDanWei field of the goods table.
                DataTdAll = "ShangPinName -※- " & XianMuCouStr & "DanJia -※- " & TiaoMaSetName & " -※- chengbenjia -※- shangpinkucun -※- souHuaDanWei -※- NamePY -※- "
        End Select
        ' Rebuilds the grid at once for the new table, and imports right away if the box is
        ' ticked.
        Call startSub(FilePathT.Text)
    End Sub

    Private Sub DaoRuData_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        GroupBox2.Width = Me.Width - 30
        DGV.Width = GroupBox2.Width - 10
        ' The grid area fills the form below the grid's top, leaving room for GroupBox1 and a
        ' 150-pixel margin.
        GroupBox2.Height = Me.Height - DGV.Top - GroupBox1.Height - 150
        DGV.Height = GroupBox2.Height - 20
    End Sub

    Private Sub OpenFileB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileB.Click
        Dim oldPath As String = FilePathT.Text
        OpenFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FilePathT.Text = OpenFileDialog1.FileName
        End If
        ' A newly picked path has been loaded by FilePathT_TextChanged already; otherwise, even if
        ' the dialog is cancelled, the current path is reloaded.
        If FilePathT.Text = oldPath Then Call startSub(FilePathT.Text)
    End Sub
    Private Sub DaoRuB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DaoRuB.Click
        If wwwYES Then
            Dim FilePathTstr, Seltring As String
            FilePathTstr = FilePathT.Text
            ' Paths of two characters or fewer are ignored.
            If Len(FilePathTstr) > 2 Then
                Seltring = Trim(selectBiaoT.SelectedItem)
                Select Case Seltring
                    Case "客户数据表"
                        ' The number passed selects the kind of data: 3 for customers, 4 for
                        ' suppliers, 2 for goods. The field list comes from the current table
                        ' choice.
                        HDTextFile.OpenDanFileSub(FilePathTstr, 3, DataTdAll, 1)
                    Case "供应数据表"
                        HDTextFile.OpenDanFileSub(FilePathTstr, 4, DataTdAll, 1)
                    Case "货品数据表"
                        HDTextFile.OpenDanFileSub(FilePathTstr, 2, DataTdAll, 1)
                End Select
            End If
        Else
            ' Without wwwYES the button reruns startSub, which writes only when the box is ticked.
            Call startSub(FilePathT.Text)
        End If
    End Sub

End Class
