' Presents query results as a recordset-style cursor, so callers read rows the same way whether
' the global DataTpye selects SQL Server, OLE DB, JSON text or a late-bound fallback object held
' in rs6. open (through opendata for JSON) loads the rows and sets rsCount. Callers then loop with
' eof, v and movenext, which share the rsCou index. Writes run in a fixed order: open3 records the
' target table and id, repeated s calls collect column and value fragments, and update builds an
' INSERT or UPDATE and runs it through execute. close closes the shared connections and drops the
' loaded data.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class myrs
    Dim showErr As Boolean = True

    ''' <summary>
    ''' Raw JSON text passed to opendata; recordcount and pagecount read their totals from it in
    ''' wjson mode.
    ''' </summary>
    Dim rsData
    Dim rsData2

    ''' <summary>
    ''' Set to 1 only after open finishes without an exception and reset to 0 by close; the fallback
    ''' branches check it before touching rs6.
    ''' </summary>
    Dim rsState As Integer

    ''' <summary>
    ''' rsCount is the number of loaded rows and rsCou the zero-based current row; eof is true once
    ''' rsCou reaches rsCount.
    ''' </summary>
    Dim rsCount As Integer
    Dim rsCount2 As Integer
    Dim rsCou As Integer
    Dim rsCou2 As Integer

    ''' <summary>
    ''' Per-row JSON fragments produced by opendata's split; v reads the fragment at rsCou.
    ''' </summary>
    Dim rsDataS
    Dim rsDataS2

    ''' <summary>
    ''' rs6 is late-bound: a data adapter in database modes, otherwise an object driven with
    ''' recordset-style calls (open, movenext, eof, addnew, update).
    ''' </summary>
    Dim rs6, Conn3

    Public Sub New()
        If DataTpye = "AccEss" Then
            rs6 = New OleDbDataAdapter()
        ElseIf DataTpye = "MsSql" Then
            rs6 = New SqlDataAdapter()
        End If

    End Sub


    ''' <summary>
    ''' Default view of the first loaded table; v indexes it by rsCou.
    ''' </summary>
    Dim rsvRow As New DataView
    ''' <summary>
    ''' In database modes, uses a DataSet passed as datav when sqlv is empty, or fills a new one
    ''' from sqlv over the shared main connection. In JSON modes, fetches the text with
    ''' json.ajaxgetsql when no data is given and splits it with opendata. Returns rs6 in fallback
    ''' mode and "" otherwise. Errors are caught and also return "".
    ''' </summary>
    Public Function open(ByVal sqlv As String, Optional ByVal datav As Object = Nothing, Optional ByVal byidv As String = "", Optional ByVal pagev As Integer = 1, Optional ByVal psizev As Integer = 1)
        Dim DataBn As Boolean = False

        Dim rVv = ""
        Try
            If DataTpye = "wjson" Or DataTpye = "json" Or DataTpye = "MsSql" Or DataTpye = "AccEss" Then
                If DataTpye = "MsSql" Or DataTpye = "AccEss" Then
                    main.showLoadImg(1)

                    Dim ds As New DataSet()

                    ' When datav is not a DataSet, ds has no tables, so Tables(0) below raises and
                    ' the catch returns "".
                    If Len(sqlv) = 0 And IsNothing(datav) = False Then
                        If datav.GetType.ToString = "System.Data.DataSet" Then
                            ds = datav
                            main.bug("使用DataSet")
                        End If
                    Else

                        If DataTpye = "MsSql" Then
                            rs6 = New SqlDataAdapter(sqlv, main.ConnSql)

                        Else
                            rs6 = New OleDbDataAdapter(sqlv, main.ConnOle)

                        End If
                        main.bug("读取" & sqlv)

                        ' Only Tables(0) is read afterwards, so a batch that returns several
                        ' result sets exposes just the first.
                        rs6.Fill(ds, 0)

                    End If

                    rsvRow = ds.Tables(0).DefaultView
                    rsCount = rsvRow.Count
                    main.bug("记录数 " & rsCount)
                    main.showLoadImg(0)


                Else

                    ' Len(Nothing) is 0, so an omitted datav with a non-empty sqlv triggers the
                    ' fetch.
                    If Len(datav) = 0 And Len(sqlv) > 0 Then
                        datav = json.ajaxgetsql(sqlv, byidv, pagev, psizev)
                    End If

                    If Len(datav) > 0 Then
                        rVv = opendata(datav)
                    End If

                End If

            Else
                rs6.open(sqlv, Conn, 1, 1)
                rVv = rs6

            End If

            rsState = 1

        Catch ex As Exception
            main.showLoadImg(0)
            If showErr = True And DataBn = True Then
                MsgBox(ex.Message & sqlv)
            End If

        End Try


        Return rVv
    End Function

    ''' <summary>
    ''' Fills the caller's DataSet only; rsvRow and rsCount are untouched, so v and eof do not see
    ''' these rows.
    ''' </summary>
    Public Sub open2(ByVal sqlv As String, ByVal dsVar As DataSet)
        Dim DataBn As Boolean = False
        Try
            main.showLoadImg(1)
            main.bug(sqlv)
            If DataTpye = "MsSql" Then
                rs6 = New SqlDataAdapter(sqlv, main.ConnSql)

            Else
                rs6 = New OleDbDataAdapter(sqlv, main.ConnOle)

            End If

            rs6.Fill(dsVar, 0)
            main.showLoadImg(0)

        Catch ex As Exception
            main.showLoadImg(0)
            If showErr = True And DataBn = True Then
                MsgBox(ex.Message & sqlv)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Splits the text into one fragment per object. "{a},{b}" splits on "}," into two pieces
    ''' (rsCount 2). "{a}" has no "}," and splits on "}" into "{a" and "" (rsCount 1). Non-empty
    ''' text with no brace leaves rsCount unchanged. Always returns "".
    ''' </summary>
    Function opendata(ByVal datav As String)
        Dim PanD As String = ""
        rsData = datav
        If Len(rsData) > 0 Then


            If InStr(rsData, "},") > 0 Then
                rsDataS = Split(rsData, "},")
                rsCount = UBound(rsDataS) + 1

            ElseIf InStr(rsData, "}") > 0 Then
                rsDataS = Split(rsData, "}")
                rsCount = 1

            End If

            rsCou = 0

        Else
            rsCount = 0

        End If

        Return PanD
    End Function

    Dim myint0 As Integer = 0
    ''' <summary>
    ''' Reads a column of the current row as trimmed text. "fields0" or "0" reads the first column
    ''' by position, and any other name reads by name. Past the last row, or when the lookup throws,
    ''' it returns "".
    ''' </summary>
    Public Function v(Optional ByRef strv As String = "")
        Dim r As Boolean = False
        Dim VV = ""
        Try
            If DataTpye = "wjson" Or DataTpye = "json" Or DataTpye = "MsSql" Or DataTpye = "AccEss" Then

                If rsCou < rsCount Then
                    If DataTpye = "MsSql" Or DataTpye = "AccEss" Then
                        Dim rVVv As DataRowView = rsvRow(rsCou)


                        If strv = "fields0" Or strv = "0" Then
                            VV = Trim(rVVv(0).ToString)
                        Else
                            VV = Trim(rVVv(strv).ToString)

                        End If

                    Else

                        VV = Trim(GetJsonData(rsDataS(rsCou), strv))
                    End If

                End If

            Else
                If rsState = 1 Then
                    VV = Trim(rs6(strv).value.ToString)
                End If

            End If

        Catch ex As Exception
            If showErr = True And r = True Then
                MsgBox(ex.Message & strv)
            End If

        End Try

        Return VV

    End Function

    ''' <summary>
    ''' rsCou is not bounded here, so callers must check eof before calling v.
    ''' </summary>
    Public Sub movenext(Optional ByRef strv As String = "")
        If DataTpye = "wjson" Or DataTpye = "json" Or DataTpye = "MsSql" Or DataTpye = "AccEss" Then
            rsCou += 1

        ElseIf rsState = 1 Then
            rs6.movenext

        End If

    End Sub

    ''' <summary>
    ''' In list modes this only tells whether any rows exist; it does not depend on the current
    ''' position.
    ''' </summary>
    Public ReadOnly Property bof As Boolean
        Get
            If DataTpye = "wjson" Or DataTpye = "MsSql" Or DataTpye = "AccEss" Or DataTpye = "json" Then
                If rsCount = 0 Then
                    Return True
                Else
                    Return False

                End If

            Else
                If rsState = 1 Then
                    Return rs6.bof

                Else
                    Return True

                End If

            End If

        End Get
    End Property

    ''' <summary>
    ''' Example: with rsCount 3, after three movenext calls rsCou is 3 and eof returns True.
    ''' </summary>
    Public ReadOnly Property eof() As Boolean
        Get
            If DataTpye = "wjson" Or DataTpye = "MsSql" Or DataTpye = "AccEss" Or DataTpye = "json" Then
                If rsCount = 0 Or rsCou >= rsCount Then
                    Return True
                Else
                    Return False

                End If

            Else
                If rsState = 1 Then
                    Return rs6.eof

                Else
                    Return False

                End If

            End If

        End Get
    End Property

    ''' <summary>
    ''' In "json" mode only rsState is reset; rsDataS, rsCount and rsCou stay as they were.
    ''' </summary>
    Public Sub close(Optional ByRef strv As String = "")
        If DataTpye = "AccEss" Then

        End If

        If DataTpye = "wjson" Or DataTpye = "MsSql" Or DataTpye = "AccEss" Then
            If DataTpye = "MsSql" And IsNothing(main.ConnSql) = False Then
                main.ConnSql.Close

            End If

            If DataTpye = "AccEss" And IsNothing(main.ConnOle) = False Then
                main.ConnOle.Close()

            End If


            ' Clearing the pending write target means an update after close builds its statement
            ' with an empty table name.
            UpTable = Nothing
            UpIdName = Nothing

            rsData = Nothing
            rsvRow = Nothing

            rs6 = Nothing

        End If
        rsState = 0
    End Sub

    Dim _PageSize As Integer = 1
    Private _absolutepage As Integer = 1

    ''' <summary>
    ''' wjson takes the total from the "recordcount" key of the raw text, and database modes take
    ''' the loaded row count. The setter only stores myint0, which the getter returns in fallback
    ''' mode before open.
    ''' </summary>
    Public Property recordcount As Integer
        Get
            If DataTpye = "wjson" Then
                Return Num(GetJsonData(rsData, "recordcount"))

            ElseIf DataTpye = "MsSql" Or DataTpye = "AccEss" Then
                Return Int(rsCount)

            Else
                If rsState = 1 Then
                    Return rs6.recordcount

                Else
                    Return myint0

                End If

            End If

        End Get
        Set(value As Integer)
            myint0 = value
        End Set

    End Property

    Public Property PageSize As Integer
        Get
            Return _PageSize
        End Get
        Set(value As Integer)
            ' Accepted only in AccEss mode after open; otherwise the value stays at 1, which
            ' pagecount then uses.
            If DataTpye = "AccEss" And rsState = 1 Then
                _PageSize = value

            End If

        End Set
    End Property
    Public ReadOnly Property pagecount As Integer
        Get
            If DataTpye = "wjson" Then
                Return Num(GetJsonData(rsData, "pagecount"))

            Else
                ' Rounds up: rsCount 25 with PageSize 10 gives 25 Mod 10 = 5, so Int(2.5) + 1 = 3.
                ' Any rsCount up to PageSize, including 0, gives 1.
                If (DataTpye = "MsSql" Or DataTpye = "AccEss") And rsState = 1 And PageSize <> 0 Then
                    Dim vv As Integer
                    If rsCount > PageSize Then
                        If (rsCount Mod PageSize = 0) Then
                            vv = Int(rsCount / PageSize)

                        Else
                            vv = Int(rsCount / PageSize) + 1

                        End If

                    Else
                        vv = 1

                    End If

                    Return vv

                Else
                    If rsState = 1 Then
                        Return rs6.pagecount

                    Else
                        Return myint0

                    End If

                End If

            End If

        End Get
    End Property

    Public Property absolutepage As Integer
        Get
            Return _absolutepage
        End Get
        Set(value As Integer)
            ' Stored only in AccEss mode after open, and only when non-zero.
            If DataTpye = "AccEss" And rsState = 1 And value <> 0 Then
                _absolutepage = value

            End If

        End Set
    End Property


    ''' <summary>
    ''' Only the fallback object has addnew; in the other modes update produces an INSERT when no id
    ''' was set.
    ''' </summary>
    Public Sub addnew()
        If DataTpye <> "wjson" And DataTpye <> "MsSql" And DataTpye <> "AccEss" Then
            rs6.addnew

        End If

    End Sub

    Function s(ByVal RiDuanV As String, ByVal RiValueV As String)
        Dim rVv = ""

        If DataTpye = "MsSql" Or DataTpye = "AccEss" Then
            If Len(RiDuanV) > 0 Then
                Dim markV As String = If(DataTpye = "MsSql", "@p" & upParams.Count, "?")
                upSQL = upSQL & RiDuanV & "=" & markV & " , "

                NameSql = NameSql & RiDuanV & " , "
                vvSql = vvSql & markV & " , "
                upParams.Add(If(RiValueV Is Nothing, "", RiValueV))

            End If

            Return rVv
        End If

        ' Other modes pass the value through ToRK2, then either inline it in quotes or assign it
        ' straight to the rs6 field.
        RiValueV = ToRK2(RiValueV)

        If DataTpye = "wjson" Or DataTpye = "MsSql" Or DataTpye = "AccEss" Then
            If Len(RiDuanV) > 0 Then
                upSQL = upSQL & RiDuanV & "='" & RiValueV & "' , "

                NameSql = NameSql & RiDuanV & " , "
                vvSql = vvSql & "'" & RiValueV & "' , "

            End If

        Else

            rs6(RiDuanV) = RiValueV

        End If

        Return rVv
    End Function

    Dim UpTable As String
    Dim UpIdName As String

    Public Sub update()
        Dim DataBn As Boolean = False
        Dim sqlText As String

        upAct = 3
        Try
            upSQL = Trim(upSQL)
            ' Trim leaves the final "," at the end, so one character removes the trailing
            ' separator.
            If Right(upSQL, 1) = "," Then
                upSQL = Left(upSQL, Len(upSQL) - 1)

            End If

            If Len(UpIdName) > 0 And Upid <> 0 Then

                Dim UpIdWhere As String = " where " & UpIdName & " = " & Upid

                sqlText = "update [" & UpTable & "] set " & upSQL & UpIdWhere

            Else

                NameSql = Trim(NameSql)
                If Right(NameSql, 1) = "," Then
                    NameSql = Left(NameSql, Len(NameSql) - 1)

                End If

                vvSql = Trim(vvSql)
                If Right(vvSql, 1) = "," Then
                    vvSql = Left(vvSql, Len(vvSql) - 1)

                End If

                sqlText = "insert into [" & UpTable & "] (" & NameSql & ") VALUES (" & vvSql & ")"

            End If


            ' The target is cleared before running, so each further write needs its own open3
            ' call.
            UpTable = ""
            UpIdName = ""

            If DataTpye = "wjson" Then
                main.bug(sqlText)
                json.ajaxgetsql(sqlText, "", "", "")

            ElseIf DataTpye = "AccEss" Or DataTpye = "MsSql" Or DataTpye = "MySql" Then
                main.bug(sqlText)
                Me.execute(sqlText)

            Else
                rs6.update

            End If

        Catch ex As Exception
            If showErr = True And DataBn = True Then
                MsgBox(ex.Message & upSQL)
            End If

        Finally
            ' The buffers are reset even on failure, so the next s call always starts a fresh
            ' statement.
            upSQL = ""
            NameSql = ""
            vvSql = ""
            upParams.Clear()
            upAct = 0
        End Try

    End Sub

    ''' <summary>
    ''' A zero UpIDV means the following update inserts instead of updating.
    ''' </summary>
    Public Sub open3(ByVal UpsqlV As String, Optional ByVal UpTableV As String = "", Optional ByVal UpIDNameV As String = "", Optional ByVal UpIDV As Integer = 0)
        If DataTpye = "wjson" Or DataTpye = "MsSql" Or DataTpye = "AccEss" Then
            UpTable = UpTableV
            UpIdName = UpIDNameV
            Upid = UpIDV

            main.bug(UpTableV)

        Else
            rs6.open(UpsqlV, Conn, 1, 3)
            main.bug(UpsqlV)

        End If

    End Sub

    Dim upSQL As String
    Dim NameSql As String
    Dim vvSql As String
    Dim upParams As New List(Of String)

    Dim Upid As Integer
    Dim idV As Integer

    Dim upAct As Integer

    ''' <summary>
    ''' Opens its own connection from ConnStr2 rather than the shared ones, and Using disposes it.
    ''' With upAct 3 it returns the affected-row count as text; otherwise it returns the first
    ''' column of the first row from ExecuteScalar. Errors return "".
    ''' </summary>
    Public Function execute(ByRef strv As String)
        Dim DataBn As Boolean = False

        Dim rVv = ""
        Try
            Dim Conn3, rs7
            If DataTpye = "MsSql" Then
                Conn3 = New SqlConnection(ConnStr2)
            Else
                Conn3 = New OleDbConnection(ConnStr2)

            End If

            Using (Conn3)

                Conn3.Open()

                If DataTpye = "MsSql" Then
                    rs7 = New SqlCommand(strv, Conn3)
                Else
                    rs7 = New OleDbCommand(strv, Conn3)

                End If

                If upAct = 3 Then
                    ' Parameters are added in s-call order; OLE DB matches "?" markers by
                    ' position, so the "@p" names still line up.
                    For i As Integer = 0 To upParams.Count - 1
                        rs7.Parameters.AddWithValue("@p" & i, upParams(i))
                    Next
                    rVv = Trim(rs7.ExecuteNonQuery())
                    ' Resetting upAct sends later direct calls down the scalar path.
                    upAct = 0

                Else
                    rVv = Trim(rs7.ExecuteScalar())

                End If

                If Conn3 IsNot Nothing Then
                    Conn3.Close()

                End If
            End Using

            main.bug(strv)

        Catch ex As Exception
            If showErr = True And DataBn = True Then
                MsgBox(ex.Message & strv)
            End If

        End Try

        Return rVv
    End Function

End Class
