''' <summary>
''' Adds and alters columns in database tables through late-bound ADO connections, and rewrites a
''' column's non-numeric values as numbers. AddTRiDuan and EditRiDuan first check the table list
''' (isDataTable over GetDataAllTable) and the column's current type (GetRiDuanType, mapped through
''' DataTypeEnum). From that they choose between CREATE TABLE, ALTER TABLE ... ADD, or staging a
''' numeric type change in a companion column named with a "_new" suffix. DataToShuOK converts a
''' column's values row by row and reports progress on the CheckData form. DataTpye selects between
''' the "MsSql" SQL forms and the others.
''' </summary>
Module DataTableSub
    ''' <summary>
    ''' 增字段
    ''' </summary>
    ''' <param name="ConnVar">连接变量</param>
    ''' <param name="TableNameVar">表名</param>
    ''' <param name="RiDuanNameV">字段名</param>
    ''' <param name="RiDuanType">字段类型</param>
    ''' <param name="AddRiDuanSize">字段大小 </param>
    ''' <param name="AddRiDuanNull">是否可为空</param>
    Function AddTRiDuan(ConnVar As Object, TableNameVar As String, RiDuanNameV As String, RiDuanType As String, _
                         Optional AddRiDuanSize As String = "", Optional AddRiDuanNull As String = "") As Boolean
        ' Any failing statement, including a failed execute, is skipped, so the function carries
        ' on and its result reflects the branch reached rather than whether the SQL succeeded.
        On Error Resume Next


        Dim TypeSize As String, NewOK As Boolean


        Dim SqlMsAdd As String
        Dim isDT As Boolean

        Dim isNumber As Boolean = False
        ' Only these four type constants count as numeric; numeric columns later get no size, null
        ' or compression clause.
        If RiDuanType = DDanJinShu Or RiDuanType = DSuanJinShu Or RiDuanType = DIntShu Or RiDuanType = DLongShu Then
            isNumber = True
        End If

        Dim CompressionRiDuan As String = ""

        TableNameVar = Trim(TableNameVar) : RiDuanNameV = Trim(RiDuanNameV)
        AddRiDuanSize = Trim(AddRiDuanSize)
        NewOK = False
        ' An empty size yields a single space, so the pieces of the column definition stay
        ' separated; "50" yields " (50) ".
        If Len(AddRiDuanSize) = 0 Then
            TypeSize = " "
        Else
            TypeSize = " (" & AddRiDuanSize & ") "

        End If
        ' The string is compared with 1, so "1" means NOT NULL; for numeric types a non-numeric
        ' value becomes 0, but that is cleared just below anyway.
        If AddRiDuanNull = 1 Then
            AddRiDuanNull = " NOT NULL "
        Else
            If isNumber = True Then
                If Not IsNumeric(AddRiDuanNull) Then AddRiDuanNull = 0
            Else
                AddRiDuanNull = " NULL "
            End If
        End If
        ' Compression applies only to the DCharStr type when wwwYES is set; numeric types instead
        ' lose size and nullability, so a DIntShu column is declared as just name and type.
        If RiDuanType = DCharStr And wwwYES Then
            CompressionRiDuan = " WITH COMPRESSION "
        ElseIf isNumber = True Then
            CompressionRiDuan = ""
            TypeSize = ""
            AddRiDuanNull = ""
        End If
        ' The existence check runs before the empty-name guard, so it queries the schema even when
        ' the call returns False.
        isDT = isDataTable(ConnVar, TableNameVar)
        bug(isDT)

        If Len(TableNameVar) = 0 Or Len(RiDuanNameV) = 0 Then Return NewOK
        ' A missing table is created with this single column and the result is True; the later
        ' branches need isDT True, so they are skipped.
        If isDT = False Then
            SqlMsAdd = " CREATE TABLE [" & TableNameVar & "] ( " & RiDuanNameV & " " & RiDuanType & TypeSize & CompressionRiDuan & AddRiDuanNull & " ) "
            bug(SqlMsAdd)
            ConnVar.execute(SqlMsAdd)
            NewOK = True
        End If
        ' An empty string here means the column does not exist, because GetRiDuanType returns ""
        ' when no field name matches.
        Dim oldriDuanType As String = LCase(GetRiDuanType(ConnVar, TableNameVar, RiDuanNameV))
        Dim newlriDuanType As String = LCase(GetRiDuanType(ConnVar, TableNameVar, RiDuanNameV & "_new"))

        If (isDT = True) And Len(oldriDuanType) = 0 Then
            ' The MsSql form omits the COLUMN keyword, which the other dialect's ALTER TABLE ...
            ' ADD accepts.
            If DataTpye = "MsSql" Then
                SqlMsAdd = " alter TABLE [" & TableNameVar & "] add [" & RiDuanNameV & "] " & RiDuanType & TypeSize & CompressionRiDuan & AddRiDuanNull & " "
            Else
                SqlMsAdd = " alter TABLE [" & TableNameVar & "] add column [" & RiDuanNameV & "] " & RiDuanType & TypeSize & CompressionRiDuan & AddRiDuanNull & " "
            End If
            ConnVar.execute(SqlMsAdd)
            NewOK = True
            Return NewOK
        ElseIf isDT = True And oldriDuanType <> LCase(RiDuanType) Then

            bug("数据类型不对")
            ' A type mismatch on a numeric target is not altered in place; values that pass
            ' ISNUMERIC after trimming are copied into a new name_new column. This happens only
            ' once, while that column does not yet exist.
            If (isNumber = True) And Len(newlriDuanType) = 0 Then
                SqlMsAdd = " alter TABLE [" & TableNameVar & "] add COLUMN [" & RiDuanNameV & "_new] " & RiDuanType
                ConnVar.execute(SqlMsAdd)

                SqlMsAdd = " update [" & TableNameVar & "] set " & RiDuanNameV & "_new = trim(" & RiDuanNameV & ") where ISNUMERIC(trim(" & RiDuanNameV & ")) "
                ConnVar.execute(SqlMsAdd)
                bug(SqlMsAdd)
                NewOK = True
            End If

        End If


        ' Reached with True after a table creation or a staged copy, and with False when the
        ' column already has the requested type or the target is not numeric.
        Return NewOK

    End Function

    ''' <summary>
    ''' Opens the matching rows through a keyset, optimistic-lock recordset (1, 3), so each row can
    ''' be written back in place with update.
    ''' </summary>
    Function DataToShuOK(ByVal connVar As Object, ByVal TableNameVar As String, ByVal RiDuanName As String) As Integer
        Dim OKID As Integer = 0
        Dim RecordsCount As Integer
        Dim DtallVar As String = ""
        Dim isData As String
        Dim sumData As Double
        Dim ShuRs As Object = CreateObject("ADODB.Recordset")
        Dim BackSql As String
        Dim BackID As Integer

        ' Picks rows whose value is blank or not numeric, using PATINDEX on MsSql and
        ' trim/isNumeric otherwise.
        If DataTpye = "MsSql" Then
            BackSql = "SELECT " & RiDuanName & " FROM " & TableNameVar & " where " & RiDuanName & " is null or not PATINDEX ( '%[0-9]%'," & RiDuanName & " ) <>0 "
        Else
            BackSql = "SELECT " & RiDuanName & " FROM " & TableNameVar & " where trim(" & RiDuanName & ")='' or not isNumeric(trim(" & RiDuanName & ")) "
        End If
        ShuRs.open(BackSql, connVar, 1, 3)
        Application.DoEvents()
        ' If no rows match, the loop never runs and 0 is returned, so the division by RecordsCount
        ' below is never reached with zero.
        RecordsCount = Int(ShuRs.recordcount)
        While Not ShuRs.EOF
            BackID = BackID + 1
            isData = Trim(ShuRs(RiDuanName).value.ToString)
            If IsDBNull(isData) Then isData = ""
            ' Numeric text is stored as is, other text goes through StrToNum, and blank becomes 0.
            If Len(isData) > 0 And IsNumeric(isData) Then
                sumData = isData
            ElseIf Len(isData) > 0 And Not IsNumeric(isData) Then
                sumData = StrToNum(isData)
                If Not IsNumeric(sumData) Then sumData = 0.001
            Else
                sumData = 0
            End If
            ' Progress percentage, for example the 3rd of 4 rows gives Int(3 / 4 * 100) = 75, so a
            ' full pass returns 100.
            OKID = Int(BackID / RecordsCount * 100)
            ShuRs(RiDuanName) = sumData

            My.Forms.CheckData.msgshow2.Text = DateTime.Now.ToString("mm:ss") & " 【" & TableNameVar & "】记录：" & ShuRs.recordcount & " " & RiDuanName & "： " & isData & " 》 " & sumData
            If Len(isData) > 0 And sumData <> 0 Then
                DtallVar = DtallVar & " [ " & isData & " > " & sumData & " ] , "
            End If
            ShuRs.update()
            ShuRs.movenext()
        End While
        ShuRs.close()

        DtallVar = DtallVar & vbNewLine

        ShuRs = Nothing
        Return OKID
    End Function
    ''' <summary>
    ''' The passed connection is not used; a separate connection is opened from ConnStr2, and names
    ''' are compared trimmed and lower-cased.
    ''' </summary>
    Private Function GetRiDuanType(IsConnObject As Object, isTableName As String, isRiDuanName As String) As String

        isRiDuanName = Trim(LCase(isRiDuanName))
        isTableName = Trim(LCase(isTableName))

        ' 创建 ADO 对象
        Dim conn As Object
        Dim RiDuanType As String = ""
        conn = CreateObject("ADODB.Connection")
        conn.Open(ConnStr2)
        ' 创建 Recordset 获取表结构信息

        Dim rs As Object
        rs = CreateObject("ADODB.Recordset")
        Dim query As String = "select * from " & isTableName
        rs.Open(query, conn, 1, 1)
        ' 遍历字段
        Dim fieldCount As Integer = rs.Fields.Count
        For i As Integer = 0 To fieldCount - 1
            Dim columnName As String = Trim(LCase(rs.Fields(i).Name))
            If columnName = isRiDuanName Then
                ' The ADO field type number is turned into one of the module's type constants,
                ' which AddTRiDuan compares with the requested type.
                RiDuanType = DataTypeEnum(rs.Fields(i).Type)

                ' 关闭 Recordset
                rs.Close()
                rs = Nothing
                GoTo qloop
            End If
        Next
        rs.Close()
        rs = Nothing
        ' 关闭连接
        conn.Close()
        conn = Nothing
qloop:
        Return RiDuanType

    End Function
    ''' <summary>
    ''' Returns -1 when the column is not found or when any error occurs, because the catch is
    ''' empty.
    ''' </summary>
    Private Function GetRiDuanSize(connectionString As String, isTableName As String, isRiDuanName As String) As Integer

        isRiDuanName = Trim(LCase(isRiDuanName))
        isTableName = Trim(LCase(isTableName))
        Dim ShuSize As Integer = -1
        Dim conn, rs As Object

        Try
            ' 创建 ADO 对象
            conn = CreateObject("ADODB.Connection")
            conn.Open(connectionString)

            ' 创建 Recordset 获取字段的长度
            rs = CreateObject("ADODB.Recordset")

            ' Single quotes are doubled so the names can sit inside the SQL string literals.
            Dim sqlQuery As String = "SELECT COLUMN_SIZE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '" & Replace(isTableName, "'", "''") & "' AND COLUMN_NAME = '" & Replace(isRiDuanName, "'", "''") & "'"
            rs.Open(sqlQuery, conn, 1, 1)

            ' 检查是否找到了字段的长度
            If Not rs.EOF Then
                ShuSize = rs.Fields("COLUMN_SIZE").Value
            End If

            ' 关闭 Recordset 和连接
            rs.Close()
            rs = Nothing
            conn.Close()
            conn = Nothing

        Catch ex As Exception

        End Try
        Return ShuSize
    End Function
    Private Function DataTypeEnum(ByVal TypeEnum As Integer) As String

        Dim TypeVar As String
        ' In ADO's DataTypeEnum, 3, 4 and 5 are integer, single and double, and 130 and 202 are
        ' Unicode fixed and variable text; any other code comes back as its number in text.
        Select Case TypeEnum
            Case 3
                TypeVar = DIntShu
            Case 4
                TypeVar = DDanJinShu
            Case 5
                TypeVar = DSuanJinShu
            Case 5
                TypeVar = DSuanJinShu
            Case 130
                TypeVar = DCharStr
            Case 202
                TypeVar = DCharStr
            Case Else
                TypeVar = TypeEnum
        End Select
        Return TypeVar
        ' 根据数据类型枚举值返回数据类型的字符串
        'Long 3
        ' Text 202
        'DOUBLE 5
        ' SINGLE 4
    End Function
    ''' <summary>
    ''' Returns True only when a statement is executed in the type or default branch.
    ''' </summary>
    Function EditRiDuan(ConnVar As Object, TableNameVar As Object, RiDuanNameV As Object, RiDuanNewV As Object, _
                        RiDuanType As Object, defaultVar As Object) As Boolean

        Dim NowSqlV As String, TypeCompare As String

        EditRiDuan = False : NowSqlV = "" : TypeCompare = ""
        Dim isNumber As Boolean = False
        Dim isCreateTmp As String = ""
        If RiDuanType = DDanJinShu Or RiDuanType = DSuanJinShu Or RiDuanType = DIntShu Or RiDuanType = DLongShu Then
            isNumber = True
        End If
        Dim newlriDuanType As String = LCase(GetRiDuanType(ConnVar, TableNameVar, RiDuanNameV & "_new"))


        If Len(RiDuanNewV) > 0 Then
            '改字段名
            NowSqlV = " ALTER TABLE [" & TableNameVar & "] CHANGE " & RiDuanNameV & " " & RiDuanNewV
            If Len(RiDuanType) > 0 And Len(defaultVar) > 0 Then NowSqlV = " ALTER TABLE [" & TableNameVar & "] CHANGE " & RiDuanNameV & " " & RiDuanNewV & " " & RiDuanType & isCreateTmp & " DEFAULT " & defaultVar

        ElseIf Len(RiDuanType) > 0 Or Len(defaultVar) > 0 Then

            ' TypeCompare stays empty, so this branch runs only when RiDuanType is empty, a
            ' default is given and wwwYES is set; the result is ALTER COLUMN with a quoted
            ' DEFAULT.
            If RiDuanType = TypeCompare And wwwYES Then

                isCreateTmp = " WITH COMPRESSION "
                NowSqlV = " ALTER TABLE [" & TableNameVar & "] ALTER COLUMN " & RiDuanNameV & " " & RiDuanType & " DEFAULT '" & defaultVar & "' "
                ConnVar.execute(NowSqlV)
                EditRiDuan = True
            ElseIf isNumber = True And Len(newlriDuanType) = 0 Then
                isCreateTmp = ""
                NowSqlV = " alter TABLE [" & TableNameVar & "] add COLUMN [" & RiDuanNameV & "_new] " & RiDuanType
                ConnVar.execute(NowSqlV)

                NowSqlV = " update [" & TableNameVar & "] set " & RiDuanNameV & "_new = trim(" & RiDuanNameV & ") where ISNUMERIC(trim(" & RiDuanNameV & ")) "
                ConnVar.execute(NowSqlV)
                EditRiDuan = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Holds the last table list read by isDataTable; it is shared across calls.
    ''' </summary>
    Private DataAllTableN As String
    Private Function isDataTable(ConnVar As Object, tableNameVar As String) As Boolean
        isDataTable = False
        DataAllTableN = GetDataAllTable(ConnVar)
        ' Without the separator there are no base tables, so the result stays False.
        If InStr(DataAllTableN, " -※- ") > 0 Then
            Dim DataListArray As Array = Split(DataAllTableN, " -※- ")

            ' Case-insensitive exact match. The list ends with a separator, so "A -※- " splits
            ' into "A" and an empty item.
            For Each itemsX As String In DataListArray
                If LCase(itemsX) = LCase(tableNameVar) Then
                    isDataTable = True : Exit For
                End If
            Next
        End If
    End Function

    Private Function GetDataAllTable(ConnVar As Object) As String
        ' 创建 ADO 对象
        Dim rs As Object
        Dim isTableType, isTableName As String

        rs = CreateObject("ADODB.Recordset")
        ' Schema 20 is adSchemaTables; only rows of type "TABLE" are kept, which leaves out views
        ' and system tables.
        rs = ConnVar.OpenSchema(20)
        GetDataAllTable = ""
        ' 遍历表信息
        Do While Not rs.EOF
            ' 获取表名、表类型等


            isTableType = rs("TABLE_TYPE").value.ToString
            isTableName = rs("TABLE_NAME").value.ToString
            ' Each name is followed by the separator, so two tables give "A -※- B -※- ".
            If isTableType = "TABLE" Then GetDataAllTable = GetDataAllTable + isTableName & " -※- "

            ' 在此处可以根据需求处理表信息
            rs.MoveNext()
        Loop

        ' 关闭 Recordset
        rs.close()

        rs = Nothing
    End Function
    ''' <summary>
    ''' This is the ADO.NET GetSchema form of the table list, with a "|" separator. It returns ""
    ''' when the schema call fails and writes the error to the console.
    ''' </summary>
    Private Function GetDataAllTable2(ConnVar As Object) As String

        GetDataAllTable2 = ""
        Dim SplitVar As String = "|"
        Try
            Dim dataTable As DataTable = ConnVar.GetSchema("Tables")

            Dim DataA1, DataA2 As String
            For Each row As DataRow In dataTable.Rows
                DataA1 = row("TABLE_TYPE").ToString()
                DataA2 = row("TABLE_NAME").ToString()

                If DataA1 = "TABLE" Then GetDataAllTable2 = GetDataAllTable2 + DataA2 + SplitVar

            Next

        Catch ex As Exception
            Console.WriteLine("发生错误: " & ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Opens the connection and reads each row's ColumnName value from the command's reader; any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub ConnExecute(ConnVar As Object, SqlVar As String)
        Try
            ConnVar.Open()

            Using command As New OleDb.OleDbCommand(SqlVar, ConnVar)
                Using reader As OleDb.OleDbDataReader = command.ExecuteReader()
                    While reader.Read()
                        Dim isColumnName As String = reader("ColumnName").ToString()
                    End While
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

End Module
