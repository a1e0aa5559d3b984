''' <summary>
''' Fills a DataGridView in one of two ways: as a blank 50-row entry sheet, or with one page of rows
''' read from a database table. It also writes an edited grid row back to that table. Show builds
''' the fixed button and check columns. In query mode it stores the grid, pager combos and field
''' lists in fields, counts the matching rows and loads one page into DSTable through readData.
''' readData binds that table and starts a 50 ms timer whose tick calls showDGVsub. showDGVsub lays
''' out the field columns, refreshes the page combo and stamps each row with its number and record
''' id. Save reads that row Tag id to choose between updating and inserting, and State reports True
''' from the start of Show until the grid is ready.
''' </summary>
Public Class DGVSQL
    Dim rs3 As New myrs
    ''' <summary>
    ''' Shared page buffer: Show clears it, readData fills it and binds it to the grid, and
    ''' showDGVsub reopens it to read each row's id and first value.
    ''' </summary>
    Dim DSTable As New DataSet
    Dim myDGV As New DataGridView
    Dim myPage As ComboBox
    Dim myPageSize As ComboBox
    Dim myidRiDuan As String
    Dim myRiDuan As String
    Dim myRiDuanShow As String
    Dim mysql As String
    ''' <summary>
    ''' Busy flag exposed through State: Show sets it to 1 and it returns to 0 only after the add
    ''' sheet is built or showDGVsub has finished.
    ''' </summary>
    Dim SubActOn2 As Int32
    ''' <summary>
    ''' Total number of matching records, counted in Show and passed to PageS by showDGVsub to
    ''' rebuild the page list.
    ''' </summary>
    Dim idAllv As Int32
    ''' <summary>
    ''' RiDuanN and RiDuanShowN are parallel comma lists of field names and display headers. In add
    ''' mode the grid is filled locally from AddStartValue and "" comes back. Otherwise the total
    ''' row count is returned and the page is loaded asynchronously.
    ''' </summary>
    Function Show(ByVal DGVobjv As DataGridView, ByVal PageT As ComboBox, ByVal PageSizeT As ComboBox, ByVal TableN As String, ByVal idRiDuanN As String, ByVal WhereKeySQL As String, ByVal OrderBySQL As String, ByVal RiDuanN As String, ByVal RiDuanShowN As String, Optional ByVal SPAct As String = "", Optional ByVal AddStartValue As String = "", Optional ByVal ActB As String = "", Optional ByVal ActB2 As String = "")
        Dim k1 As Int32
        Dim PageSize As Int32
        Dim Page As Int32
        Dim Table1 As String
        Dim k2 As Int32
        Dim xPosV As Int32
        Dim OutHead As String = ""
        Dim myxposv As Int32
        Dim RiDuanFenGetV() As String
        Dim RiDuanFenV() As String
        Dim k3 As Int32
        Dim MyRiDuanA As String
        Dim MyRiDuanAShow As String
        Dim MyRiDuanArray() As String
        Dim BiaoTi As String
        Dim retV As Object = ""
        SubActOn2 = 1
        '主要原因是数据库可以不变
        DSTable.Clear()
        DGVobjv.DataSource = Nothing
        DGVobjv.Rows.Clear()
        DGVobjv.Columns.Clear()
        DGVobjv.Refresh()
        ' Rows keep a fixed 22-pixel height instead of being measured against their content.
        DGVobjv.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DGVobjv.RowTemplate.Height = 22 '改变行高

        DGVobjv.AllowUserToAddRows = False   '取消最下面的CheckBox选定框
        DGVobjv.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False  '表头换行为假
        Dim dgv1 = New DataGridView
        Dim CCb As New DataGridViewCheckBoxColumn
        Dim cc1 As New DataGridViewButtonColumn
        Dim CC As String
        dgv1 = DGVobjv
        With dgv1
            ' Every layout begins with column 0, a button showing the row number, and column 1, a
            ' check box named selectid; data columns start at index 2.
            .Columns.Add(New DataGridViewButtonColumn)
            .Columns.Item(0).Name = "ActV"  '增加按钮
            .Columns.Item(0).HeaderText = "序号"  '增加按钮显示名
            .Columns.Item(0).Width = LieWidth * 2
            k1 = 1
            CC = "selectid"
            .Columns.Add(CCb)
            .Columns.Item(1).Name = CC
            .Columns.Item(1).ReadOnly = False
            .Columns.Item(1).HeaderText = "√"
            .Columns.Item(1).Width = LieWidth
        End With
        ' Add mode builds an empty entry sheet without touching the database; the pager combos and
        ' the stored fields are left as they were.
        If SPAct = "add" Then
            BiaoTi = "增加"
            PageSize = 50
            DGVobjv.DataSource = Nothing
            RiDuanFenGetV = Split(RiDuanN, ",")
            RiDuanFenV = Split(RiDuanShowN, ",")
            MyRiDuanArray = Split(AddStartValue, ",")
            xPosV = UBound(RiDuanFenGetV)
            For k2 = 0 To xPosV
                MyRiDuanA = RiDuanFenGetV(k2)
                If Len(MyRiDuanA) > 0 Then
                    CC = MyRiDuanA & "V"
                    MyRiDuanAShow = RiDuanFenV(k2)
                    ' Each data column is named field & "V", the same name Save later uses to read
                    ' the cell back.
                    DGVobjv.Columns.Add((CC), MyRiDuanAShow)
                End If
            Next
            DGVobjv.Columns(2).Width = LieWidth * 6

            ' Worked case: fields "a,b,c" give xPosV = 2 + 2 = 4, and start values "x,y" give
            ' myxposv = 1 + 2 = 3. Every row then gets x in cell 2 and y in cell 3, while cell 4
            ' stays empty because there is no third start value.
            DGVobjv.Rows.Add(PageSize)
            k1 = k1 + 1
            xPosV = xPosV + k1
            myxposv = UBound(MyRiDuanArray) + k1
            For k2 = 0 To PageSize - 1
                DGVobjv.Rows(k2).Cells(0).Value = k2 + 1
                For k3 = k1 To xPosV
                    If k3 <= myxposv Then
                        OutHead = MyRiDuanArray(k3 - k1)
                        DGVobjv.Rows(k2).Cells(k3).Value = OutHead
                    End If

                Next
            Next

            SubActOn2 = 0
        End If
        '如下只作为查询功能
        If SPAct <> "add" Then

            ' These values are kept in fields because the timer tick that finishes the layout
            ' receives no arguments.
            myDGV = DGVobjv
            myidRiDuan = idRiDuanN
            myRiDuan = RiDuanN
            myRiDuanShow = RiDuanShowN
            myPage = PageT
            myPageSize = PageSizeT
            ' A page size below 1 falls back to ShowPageSize, and a page below 1 falls back to
            ' page 1.
            PageSize = myPageSize.SelectedItem
            If Len(PageSize) = 0 Or IsNumeric(PageSize) = False Then
                PageSize = ShowPageSize
            Else
                If PageSize < 1 Then PageSize = ShowPageSize
            End If
            Page = myPage.SelectedItem
            If Len(Page) = 0 Or IsNumeric(Page) = False Then
                Page = 1
            Else
                If Page < 1 Then Page = 1
            End If

            ' With no filter, every row whose id is not 0 is selected; a caller's filter must
            ' itself begin with a where clause, because paging appends " and ".
            If Len(WhereKeySQL) = 0 Then WhereKeySQL = " where " & idRiDuanN & "<>0 "
            Table1 = "select " & RiDuanN & " , " & idRiDuanN & " from [" & TableN & "] " & WhereKeySQL & " " & OrderBySQL
            mysql = "select count(" & idRiDuanN & ") from [" & TableN & "] " & WhereKeySQL

            ' Paging skips earlier rows by id rather than by offset. For example, PageSize 20 on
            ' page 3 excludes the first 40 ids in OrderBySQL order and takes the next 20.
            If Page = 1 Then
                Table1 = " select top " & PageSize & " " & sqlASName2(RiDuanN, RiDuanShowN) & "," & idRiDuanN & " from [" & TableN & "] " & WhereKeySQL & " " & OrderBySQL
            Else
                Table1 = " select top " & PageSize & " " & sqlASName2(RiDuanN, RiDuanShowN) & "," & idRiDuanN & " from [" & TableN & "] " & WhereKeySQL & " and " & idRiDuanN & " not in (select top " & Int(PageSize * (Page - 1)) & " " & idRiDuanN & " from [" & TableN & "] " & WhereKeySQL & " " & OrderBySQL & " ) " & OrderBySQL
            End If

            bug(Table1)
            ' The count uses the same filter without ordering, so it covers every page and not
            ' just the one being shown.
            idAllv = Num(Conexe(mysql))
            retV = idAllv

            ' Only the data load happens here; the columns and row tags are finished later by the
            ' timer.
            readData(myDGV, Table1)

        End If
        Return retV
    End Function
    Sub readData(ByVal DGVobjv As DataGridView, Optional ByVal sqlv As String = "")
        Dim rsv As New myrs
        ' The timer is created for each load. Its Tick is raised through the message loop, so
        ' showDGVsub runs only after Show has returned and the grid holds its bound rows.
        Dim tm1 As New Timer
        rsv.open2(sqlv, DSTable)
        DGVobjv.DataSource = DSTable.Tables(0)

        rsv.close("")
        tm1.Enabled = False
        tm1.Interval = 50

        AddHandler tm1.Tick, AddressOf Me.TimerShowDGVv_Tick
        tm1.Enabled = True
    End Sub
    Private Sub TimerShowDGVv_Tick(sender As Object, e As EventArgs)
        ' Turning the sender off makes each timer fire just once.
        sender.Enabled = False
        bug("ff")
        showDGVsub(myDGV, myRiDuan, myRiDuanShow)
    End Sub
    ''' <summary>
    ''' Adds column settings through DGVLieSub, with the last argument 5 for the first data column,
    ''' 3 for the others and 2 for the id column. Headers are left blank unless SPAct is "add".
    ''' </summary>
    Sub showDGVsub(ByVal DGVobjv As DataGridView, ByVal RiDuanN As String, ByVal RiDuanShowN As String, Optional ByVal SPAct As String = "")
        Dim k1 As Int32
        Dim k3 As Int32
        Dim PageSize As Int32
        Dim MyId As String
        Dim k4 As Int32
        Dim retV As String
        Dim m1 As Int32
        Dim idcou As Int32
        Dim RiDuanFenGetV() As String
        Dim RiDuanFenV() As String
        Dim MyRiDuanA As String
        Dim MyRiDuanAShow As String
        Dim MyCol As Int32

        Dim myRiDuanAV As String = ""
        Dim rsv As myrs
        Dim OneFirstRiDuan As String
        Dim xTrtd As Int32

        k1 = 1
        DGVLieSub(DGVobjv, k1, "selectid", "√", 1)
        k1 = 2
        ' A name list with no comma is treated as a single data column at index 2.
        If InStr(RiDuanN, ",") = 0 Then
            MyCol = 1
            myRiDuanAV = RiDuanN & "V"
            If SPAct = "add" Then
                MyRiDuanAShow = RiDuanShowN
            Else

                MyRiDuanAShow = ""
            End If
            DGVLieSub(DGVobjv, k1, myRiDuanAV, MyRiDuanAShow, 5)
            OneFirstRiDuan = RiDuanN

            k1 = k1 + 1
        Else
            OneFirstRiDuan = ""
            RiDuanFenV = Split(RiDuanShowN, ",")
            RiDuanFenGetV = Split(RiDuanN, ",")
            MyCol = UBound(RiDuanFenGetV)
            For k3 = 0 To MyCol
                MyRiDuanA = RiDuanFenGetV(k3)
                If Len(MyRiDuanA) > 0 Then
                    If SPAct = "add" Then
                        MyRiDuanAShow = RiDuanFenV(k3)
                    Else
                        MyRiDuanAShow = ""
                    End If
                    myRiDuanAV = MyRiDuanA & "V"
                    If k3 = 0 Then
                        OneFirstRiDuan = MyRiDuanA
                        xTrtd = 5
                    Else
                        xTrtd = 3
                    End If
                    DGVLieSub(DGVobjv, k1, myRiDuanAV, MyRiDuanAShow, xTrtd)
                    k1 = k1 + 1
                End If
            Next

        End If

        ' The id column goes after the last data column; its position moves right when empty names
        ' in the list are skipped.
        DGVLieSub(DGVobjv, k1, myidRiDuan & "V", "ID", 2)
        rsv = New myrs '为了增加pagesize查询功能
        ' Reads back the same DSTable page that is bound to the grid, so record k4 matches grid
        ' row k4.
        rsv.open("", DSTable, "", 1, 1)
        m1 = idAllv
        PageSize = myPageSize.SelectedItem
        ' The page combo is rebuilt from the total count and the current page size after every
        ' load.
        PageS(myPage, m1, PageSize)
        idcou = myPage.Items.Count
        For k4 = 0 To DGVobjv.Rows.Count - 1
            MyId = Num(rsv.v(myidRiDuan))
            retV = rsv.v(0)
            DGVobjv.Rows(k4).Cells(0).Value = k4 + 1
            ' The first selected value is kept as the number cell's Tag and tooltip, while the
            ' grid shows only the running number.
            DGVobjv.Rows(k4).Cells(0).Tag = retV
            DGVobjv.Rows(k4).Cells(0).ToolTipText = retV
            ' The row Tag holds the record id that Save uses; rows added in add mode have no Tag,
            ' which Save reads as 0.
            DGVobjv.Rows(k4).Tag = MyId
            rsv.movenext("")
        Next
        rsv.close("")
        SubActOn2 = 0
    End Sub
    ''' <summary>
    ''' Saves grid row DGVTRcou. The first name in RiDuanN is the key field whose value must be
    ''' unique, and an id of 0 means a new record.
    ''' </summary>
    Sub Save(ByVal DGV As DataGridView, ByVal TableN As String, ByVal idRiDuanN As String, ByVal DGVTRcou As Int32, ByVal RiDuanN As String, Optional ByVal TypeRiDuan As String = "", Optional ByVal TypeValueVar As Int32 = 0)
        Dim myed As String = ""
        Dim k1 As Int32
        Dim idRiduanX As Int32
        Dim RiDuanNX As String
        Dim myArray() As String
        Dim myArray1N As String
        Dim myArray1NV As String
        Dim rs1 As myrs
        Dim AddNew As Int32
        Dim RiduanArrayV As String
        Dim TypeValue As String
        Dim TypeValueSql As String
        Dim sql11 As String, sql12 As String
        Dim m2 As String
        If Len(TypeRiDuan) > 0 Then
            RiduanArrayV = "select " & idRiDuanN & " , " & RiDuanN & "," & TypeRiDuan
        Else
            RiduanArrayV = "select " & idRiDuanN & " , " & RiDuanN
        End If
        myArray = Split(RiDuanN, ",")
        '取得排序字段名
        idRiduanX = DGV.Rows(DGVTRcou).Tag
        RiDuanNX = myArray(0)
        ' Single quotes are doubled so that the trimmed key value can sit inside a quoted SQL
        ' literal.
        TypeValue = Trim(DGV.Rows(DGVTRcou).Cells(RiDuanNX & "V").Value)
        TypeValueSql = Replace(TypeValue, "'", "''")

        rs1 = New myrs
        ' For a new row, sql11 looks for any record with the same trimmed key value. On MsSql the
        ' trim goes through a dbo.trim function instead of the plain trim.
        If idRiduanX = 0 Then
            sql11 = RiduanArrayV & " from " & TableN & " Where trim(" & RiDuanNX & ")='" & TypeValueSql & "'"
            If DataTpye = "MsSql" Then
                sql11 = RiduanArrayV & " from " & TableN & " Where dbo.trim(" & RiDuanNX & ")='" & TypeValueSql & "'"
            End If
            m2 = sql11
        ElseIf idRiduanX > 0 Then
            ' For an existing row, sql11 loads the record itself and sql12 looks for a different
            ' record that already uses the key value.
            sql11 = RiduanArrayV & " from " & TableN & " Where " & idRiDuanN & "=" & idRiduanX
            sql12 = RiduanArrayV & " from " & TableN & " Where " & idRiDuanN & "<>" & idRiduanX & " and trim(" & RiDuanNX & ")='" & TypeValueSql & "'"
            m2 = sql12
            If DataTpye = "MsSql" Then
                sql12 = RiduanArrayV & " from " & TableN & " Where " & idRiDuanN & "<>" & idRiduanX & " and dbo.trim(" & RiDuanNX & ")='" & TypeValueSql & "'"
                m2 = sql12
            End If
        Else
            ' A negative row Tag is not saved at all.
            rs1 = Nothing

            Exit Sub
        End If
        ' Any hit from the duplicate query marks the key value as taken; the record is still
        ' saved, but under a renamed key.
        rs1.open(m2, "", "", 1, 1)
        If rs1.eof = False Then
            AddNew = 1
        End If
        rs1.close("")
        '可能是增加记录。如不是则不会读
        rs1.open3(sql11, TableN, idRiDuanN, idRiduanX)

        If idRiduanX = 0 Then
            rs1.addnew()
            ' Outside Access, the new id comes from MaxIdAdd; under Access the id column is not
            ' set here.
            If DataTpye <> "AccEss" Then
                rs1.s(idRiDuanN, MaxIdAdd(TableN, idRiDuanN))
            End If
            ' The type field is written only for these two tables, and only on insert.
            If TableN = "HuaDanBiao" Or TableN = "souHuaDanWei" Then
                If Len(TypeRiDuan) > 0 Then

                    rs1.s(TypeRiDuan, TypeValueVar)
                End If
            End If
        End If
        k1 = 0
        For Each myArray1N In myArray
            ' A taken name is written once, below, with its suffix.
            If Len(myArray1N) > 0 And Not (AddNew = 1 And myArray1N = RiDuanNX) Then
                myArray1NV = myArray1N & "V"
                myed = Trim(DGV.Rows(DGVTRcou).Cells(myArray1NV).Value)
                rs1.s(myArray1N, myed)
            End If
            k1 = k1 + 1
        Next
        If AddNew = 1 Then
            ' A taken key gets a day-and-time suffix: "abc" saved on day 05 at 14:03:09 becomes
            ' "abc05020309", because hh is the 12-hour clock.
            rs1.s(RiDuanNX, TypeValue & Now.ToString("ddhhmmss"))
        End If
        rs1.update()
        rs1.close("")
        rs1 = Nothing
        bug(sql11)
    End Sub
    ''' <summary>
    ''' Writes column-name/value pairs into the single row DGVRowVar. For each " -※- " segment,
    ''' GetOnValue part 0 gives the column name and part 1 gives the value.
    ''' </summary>
    Sub Add22(ByVal DGV As DataGridView, ByVal idRiDuanN As String, Optional ByVal DGVRowVar As Int32 = 0, Optional ByVal StartTDVar As Int32 = 0)
        Dim MyCol As Int32
        Dim k1 As Int32
        Dim MyGet() '格式类似于：txt1 -※- 增加一 -※- txt2 -※- 增加二
        Dim myhead As String
        Dim myval As String
        Dim myheadzb As String
        If InStr(idRiDuanN, " -※- ") > 0 Then
            MyGet = Split(idRiDuanN, " -※- ")
            MyCol = UBound(MyGet)
            ' Adds one row per separator. The loop stops before the last segment, so "p -※- q -※-
            ' r" adds 2 rows and applies only p and q.
            DGV.Rows.Add(MyCol)
            For k1 = 0 To MyCol - 1
                myhead = MyGet(k1)
                myheadzb = GetOnValue(myhead, 0)
                myval = GetOnValue(myhead, 1)
                DGV.Rows(DGVRowVar).Cells(myheadzb).Value = myval
            Next
        End If
    End Sub
    Public ReadOnly Property State As Boolean
        Get
            ' Converts the busy flag, so True means Show or its timer-driven layout has not yet
            ' finished.
            Return SubActOn2
        End Get
    End Property
    ''' <summary>
    ''' Adds one grid row whose cells are the " -※- " segments in column order. A string without the
    ''' separator adds nothing.
    ''' </summary>
    Sub Add(ByVal DGV As DataGridView, ByVal idRiDuanN As String)
        Dim myget() '格式类似于：txt1 -※- 增加一 -※- txt2 -※- 增加二
        Dim k1 As Int32
        If InStr(idRiDuanN, " -※- ") > 0 Then
            myget = Split(idRiDuanN, " -※- ")
            k1 = UBound(myget)
            ' The separator count picks the case, and the segment after the last separator is not
            ' used: "a -※- b -※- c" adds a row holding a and b. More than 28 separators match no
            ' case and add no row.
            Select Case k1
                Case 1 : DGV.Rows.Add(myget(0))
                Case 2 : DGV.Rows.Add(myget(0), myget(1))
                Case 3 : DGV.Rows.Add(myget(0), myget(1), myget(2))
                Case 4 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3))
                Case 5 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4))
                Case 6 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5))
                Case 7 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6))
                Case 8 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7))
                Case 9 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8))
                Case 10 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9))
                Case 11 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10))
                Case 12 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11))
                Case 13 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12))
                Case 14 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13))
                Case 15 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14))
                Case 16 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15))
                Case 17 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16))
                Case 18 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17))
                Case 19 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18))
                Case 20 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19))
                Case 21 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19), myget(20))
                Case 22 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19), myget(20), myget(21))
                Case 23 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19), myget(20), myget(21), myget(22))
                Case 24 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19), myget(20), myget(21), myget(22), myget(23))
                Case 25 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19), myget(20), myget(21), myget(22), myget(23), myget(24))
                Case 26 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19), myget(20), myget(21), myget(22), myget(23), myget(24), myget(25))
                Case 27 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19), myget(20), myget(21), myget(22), myget(23), myget(24), myget(25), myget(26))
                Case 28 : DGV.Rows.Add(myget(0), myget(1), myget(2), myget(3), myget(4), myget(5), myget(6), myget(7), myget(8), myget(9), myget(10), myget(11), myget(12), myget(13), myget(14), myget(15), myget(16), myget(17), myget(18), myget(19), myget(20), myget(21), myget(22), myget(23), myget(24), myget(25), myget(26), myget(27))
            End Select


        End If
    End Sub
End Class
