''' <summary>
''' When the form loads, it changes the yifukuan column of HuaDanBiao through the shared main.Conn
''' and shows EditRiDuan's result as the window title. Clicking DataStart walks main.Conn's table
''' schema. For four named tables, it lists each column's name and type, then each column's value
''' from the first record, appending all text to msgshow. Columns named in a fixed list are shown as
''' numbers. Each table's recordset is opened and closed inside the loop, so the same object can be
''' reused for the next table.
''' </summary>
Public Class DataOk


    Private Sub DataStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataStart.Click
        DataShowAll()
    End Sub
    Private Sub DataShowAll()
        Dim MdbPath As String
        MdbPath = main.AppPath & main.DFFolder & "su2.dat"

        Dim adoCn, rsA, rs, rst
        adoCn = CreateObject("ADODB.CONNECTION")
        rs = CreateObject("ADODB.Recordset")
        rsA = CreateObject("ADODB.Recordset")
        rst = CreateObject("ADODB.Recordset")
        Dim s As String
        s = "Driver={Microsoft Access Driver (*.mdb)};uid= ;pwd=" & main.DFpwd & ";dbq=" & MdbPath
        adoCn.Open(s)
        Dim TableName As String, rowName As String
        Dim rowCount As Integer
        Dim rwo As Integer
        Dim Sqlstr As String
        Dim RowStr As String
        Dim RowData As String
        Dim RowType As String
        Dim Sql_Value As String
        RowStr = ""
        ' OpenSchema(20) is the ADO tables schema, with one row per table or view; fields 0 and 1
        ' of the current row are its catalog and schema.
        rsA = main.Conn.OpenSchema(20)
        Sql_Value = "数据库表"
        msgshow.Text = "所在数据库名:" & rsA(0).Value.ToString & vbNewLine
        msgshow.Text = msgshow.Text & "所有者:" & rsA(1).Value.ToString & vbNewLine
        msgshow.Text = msgshow.Text & "表:" & vbNewLine
        ' Rewinds so the loop starts at the first schema row after fields 0 and 1 were read.
        rsA.movefirst()
        While Not rsA.EOF
            ' Lets the form repaint while msgshow grows, which can take a while for many tables.
            Application.DoEvents()
            Dim TypeName As String
            TypeName = rsA("TABLE_TYPE").Value.ToString
            msgshow.Text = msgshow.Text & " 表类型:" & TypeName & vbNewLine
            If TypeName = "TABLE" Then
                TableName = rsA("TABLE_NAME").Value.ToString
                ' Table names are matched case-insensitively; other tables only get their type
                ' line.
                If LCase(TableName) = LCase("DanNeiRong") Or LCase(TableName) = LCase("HuaDanBiao") Or LCase(TableName) = LCase("ShangPin") Or LCase(TableName) = LCase("souHuaDanWei") Then
                    msgshow.Text = msgshow.Text & TableName & vbNewLine
                    Sqlstr = "select * from " & TableName
                    ' Cursor type 1 is keyset and lock type 1 is read-only; the recordset must be
                    ' closed before the next table reopens it.
                    rs.open(Sqlstr, main.Conn, 1, 1)
                    rowCount = rs.Fields.count
                    msgshow.Text = msgshow.Text & " 列:【"
                    RowStr = ""
                    For rwo = 0 To rowCount - 1
                        rowName = rs.Fields(rwo).Name.ToString
                        If Len(rowName) > 0 Then
                            RowType = rs.Fields(rwo).type.ToString()
                            msgshow.Text = msgshow.Text & "" & rwo + 1 & ". " & rowName & "(" & RowType & ") "
                            ' Names are joined with ※, so the string always ends with a separator.
                            ' Split then yields an empty last element, which the length check
                            ' below skips.
                            RowStr = RowStr & rowName & "※"
                        End If
                    Next
                    Dim sJieXiHou() As String
                    Dim I As Integer
                    sJieXiHou = Split(RowStr, "※")
                    For I = 0 To sJieXiHou.Length - 1
                        rowName = sJieXiHou(I)
                        If Len(rowName) > 0 AndAlso Not rs.EOF Then
                            ' Values come from the first record only; a table with no rows
                            ' lists no values.
                            RowData = Trim(rs(rowName).Value.ToString())
                            ' A column counts as numeric if its name appears, ignoring case, in
                            ' this ※-separated list.
                            If IsStringOK(rowName, "ShuLiang※DanJia※ZongE※HeJiJinE※chengbenjiaheji※shuliangall※yifukuan※yuqiankuanold※xianmuall1※xianmuall5※DanJia※chengbenjia※danjiab※danjiac※danjiad※souhuadanweitype※yuqiankuan※laikuanshu※") Then
                                ' For example, "12.5" prints as 12.5, while "" or "abc" prints as
                                ' 0.
                                If Len(RowData) > 0 And IsNumeric(RowData) Then
                                    msgshow.Text = msgshow.Text & " 写入:" & rowName & "=" & CSng(RowData) & vbNewLine
                                Else
                                    msgshow.Text = msgshow.Text & " 写入:" & rowName & "=" & 0 & vbNewLine
                                End If
                            Else
                                msgshow.Text = msgshow.Text & " 写入:" & rowName & "=" & RowData & vbNewLine
                            End If
                        End If
                    Next
                    msgshow.Text = msgshow.Text & "】"
                    rs.close()
                    msgshow.Text = msgshow.Text & vbNewLine & vbNewLine
                End If
            End If
            rsA.movenext()
        End While
        rsA.close()
        adoCn.close()
        rs = Nothing
        rsA = Nothing
        rst = Nothing
    End Sub
    ''' <summary>
    ''' Splits the list on ※, trims each entry, skips empty entries, and returns True on the first
    ''' case-insensitive match; otherwise it returns False.
    ''' </summary>
    Private Function IsStringOK(ByVal isStrVar, ByVal StrNoVar)
        IsStringOK = False
        Dim sJieXiHou
        Dim I
        sJieXiHou = Split(StrNoVar, "※")
        For Each I In sJieXiHou
            I = Trim(I)
            If (Len(I) > 0) Then
                If (LCase(isStrVar) = LCase(I)) Then
                    IsStringOK = True
                    Exit Function
                End If
            End If
        Next
    End Function

    Private Sub DataOk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the default as the quoted text '0'. The EditRiDuan call below then builds a similar
        ' statement with an unquoted 0.
        main.Conn.execute("ALTER TABLE [HuaDanBiao] ALTER COLUMN yifukuan varchar DEFAULT '0'")
        Me.Text = EditRiDuan(main.Conn, "HuaDanBiao", "yifukuan", "", "varchar", "0").ToString
    End Sub
    ''' <summary>
    ''' With a new name, this builds a CHANGE clause and adds the type and default only when both
    ''' are given. Without a new name, it builds ALTER COLUMN only when both are given. For example,
    ''' ("HuaDanBiao","yifukuan","","varchar","0") gives " ALTER TABLE [HuaDanBiao] ALTER COLUMN
    ''' yifukuan varchar DEFAULT 0".
    ''' </summary>
    Public Function EditRiDuan(ByVal EConnObject As Object, ByVal ETableName As String, ByVal ERiDuanName As String, ByVal ERiDuanNewName As String, ByVal ERiDuanType As String, ByVal defaultVar As String)
        Dim zxsql As String
        zxsql = ""
        ETableName = Trim(ETableName)
        ERiDuanName = Trim(ERiDuanName)
        ERiDuanNewName = Trim(ERiDuanNewName)
        ERiDuanType = Trim(ERiDuanType)
        defaultVar = Trim(defaultVar)
        EditRiDuan = False

        If Len(ERiDuanNewName) > 0 Then
            zxsql = " ALTER TABLE [" & ETableName & "] CHANGE " & ERiDuanName & " " & ERiDuanNewName
            If Len(ERiDuanType) > 0 And Len(defaultVar) > 0 Then
                zxsql = " ALTER TABLE [" & ETableName & "] CHANGE " & ERiDuanName & " " & ERiDuanNewName & " " & ERiDuanType & " DEFAULT " & defaultVar
            End If
        Else
            If Len(ERiDuanType) > 0 And Len(defaultVar) > 0 Then
                zxsql = " ALTER TABLE [" & ETableName & "] ALTER COLUMN " & ERiDuanName & " " & ERiDuanType & " DEFAULT " & defaultVar
            End If
        End If
        ' Whatever string was built, even an empty one, is passed to execute. True is returned
        ' only if execute does not raise an error.
        EConnObject.execute(zxsql)
        EditRiDuan = True
    End Function
End Class
