' Runs the two pop-up lookup lists on the edit form: SoDBox/SoDList for the text in souHuaDanWeiT,
' and SoPBox/SoPList for the row fields named SPKey_n. As the user types, SoDanWeiShow and
' SoShangPinShow build a SQL query from the typed key, open a paged myrs recordset, and fill the
' list with each row's fields joined by " ┈ ". A click or Enter calls SoDListClick or
' SoPListClick, which split the chosen item on the same separator and copy the parts into form
' fields. The field order used to build an item must therefore match the index order used to read
' it back. SoPList.Tag carries the row number from the show step to the click step.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class bEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every key release rebuilds the list from the current text. With snkeyYes023 set, Enter picks
    ''' an item when there is text and the box is showing; otherwise it tabs forward twice. Up
    ''' always moves focus into the list, while Down does so only when the box is showing.
    ''' </summary>
    Private Sub souHuaDanWei_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles souHuaDanWeiT.KeyUp
        Dim zVar As String
        zVar = souHuaDanWeiT.Text
        SoDanWeiShow(zVar)

        If e.KeyCode = Keys.Enter And snkeyYes023 Then
            If (Len(zVar) > 0) And SoDBox.Visible Then
                SoDListClick()
            Else
                SendKeys.Send("{TAB}")
                SendKeys.Send("{TAB}")
            End If
        ElseIf e.KeyCode = Keys.Up Or (e.KeyCode = Keys.Down And SoDBox.Visible And snkeyYes023) Then
            SoDList.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Only acts when the sender's Name contains SPKey, SPB or PageT, since InStr returns 0 when
    ''' there is no match. With the default TRvar of 1, it first runs SoDListClick(1) to fill in the
    ''' YuQianKuanT amount.
    ''' </summary>
    Private Sub SoShangPinShow(ByVal sender As Object, ByVal soKey As String, Optional ByVal TRvar As Integer = 1)
        On Error Resume Next

        If InStr(sender.Name, "SPKey") = 0 And InStr(sender.Name, "SPB") = 0 And InStr(sender.Name, "PageT") = 0 Then
            Exit Sub
        End If

        If TRvar = 1 Then
            SoDListClick(1)
        End If

        Dim myc As Single, AllShuLiang As Integer, WhShuLiang As String, qStr As String, EndStr As String, dStr As String
        Dim DanJiaVar As String, d As New myrs
        Dim ChangDu As Single, PC As String, zSql As String
        Dim i As Integer
        Dim xi As Integer, xi23 As Integer, q23 As String
        Dim y As Integer, Y23 As Object, TiaoMaStr As String
        Dim datiaoma As String, dtmtrue As String, TiaoMaVar23 As String
        Dim WeiZhiVar As Integer, zVar As Integer
        Dim dtmFS As Boolean, dtxingshi As String

        Dim cangkuStr As String, incangkustr As String
        Dim WhereSQL As String
        Dim PageS1, PageS2 As Integer, sobj As String
        Dim FontSize As Integer, souHuaDanWei, soDanWeiType As String
        Dim PageVar, pagesize As Integer, YQK As String
        Dim SP0 As String, SP1 As String, soStr As String, SQL, OrderBy As String
        Dim whereStr As String, mV As String
        Dim souHuaShangPinID As Integer, josDanJia As String, MJiage As Single
        Dim SPKeyVar As String

        souHuaDanWei = Replace(souHuaDanWeiT.Text, "'", "''")
        soDanWeiType = souHuaDanWeiTypeT.Text
        mV = ""
        SPKeyVar = soKey
        pagesize = 20
        PageVar = CInt(PageT.SelectedItem)

        ' A missing or zero page selection in PageT falls back to page 1.
        If Len(PageVar) = 0 Or PageVar = 0 Then PageVar = 1
        If Len(TRvar) = 0 Then
            If InStr(sender.Name, "SPKey") = 0 Then
                TRvar = Replace(sender.Name, "SPKey", "")
            ElseIf InStr(sender.Name, "SPB") = 0 Then
                TRvar = Replace(sender.Name, "SPB", "")
            ElseIf InStr(sender.Name, "PageT") = 0 Then
                TRvar = SoPList.Tag
                SPKeyVar = SoPBox.Tag
            End If
        End If

        ' Chooses which price column to read. HuaType 1 outside edit mode uses ChengBenJia, and
        ' types "2", "3" and "4" use DanJiaB, DanJiaC and DanJiaD. For example, type "3" with
        ' HuaType 2 gives DanJiaC.
        If (HuaType = 1) And ActEdit = False Then
            josDanJia = "ChengBenJia"
        ElseIf soDanWeiType = "2" Then
            josDanJia = "DanJiaB"
        ElseIf soDanWeiType = "3" Then
            josDanJia = "DanJiaC"
        ElseIf soDanWeiType = "4" Then
            josDanJia = "DanJiaD"
        Else
            josDanJia = "DanJia"
        End If
        ' When sessShdsk is "lock", any HuaType other than 1 falls back to the plain DanJia
        ' column.
        If sessShdsk = "lock" And (HuaType <> 1) Then josDanJia = "DanJia"

        ' Quotes are doubled so that a quote in the typed key cannot end the SQL string literal
        ' early.
        SPKeyVar = Replace(SPKeyVar, "'", "''")

        ' For every type except "8", the lookup first searches earlier DanNeiRong lines whose
        ' HuaDanBiao record has the same HuaType and the same souHuaDanWei text.
        If Not (soDanWeiType = "8") Then
            PageS1 = 0
            If Len(SPKeyVar) > 0 Then

                ' SP0 is the ShangPinName whose trimmed TiaoMaSetName column equals the key
                ' exactly, so a scanned code can match history by name.
                SP0 = Replace(Conexe("select ShangPinName from ShangPin where trim(" & TiaoMaSetName & ")='" & SPKeyVar & "'"), "'", "''")


                ' Takes only the newest matching line, by DanNeiRongID descending. DanJia is
                ' aliased to the chosen column name so that d.v(josDanJia) works further down.
                soStr = "select top 1 ShangPinName,DanJia" & If(josDanJia = "DanJia", "", ",DanJia as " & josDanJia) & XianMuSQl & " from DanNeiRong where " &
                        "( ShangPinName like '%" & SPKeyVar & "%'" &
                        " or ShangPinName='" & SP0 & "' ) " &
                        "and HuaDanID in (select ID from HuaDanBiao where HuaType=" & HuaType & " and souHuaDanWei='" & souHuaDanWei & "')" &
                        " order by DanNeiRongID desc"

            Else
                ' With no key, this returns up to 100 earlier lines, sorted by name and newest
                ' first within each name.
                soStr = "select top 100 ShangPinName,DanJia" & If(josDanJia = "DanJia", "", ",DanJia as " & josDanJia) & XianMuSQl & " from DanNeiRong where " &
                        "HuaDanID in (select ID from HuaDanBiao where HuaType=" & HuaType & " and souHuaDanWei='" & souHuaDanWei & "') " &
                        "order by ShangPinName,DanNeiRongID desc"
            End If
            d.open(soStr)
            ' If no history row is found, the search moves to the ShangPin table, matching the key
            ' against the name, its PY column or the TiaoMaSetName column.
            If d.eof Then
                soStr = "select top 100 ShangPinName," & josDanJia & ",ShangPinid,ShangPinKuCun,ShangPinTiaoMa" & XianMuSQl & " from ShangPin where " &
                       "ShangPinName like '%" & SPKeyVar & "%'" &
                       " or ShangPinNamePY like '%" & SPKeyVar & "%'" &
                       " or " & TiaoMaSetName & " like '%" & SPKeyVar & "%' order by ShangPinName desc"
            End If
            ' This recordset only tests whether any row exists; the chosen soStr is opened again
            ' below.
            d.close()
            PageS2 = 20
        Else
            ' Type "8" skips the history step and pages straight over ShangPin through PageSQL.
            ' The value returned by the page-0 call becomes PageS2 for PageS.
            OrderBy = "ShangPinName desc"
            If Len(SPKeyVar) <> 0 Then
                WhereSQL = "ShangPinName like '%" & SPKeyVar & "%'" &
                           " or ShangPinNamePY like '%" & SPKeyVar & "%'" &
                            " or " & TiaoMaSetName & " like '%" & SPKeyVar & "%'"

            Else
                WhereSQL = ""
            End If
            soStr = PageSQL(PageVar, "ShangPin", "ShangPinid", WhereSQL, pagesize, "ShangPinName," & "ShangPinKuCun,DanJia,ShangPinTiaoMa," & josDanJia & XianMuSQl, OrderBy)
            PageS2 = PageSQL(0, "ShangPin", "ShangPinid", WhereSQL, 20)

        End If

        SoPList.Tag = TRvar
        d.open(soStr, "", "hid", PageVar, pagesize)
        ' When no rows come back, the box is hidden so that no stale list remains visible.
        If d.eof Then
            d.close()
            SoPBox.Visible = False
            Exit Sub
        End If
        d.PageSize = pagesize
        PageS1 = d.pagecount

        ' PageS refreshes the PageT page choices before the recordset is moved to the selected
        ' page.
        Call PageS(PageT, PageS2, pagesize)
        d.absolutepage = PageVar

        zVar = TRvar
        If zVar > 16 Then zVar = zVar - 16

        ' Places the box 35 pixels below the top that GetToObj reports for the current row's
        ' SPKey_ control. The box is aligned with TableBox.
        SoPBox.Top = CInt(GetToObj("SPKey_" & TRvar, "top") + 35)
        SoPBox.Left = TableBox.Left
        SoPBox.Visible = True
        SoPBox.Tag = soKey

        Dim i1 As Integer
        i1 = 0
        SoPList.Tag = TRvar
        SoPList.Items.Clear()
        TiaoMaVar23 = ""
        ' Each item is name ┈ price ┈ [DanJia, only for HuaType 1 outside edit] ┈ followed by one
        ' value plus " ┈ " for every non-empty XMuAllS entry. For example, name A, price 5 and
        ' XMuAllS {"1", ""} give "A ┈ 5 ┈ v1 ┈ ".
        While d.eof = False And i1 < pagesize
            SP0 = d.v("ShangPinName")
            If soDanWeiType <> "8" Then

                ' TiaoMaVar23 ends up holding the ShangPinTiaoMa of the last row read, and is used
                ' for the auto-pick below.
                TiaoMaVar23 = d.v("ShangPinTiaoMa")

            End If
            WhShuLiang = ""
            For Each Y23 In XMuAllS

                If Len(Y23) > 0 Then

                    WhShuLiang = WhShuLiang & d.v("XianMu" & Y23) & " ┈ "
                End If
            Next

            ' An empty price becomes 0; otherwise the value is converted and stored in a Single.
            DanJiaVar = Trim(d.v(josDanJia))
            If Len(DanJiaVar) = 0 Then
                MJiage = 0
            Else
                MJiage = CDbl(DanJiaVar)
            End If

            If (HuaType = 1) And ActEdit = False Then
                mV = SP0 & " ┈ " & MJiage & " ┈ " & Trim(d.v("DanJia")) & " ┈ " & WhShuLiang
            Else
                mV = SP0 & " ┈ " & MJiage & " ┈ " & WhShuLiang
            End If
            SoPList.Items.Add(mV)
            i1 = i1 + 1


            d.movenext()
        End While
        d.close()

        ' If exactly one item is listed and its code equals the typed key, as with a scanned code,
        ' the row is filled at once without a click.
        If SoPList.Items.Count = 1 And TiaoMaVar23 = soKey And Len(soKey) > 0 Then

            SoPListClick(TRvar)
        End If

        ErrLogSub(GetSub.Name, GetSub.Line())


    End Sub

    ''' <summary>
    ''' Uses the selected item, or the first item when the list has only one entry or nothing is
    ''' selected. If the list is empty, Items(0) raises an error that Resume Next skips, zVar stays
    ''' empty, and the method exits.
    ''' </summary>
    Private Sub SoPListClick(TRvar As Integer)
        On Error Resume Next
        Dim zzVar As String, zVar As String, zArr
        Dim i1, ShuLiangS
        Dim WhShuLiang As String, y23 As Object, zzStr As String, i2 As Integer
        Dim zvar23, mvar23 As String

        zVar = SoPList.Text
        If SoPList.Items.Count = 1 Or Len(zVar) = 0 Then
            zVar = SoPList.Items(0).ToString
        Else
            zVar = SoPList.Text
        End If


        If Len(zVar) = 0 Or Len(TRvar) = 0 Then Exit Sub
        ' A hidden box means the list is stale, so nothing is written.
        If SoPBox.Visible = False Then Exit Sub

        zArr = Split(zVar, " ┈ ")


        ' Writes the name to SPKey_n and a quantity of 1 to ShuLiang_n for row n.
        EditToObj("SPKey_" & TRvar, zArr(0), "")

        EditToObj("ShuLiang_" & TRvar, 1, "")

        ' This must use the same HuaType/ActEdit test as SoShangPinShow. In that mode zArr(1) is
        ' the cost price, zArr(2) is DanJia, and the XianMu values start at index 3; otherwise
        ' they start at index 2.
        If (HuaType = 1) And ActEdit = False Then
            EditToObj("ChengBenJia_" & TRvar, zArr(1), "")
            EditToObj("DanJia_" & TRvar, zArr(2), "")
            i2 = 3
        Else
            EditToObj("DanJia_" & TRvar, zArr(1), "")
            i2 = 2
        End If

        ' Walks the non-empty XMuAllS entries in the same order used to build the item, so each
        ' value reaches its matching XianMu field.
        For Each y23 In XMuAllS

            If Len(y23) > 0 Then
                EditToObj("XianMu" & y23 & "_" & TRvar, zArr(i2), "")

                i2 = i2 + 1


            End If
        Next

        ' When DanTableStyle is "1", GetToObj is called with "fs" on the ShuLiang_ field.
        ' Otherwise it is called on SPKey_ and focus then tabs forward twice.
        If DanTableStyle = "1" Then
            GetToObj("ShuLiang_" & TRvar, "fs")
        Else
            GetToObj("SPKey_" & TRvar, "fs")
            SendKeys.Send("{TAB}")
            SendKeys.Send("{TAB}")
        End If

        ' JiSuanSub runs only after every field of the row has been written, so it sees the new
        ' values.
        SoPBox.Visible = False
        JiSuanSub()
        ErrLogSub(GetSub.Name, GetSub.Line())

    End Sub

    ''' <summary>
    ''' Each of the three SoPList handlers passes SoPList.Tag, the row number stored by
    ''' SoShangPinShow.
    ''' </summary>
    Private Sub SoPList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoPList.MouseClick
        SoPListClick(SoPList.Tag)
    End Sub

    Private Sub SoPList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoPList.MouseDoubleClick
        SoPListClick(SoPList.Tag)

    End Sub

    Private Sub SoPList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SoPList.KeyUp
        If e.KeyCode = Keys.Enter And snkeyYes023 Then
            SoPListClick(SoPList.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Fills SoDList with souHuaDanWei rows for the current HuaType, 20 per page, with the page
    ''' taken from Page2T.
    ''' </summary>
    Private Sub SoDanWeiShow(ByVal soKey As String)
        On Error Resume Next
        Dim PageS1, PageS2 As Integer

        Dim FontSize As Integer, souHuaDanWei, soDanWeiType As String

        Dim PageVar, pagesize As Integer, YQK As String
        Dim zzz As String, SQL, WhereSQL, OrderBy As String

        Dim sobj As String

        pagesize = 20

        PageVar = CInt(Page2T.SelectedItem)
        If Len(PageVar) = 0 Or PageVar = 0 Then PageVar = 1

        ' An empty key, or sessShdsk set to "lock", lists every row for the HuaType with no
        ' ordering. Otherwise the key is matched against souHuaDanWei or souHuaDanWeiPY.
        If Len(soKey) = 0 Or sessShdsk = "lock" Then
            WhereSQL = "HuaType=" & HuaType
            OrderBy = ""
        Else


            WhereSQL = "HuaType=" & HuaType & " and ( souHuaDanWei like '%" & Replace(soKey, "'", "''") & "%' or souHuaDanWeiPY like '%" & Replace(soKey, "'", "''") & "%')"
            OrderBy = "souHuaDanWei,souHuaDanWeiID desc"
        End If

        PageS2 = PageSQL(0, "souHuaDanWei", "souHuaDanWeiID", WhereSQL, 20)


        zzz = PageSQL(PageVar, "souHuaDanWei", "souHuaDanWeiID", WhereSQL, pagesize, "souHuaDanWei,souHuaDanWeiType,souHuaDiZi,souHuaRen,souHuaTel", OrderBy)
        bug(zzz)

        Dim zzstr As String
        Dim d As New myrs

        zzstr = ""
        d.open(zzz, zzstr, "", PageVar, pagesize)
        If d.eof Then
            d.close()
            SoDBox.Visible = False

            Exit Sub
        End If

        d.PageSize = pagesize

        PageS1 = d.pagecount

        Call PageS(Page2T, PageS2, pagesize)
        d.absolutepage = PageVar

        Dim i As Integer

        SoDList.Items.Clear()
        ' Places the box above souHuaDanWeiT: its top is the text box's top minus the box height
        ' minus 2.
        SoDBox.Top = souHuaDanWeiT.Top - souHuaDanWeiT.Height - 2
        SoDBox.Left = GroupBox1.Left
        SoDBox.Visible = True

        i = 0
        Dim soDanWeiT As String, TelT As String
        Dim DiZiT As String, RenT As String

        While d.eof = False And i < pagesize

            soDanWeiT = Trim(d.v("souHuaDanWei"))
            soDanWeiType = Trim(d.v("souHuaDanWeiType"))
            DiZiT = Trim(d.v("souHuaDiZi"))
            RenT = Trim(d.v("souHuaRen"))
            TelT = Trim(d.v("souHuaTel"))
            ' The five fields are joined in this order, and SoDListClick reads them back as
            ' indices 0 to 4.
            zzstr = soDanWeiT & " ┈ " & soDanWeiType & " ┈ " & DiZiT & " ┈ " & RenT & " ┈ " & TelT
            SoDList.Items.Add(zzstr)
            i = i + 1

            d.movenext()
        End While
        d.close()

        d = Nothing
        ErrLogSub(GetSub.Name, GetSub.Line())
    End Sub

    Private Sub SoDList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoDList.MouseClick
        SoDListClick()

    End Sub

    Private Sub SoDList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoDList.MouseDoubleClick
        SoDListClick()
        ErrLogSub(GetSub.Name, GetSub.Line())
    End Sub

    Private Sub SoDList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SoDList.KeyUp

        If e.KeyCode = Keys.Enter And snkeyYes023 Then
            SoDListClick()
        End If
        ErrLogSub(GetSub.Name, GetSub.Line())

    End Sub

    ''' <summary>
    ''' Has two modes. A getYQKvar of 1 only fetches the GetQianKuan amount for the typed text; any
    ''' other value copies the chosen list item into the form.
    ''' </summary>
    Private Sub SoDListClick(Optional getYQKvar As Integer = 0)
        On Error Resume Next
        Dim zVar As String, souHuaDanWeiArr
        Dim shArr, zText, LeiXingText As String, Y23 As String


        If getYQKvar = 1 Then
            zText = Trim(souHuaDanWeiT.Text)
            ' Mode 1 needs more than two characters, snkeyYes023 set and no edit in progress.
            If Len(zText) > 2 And snkeyYes023 And ActEdit = False Then

                Y23 = GetQianKuan(zText, HuaType)
                If IsNumeric(Y23) Then
                    ' In mode 1 the amount is filled in only while YuQianKuanT still reads 0, so a
                    ' value already present is not overwritten.
                    If Num(YuQianKuanT.Text) = 0 Then
                        YuQianKuanT.Text = Y23
                        YuQianKuanT.BackColor = OKColor1
                        YuQianKuanOldT.Text = Y23
                        YuQianKuanOldT.BackColor = OKColor1
                        SoDBox.Visible = False
                    End If
                End If
            End If
        Else
            zVar = SoDList.Text


            ' As in SoPListClick, a single item or an empty selection falls back to the first
            ' item.
            If SoDList.Items.Count = 1 Or Len(zVar) = 0 Then
                zVar = SoDList.Items(0).ToString
            Else
                zVar = SoDList.Text
            End If

            If Len(zVar) = 0 Then
                Exit Sub
            End If

            If SoDBox.Visible = False Then Exit Sub

            souHuaDanWeiArr = Split(zVar, " ┈ ")


            zText = Trim(souHuaDanWeiArr(0))

            souHuaDanWeiT.Text = zText
            LeiXingText = souHuaDanWeiArr(1)
            ' A non-numeric type becomes 0. souHuaDanWeiTypeT then decides which price column
            ' SoShangPinShow reads.
            If IsNumeric(LeiXingText) = False Then LeiXingText = 0
            souHuaDanWeiTypeT.Text = LeiXingText

            souHuaDiZiT.Text = souHuaDanWeiArr(2)
            souHuaRenT.Text = souHuaDanWeiArr(3)
            souHuaTelT.Text = souHuaDanWeiArr(4)


            SoDBox.Visible = False
            Dim soRs As New myrs
            ' After a pick, the amount is fetched and written whenever it is numeric, even if
            ' YuQianKuanT already held a value.
            If Len(zText) > 0 Then

                Y23 = GetQianKuan(zText, HuaType)
                If IsNumeric(Y23) Then


                    YuQianKuanT.Text = Y23
                    YuQianKuanT.BackColor = OKColor1
                    YuQianKuanOldT.Text = Y23
                    YuQianKuanOldT.BackColor = OKColor1


                End If
            End If
        End If
        ErrLogSub(GetSub.Name, GetSub.Line())

    End Sub

    ''' <summary>
    ''' The Save button calls saveData with the argument 0.
    ''' </summary>
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        saveData(0)
        ErrLogSub(GetSub.Name, GetSub.Line())
    End Sub
End Class
