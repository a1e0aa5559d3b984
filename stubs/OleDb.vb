' Stand-in for System.Data.OleDb with the Microsoft Jet 4.0 provider (su.dat): the work goes to SQLite through Mono.Data.Sqlite.
' Declared in the program, these classes win over mono's System.Data.OleDb, whose objects must never be created (NOTES.md).
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly ConnString As String
        Friend Db As SqliteConnection

        Public Sub New(connectionString As String)
            ConnString = connectionString
        End Sub

        ''' <summary>
        ''' Calling Open on an open connection does nothing here, whereas OleDbConnection throws
        ''' InvalidOperationException.
        ''' </summary>
        Public Sub Open()
            If Db Is Nothing Then Db = JetSql.Open(ConnString)
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Dispose()
            Db = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Private ReadOnly conn As OleDbConnection
        Private ReadOnly cmd As SqliteCommand

        Public Sub New(cmdText As String, connection As OleDbConnection)
            conn = connection
            cmd = New SqliteCommand(JetSql.Translate(cmdText))
        End Sub

        ' `?` markers bind by position, whatever names the values are added under.
        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return cmd.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            cmd.Connection = conn.Db
            Return cmd.ExecuteNonQuery()
        End Function

        ' Runs INSERT/UPDATE/DELETE as well (then returns Nothing).
        Public Function ExecuteScalar() As Object
            cmd.Connection = conn.Db
            Return cmd.ExecuteScalar()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            cmd.Connection = conn.Db
            Return New OleDbDataReader(cmd.ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            cmd.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly r As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            r = reader
        End Sub

        Public Function Read() As Boolean
            Return r.Read()
        End Function

        ''' <summary>
        ''' Values come as Mono.Data.Sqlite types them, e.g. INTEGER columns as Int64 where Jet
        ''' gives Int32 for a Long, so CInt works but DirectCast to Integer does not.
        ''' </summary>
        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return r(name)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            r.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly sql As String
        Private ReadOnly conn As OleDbConnection

        ''' <summary>
        ''' With this constructor sql and conn stay Nothing, so Fill fails at conn.Db with
        ''' NullReferenceException, not OleDb's InvalidOperationException for a missing
        ''' SelectCommand.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            sql = selectCommandText
            conn = selectConnection
        End Sub

        ' Like OleDb's adapter it opens and closes a closed connection itself.
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Dim opened = conn.Db Is Nothing
            If opened Then conn.Open()
            Try
                Using a As New SqliteDataAdapter(JetSql.Translate(sql), conn.Db)
                    Return a.Fill(dataSet, srcTable)
                End Using
            Finally
                If opened Then conn.Close()
            End Try
        End Function
    End Class

    ''' <summary>Jet connection strings and Jet SQL turned into SQLite (shared with stubs/ADODB.vb).</summary>
    Friend NotInheritable Class JetSql
        Private Shared registered As Boolean
        Private Shared ReadOnly TopRx As New Regex("\Gselect\s+top\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Private Shared ReadOnly DdlRx As New Regex("^(\s*(?:create\s+table\s+\S+\s*\(\s*\S+|alter\s+table\s+\S+\s+add\s+(?:column\s+)?\S+)\s+)(\w+)(\s*\([\d\s,]*\))?(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        Private Sub New()
        End Sub

        ''' <summary>Value of key= in a connection string, `\` turned into `/`.</summary>
        Shared Function Part(connStr As String, key As String) As String
            For Each p In connStr.Split(";"c)
                Dim i = p.IndexOf("="c)
                If i > 0 AndAlso String.Equals(p.Substring(0, i).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return p.Substring(i + 1).Trim().Replace("\"c, "/"c)
                End If
            Next
            Return ""
        End Function

        ''' <summary>Opens the SQLite file named by Data Source; provider and password are ignored. A missing file is an error, as with Jet.</summary>
        Shared Function Open(connStr As String) As SqliteConnection
            If Not registered Then
                SqliteFunction.RegisterFunction(GetType(JetIsNumeric))
                registered = True
            End If
            Dim c As New SqliteConnection("Data Source=" & Part(connStr, "Data Source") & ";FailIfMissing=True")
            c.Open()
            Return c
        End Function

        ''' <summary>Jet DDL types → SQLite types; `select top n …` → `select … LIMIT n` at the end of that SELECT
        ''' (also inside parentheses), skipping '…' and "…" strings and […] names.</summary>
        Shared Function Translate(sql As String) As String
            ' Only the type of the first column of CREATE TABLE, or of the column in ALTER TABLE
            ' ADD, is mapped; types of later columns reach SQLite as written.
            Dim m = DdlRx.Match(sql)
            If m.Success Then
                sql = m.Groups(1).Value & SqliteType(m.Groups(2).Value, m.Groups(3).Value) &
                      Regex.Replace(m.Groups(4).Value, "\bWITH\s+COMPRESSION\b", " ", RegexOptions.IgnoreCase)
            End If
            Dim sb As New StringBuilder()
            Dim limits As New List(Of String) From {Nothing}   ' one per open parenthesis level
            Dim i = 0
            While i < sql.Length
                Dim ch = sql(i)
                Dim j = i
                If ch = "'"c OrElse ch = """"c Then
                    j = sql.IndexOf(ch, i + 1)      ' a doubled quote is just two strings in a row
                ElseIf ch = "["c Then
                    j = sql.IndexOf("]"c, i + 1)
                ElseIf ch = "("c Then
                    limits.Add(Nothing)
                ElseIf ch = ")"c AndAlso limits.Count > 1 Then
                    If limits(limits.Count - 1) IsNot Nothing Then sb.Append(" LIMIT " & limits(limits.Count - 1) & " ")
                    limits.RemoveAt(limits.Count - 1)
                ElseIf (i = 0 OrElse Not (Char.IsLetterOrDigit(sql(i - 1)) OrElse sql(i - 1) = "_"c)) Then
                    Dim t = TopRx.Match(sql, i)
                    If t.Success Then
                        limits(limits.Count - 1) = t.Groups(1).Value
                        sb.Append(sql, i, 6).Append(" "c)
                        i += t.Length
                        Continue While
                    End If
                End If
                If j < 0 Then j = sql.Length - 1
                sb.Append(sql, i, j - i + 1)
                i = j + 1
            End While
            If limits(0) IsNot Nothing Then
                Dim s = sb.ToString().TrimEnd()
                Dim semi = s.EndsWith(";")
                If semi Then s = s.Substring(0, s.Length - 1)
                Return s & " LIMIT " & limits(0) & If(semi, ";", "")
            End If
            Return sb.ToString()
        End Function

        Private Shared Function SqliteType(jetType As String, size As String) As String
            Select Case jetType.ToLowerInvariant()
                ' COUNTER and AUTOINCREMENT become plain INTEGER, which numbers rows by itself
                ' only when declared INTEGER PRIMARY KEY; CURRENCY and DECIMAL become floating
                ' DOUBLE, not Jet's exact types.
                Case "integer", "long", "int", "smallint", "byte", "counter", "autoincrement"
                    Return "INTEGER"
                Case "single", "double", "float", "real", "numeric", "decimal", "currency", "money"
                    Return "DOUBLE"
                Case "char", "varchar", "text", "ntext", "memo", "nchar", "nvarchar"
                    Return "TEXT"
            End Select
            Return jetType & size
        End Function
    End Class

    ''' <summary>Jet's isnumeric(x): VB IsNumeric of the trimmed text; NULL and '' give 0.</summary>
    <SqliteFunction(Name:="isnumeric", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetIsNumeric
        Inherits SqliteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            Dim v = args(0)
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is Byte() Then Return 0
            If TypeOf v Is String Then Return If(IsNumeric(Trim(CStr(v))), 1, 0)
            Return 1
        End Function
    End Class

End Namespace
