' Stand-in for ADO (COM ProgIds ADODB.Connection and ADODB.Recordset, created late-bound by CreateObject):
' Jet connection strings open su.dat as SQLite (stubs/OleDb.vb), Excel ODBC ones (dbq=<file>.xls) read the workbook with ExcelDataReader.
Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.ADODB

    <ProgId("ADODB.Connection")>
    Public Class Connection
        Friend Db As SqliteConnection
        Friend Sheets As Dictionary(Of String, List(Of Object()))   ' Excel: sheet name → rows

        Public Property CursorLocation As Integer = 2

        ''' <summary>
        ''' Opening a Connection that is already open closes it first here, whereas ADO raises error
        ''' 3705 ("Operation is not allowed when the object is open").
        ''' </summary>
        Public Sub Open(connectionString As String)
            Close()
            If connectionString.IndexOf("excel", StringComparison.OrdinalIgnoreCase) < 0 Then
                Db = JetSql.Open(connectionString)
                Return
            End If
            Dim file = JetSql.Part(connectionString, "dbq")
            Dim book As New Dictionary(Of String, List(Of Object()))(StringComparer.OrdinalIgnoreCase)
            Try
                Using s = System.IO.File.OpenRead(file), r = ExcelDataReader.ExcelReaderFactory.CreateReader(s)
                    Do
                        Dim rows As New List(Of Object())
                        While r.Read()
                            Dim v(r.FieldCount - 1) As Object
                            For i = 0 To v.Length - 1
                                v(i) = If(r.GetValue(i), DBNull.Value)
                            Next
                            rows.Add(v)
                        End While
                        book(r.Name) = rows
                    Loop While r.NextResult()
                End Using
            Catch ex As Exception
                Throw New COMException("[Microsoft][ODBC Excel Driver] '" & file & "': " & ex.Message, &H80004005)
            End Try
            Sheets = book
        End Sub

        ''' <summary>
        ''' Every command runs as a non-query and Nothing is returned, so a row-returning statement
        ''' yields no data here, whereas ADO's Execute returns a Recordset.
        ''' </summary>
        Public Function Execute(commandText As String) As Object
            Using cmd As New SqliteCommand(JetSql.Translate(commandText), Db)
                cmd.ExecuteNonQuery()
            End Using
            Return Nothing
        End Function

        ' Only 20 (adSchemaTables): TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE ("TABLE" or "VIEW").
        Public Function OpenSchema(schema As Integer) As Recordset
            If schema <> 20 Then Throw New COMException("Object or provider is not capable of performing requested operation.", &H800A0CB3)
            Dim rs As New Recordset()
            rs.Open("select null as TABLE_CATALOG, null as TABLE_SCHEMA, name as TABLE_NAME, upper(type) as TABLE_TYPE " &
                    "from sqlite_master where type in ('table','view') and name not like 'sqlite%' order by name", Me, 1, 1)
            Return rs
        End Function

        ''' <summary>
        ''' Closing a Connection that is already closed does nothing here, whereas ADO raises error
        ''' 3704.
        ''' </summary>
        Public Sub Close()
            If Db IsNot Nothing Then Db.Dispose()
            Db = Nothing
            Sheets = Nothing
        End Sub
    End Class

    <ProgId("ADODB.Recordset")>
    Public Class Recordset
        ' Columns CheckData creates as Jet Single (DDanJinShu); su.dat keeps them as DOUBLE.
        Private Shared ReadOnly SingleColumns As New HashSet(Of String)({"dataBanBen", "ShangPinKuCun", "ShuLiangAll", "ShuLiang"}, StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly FromRx As New Regex("^\s*select\s.*?\sfrom\s+(\[[^\]]+\]|\w+)\s*(?:where\b|order\b|group\b|limit\b|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private ReadOnly rows As New List(Of Object())
        Private ReadOnly rowIds As New List(Of Object)   ' SQLite rowid per row (updatable recordsets)
        Private ReadOnly changed As New List(Of Integer)   ' columns set on the current row since the last save
        Private conn As Connection
        Private ownConn As Boolean                        ' opened here from a connection string, closed by Close
        Private table As String                           ' set when the recordset is updatable
        Private pos As Integer
        Private adding As Boolean                         ' the current row comes from AddNew and is not stored yet
        Friend Names As New List(Of String)
        Friend Types As New List(Of Integer)

        Public ReadOnly Property Fields As New Fields(Me)

        ''' <summary>source: a table name or a query; activeConnection: a Connection or a connection string.
        ''' lockType 1 = read-only; others make a one-table source updatable.</summary>
        Public Sub Open(source As String, activeConnection As Object, Optional cursorType As Integer = 0, Optional lockType As Integer = 1)
            ' An open Recordset is silently closed and reopened here, where ADO raises error 3705.
            ' cursorType is ignored, so every recordset behaves the same whatever cursor is asked
            ' for.
            Close()
            If TypeOf activeConnection Is String Then
                conn = New Connection()
                conn.Open(CStr(activeConnection))
                ownConn = True
            Else
                conn = activeConnection
            End If
            Dim sql = source.Trim()
            If conn.Sheets IsNot Nothing Then
                OpenSheet(Regex.Match(sql, "\[([^\]]*?)\$?\]").Groups(1).Value)
                Return
            End If
            If Not Regex.IsMatch(sql, "\s") Then sql = "select * from [" & sql.Trim("["c, "]"c) & "]"
            sql = JetSql.Translate(sql)
            If lockType <> 1 Then
                Dim m = FromRx.Match(sql)
                If m.Success Then
                    table = m.Groups(1).Value.Trim("["c, "]"c)
                    sql = Regex.Replace(sql, "^\s*select\s", "select rowid AS [__rowid], ", RegexOptions.IgnoreCase)
                End If
            End If
            Dim first = If(table Is Nothing, 0, 1)
            Using cmd As New SqliteCommand(sql, conn.Db), r = cmd.ExecuteReader()
                For i = first To r.FieldCount - 1
                    Names.Add(r.GetName(i))
                    Types.Add(AdoType(r.GetDataTypeName(i), r.GetName(i)))
                Next
                While r.Read()
                    Dim v(r.FieldCount - 1 - first) As Object
                    For i = 0 To v.Length - 1
                        v(i) = r.GetValue(i + first)
                    Next
                    rows.Add(v)
                    rowIds.Add(If(first = 1, r.GetValue(0), Nothing))
                End While
            End Using
        End Sub

        ' Sheet as the ODBC Excel driver gives it: first row = column names (F1, F2, … when empty), read-only.
        Private Sub OpenSheet(sheet As String)
            Dim data As List(Of Object()) = Nothing
            If Not conn.Sheets.TryGetValue(sheet, data) Then
                Throw New COMException("[Microsoft][ODBC Excel Driver] The Microsoft Jet database engine could not find the object '" & sheet & "$'.", &H80004005)
            End If
            Dim width = If(data.Count = 0, 0, data(0).Length)
            For i = 0 To width - 1
                Dim col = i
                Dim head = data(0)(col)
                Names.Add(If(IsDBNull(head) OrElse Trim(head.ToString()) = "", "F" & (col + 1), head.ToString()))
                Dim sample = data.Skip(1).Select(Function(r) r(col)).FirstOrDefault(Function(x) Not IsDBNull(x))
                Types.Add(If(TypeOf sample Is Double, 5, If(TypeOf sample Is DateTime, 7, If(TypeOf sample Is Boolean, 11, 202))))
            Next
            For Each r In data.Skip(1)
                rows.Add(r)
                rowIds.Add(Nothing)
            Next
        End Sub

        ' ADO type codes: 3 adInteger, 4 adSingle, 5 adDouble, 202 adVarWChar.
        Private Shared Function AdoType(declared As String, name As String) As Integer
            Dim t = If(declared, "").ToUpperInvariant()
            If t.Contains("INT") Then Return 3
            If t.Contains("SINGLE") Then Return 4
            If t.Contains("DOUB") OrElse t.Contains("FLOA") OrElse t.Contains("REAL") Then Return If(SingleColumns.Contains(name), 4, 5)
            Return 202
        End Function

        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return rows.Count = 0
            End Get
        End Property

        ''' <summary>
        ''' Always the number of rows read here, even for the default forward-only cursor, where ADO
        ''' gives -1.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return rows.Count
            End Get
        End Property

        Default Public Property Item(index As Object) As Object
            Get
                Return Fields(index)
            End Get
            Set(value As Object)
                Fields(index) = value
            End Set
        End Property

        Public Sub MoveNext()
            Save()
            If EOF Then Throw New COMException("Either BOF or EOF is True, or the current record has been deleted.", &H800A0BCD)
            pos += 1
        End Sub

        Public Sub MoveFirst()
            Save()
            pos = 0
        End Sub

        ' A pending new or changed row is stored first, as in ADO.
        Public Sub AddNew()
            Save()
            Dim v(Names.Count - 1) As Object
            For i = 0 To v.Length - 1
                v(i) = DBNull.Value
            Next
            rows.Add(v)
            rowIds.Add(Nothing)
            pos = rows.Count - 1
            adding = True
        End Sub

        ''' <summary>
        ''' Takes no arguments here, unlike ADO's Update, which also accepts optional Fields and
        ''' Values to assign before saving.
        ''' </summary>
        Public Sub Update()
            Save()
        End Sub

        ''' <summary>
        ''' Closing a Recordset that is already closed does nothing here, whereas ADO raises error
        ''' 3704.
        ''' </summary>
        Public Sub Close()
            rows.Clear()
            rowIds.Clear()
            changed.Clear()
            Names.Clear()
            Types.Clear()
            table = Nothing
            pos = 0
            adding = False
            If ownConn Then conn.Close()
            ownConn = False
        End Sub

        Private Sub Save()
            If EOF OrElse (changed.Count = 0 AndAlso Not adding) Then Return
            If table Is Nothing Then Throw New COMException("Current Recordset does not support updating.", &H800A0CB3)
            Using cmd As New SqliteCommand("", conn.Db)
                Dim cols = changed.Distinct().ToList()
                For Each c In cols
                    cmd.Parameters.AddWithValue(Nothing, rows(pos)(c))
                Next
                If adding Then
                    cmd.CommandText = If(cols.Count = 0, "insert into [" & table & "] default values",
                        "insert into [" & table & "] ([" & String.Join("], [", cols.Select(Function(c) Names(c))) & "]) values (" &
                        String.Join(", ", cols.Select(Function(c) "?")) & ")")
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "select last_insert_rowid()"
                    cmd.Parameters.Clear()
                    rowIds(pos) = cmd.ExecuteScalar()
                Else
                    cmd.CommandText = "update [" & table & "] set " & String.Join(", ", cols.Select(Function(c) "[" & Names(c) & "] = ?")) & " where rowid = ?"
                    cmd.Parameters.AddWithValue(Nothing, rowIds(pos))
                    cmd.ExecuteNonQuery()
                End If
            End Using
            changed.Clear()
            adding = False
        End Sub

        Friend Function IndexOf(index As Object) As Integer
            Dim i = If(TypeOf index Is String, Names.FindIndex(Function(n) String.Equals(n, CStr(index), StringComparison.OrdinalIgnoreCase)), CInt(index))
            If i < 0 OrElse i >= Names.Count Then Throw New COMException("Item cannot be found in the collection corresponding to the requested name or ordinal.", &H800A0CC1)
            Return i
        End Function

        Friend Property Value(i As Integer) As Object
            Get
                If EOF Then Throw New COMException("Either BOF or EOF is True, or the current record has been deleted.", &H800A0BCD)
                Return rows(pos)(i)
            End Get
            Set(v As Object)
                If EOF Then Throw New COMException("Either BOF or EOF is True, or the current record has been deleted.", &H800A0BCD)
                rows(pos)(i) = If(v, DBNull.Value)
                changed.Add(i)
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly rs As Recordset

        Friend Sub New(owner As Recordset)
            rs = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return rs.Names.Count
            End Get
        End Property

        ''' <summary>Gets the Field; setting assigns the field's Value (rs.Fields("x") = v).</summary>
        Default Public Property Item(index As Object) As Object
            Get
                Return New Field(rs, rs.IndexOf(index))
            End Get
            Set(value As Object)
                rs.Value(rs.IndexOf(index)) = value
            End Set
        End Property
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly i As Integer

        Friend Sub New(owner As Recordset, index As Integer)
            rs = owner
            i = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return rs.Names(i)
            End Get
        End Property

        Public ReadOnly Property Type As Integer
            Get
                Return rs.Types(i)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return rs.Value(i)
            End Get
            Set(v As Object)
                rs.Value(i) = v
            End Set
        End Property
    End Class

End Namespace
