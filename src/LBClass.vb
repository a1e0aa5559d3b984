''' <summary>
''' Maintains product categories stored in ShangPinClass: it adds a named category, shows the
''' categories in the paged grid DGV, saves edited names and deletes checked rows. Each action that
''' changes data ends by calling soshow, which reloads the grid. While soshow or select-all is
''' filling the grid, SubActOn is 1, so DGV_CellValueChanged leaves rows unchecked. After that, a
''' user edit ticks the row's selectid box, which is what Save_Click and delselest_Click look for.
''' When a category is renamed, any ShangPin rows still carrying the old name are given the new one.
''' </summary>
Public Class LBClass
    Dim SubActOn As Integer ' 用于标记 保存选中 子函数，放在BUG发生，不会修改数据库
    Private Sub LBClass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim myf As Object

        myf = Me
        Css(myf)

        Call soshow()
    End Sub
    Private Sub Add_ClickSub(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add.Click
        Dim myrs As New myrs, myname As String, slq As String, jsonst As String, MaxIdv As Object
        myname$ = Trim(ClassNameT.Text)

        If Len(myname$) = 0 Then Exit Sub
        ' Doubling single quotes keeps a name such as O'Hara inside the SQL literal; getdata1 gets
        ' the name unchanged.
        Dim sqlname$ = Replace(myname$, "'", "''")
        slq = "select ClassID,ClassName from ShangPinClass where ClassName='" & sqlname$ & "'"
        jsonst = getdata1("splb", "qb", 100, "", "splb", myname$, "", "", "", "")

        myrs.open(slq, jsonst, "", 1, 1)


        ' EOF means no category has exactly this name, so a new ClassID from MaxIdAdd is inserted;
        ' otherwise nothing is written.
        If myrs.EOF Then
            MaxIdv = MaxIdAdd("ShangPinClass", "ClassID")

            slq = "insert into ShangPinClass (ClassID,ClassName) values  (" & MaxIdv & ",'" & sqlname$ & "')"
            Conexe(slq)
            msg("操作 成功 ！", Nothing)
            Call soshow()
            ClassNameT.Text = ""
        Else
            msg("可能已经有了", Nothing)
        End If

        myrs.close("")
    End Sub


    Private Sub soshow(Optional ByVal SPAct$ = "")
        ' Set while the grid is being refilled so the resulting value changes do not tick selectid
        ' boxes.
        SubActOn = 1


        Dim sql As String, zf As String, zf2 As String, fg As String, selval$
        sql = " order by ClassName desc "
        zf = "ClassName"
        zf2 = "类别名称"
        fg = ","
        selval = "所有"


        Dim eeg As DGVSQL
        eeg = New DGVSQL
        idAllV.Text = eeg.Show(Me.DGV, Me.PageT, Me.PageSizeT, "ShangPinClass", "ClassID", "", sql, zf, zf2, SPAct, fg, "", "")

        SubActOn = 0

    End Sub

    Private Sub allselest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles allselest.Click
        SubActOn = 1
        AllSelestSub(sender, Me.DGV)
        SubActOn = 0
    End Sub

    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        ' 保存选中
        If MessageBox.Show("警告：正准备【保存选中】的对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then

            Dim i As Integer, Nval As String, Nval2 As String, slq As String, ShangPinid As Short, wheres$, MyField$
            wheres$ = ""


            MyField = "ClassName"
            For i = 0 To Me.DGV.Rows.Count - 1
                If DGV.Rows.Item(i).Cells("selectid").Value Then


                    ' The row Tag holds the ClassID, and cell 2 holds the edited name.
                    ShangPinid = Me.DGV.Rows.Item(i).Tag
                    Nval = Me.DGV.Rows.Item(i).Cells(2).Value

                    ' The stored name is read before DGVSQL.Save overwrites it, because the
                    ' ShangPin update below matches on that old name.
                    Nval2 = Conexe("select ClassName from ShangPinClass where ClassID=" & ShangPinid)
                    bug(Nval2)
                    Dim MySaveDGV As New DGVSQL
                    MySaveDGV.Save(Me.DGV, "ShangPinClass", "ClassID", i, MyField, "", 1)

                    bug("DGVSQL.Save " & ShangPinid)
                    ' For example, renaming Tea to Green Tea moves every ShangPin row with
                    ' ClassName Tea over to Green Tea.
                    slq = "update ShangPin set ClassName = '" & Replace(Nval, "'", "''") & "' where ClassName='" & Replace(Nval2, "'", "''") & "'"
                    Conexe(slq)
                End If


            Next

        End If

        Call soshow()

    End Sub


    Private Sub delselest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delselest.Click
        Dim i As Integer, ApId As Short, codes As Array, Str1 As String, slq$
        Str1 = ""
        ' Builds a list such as "3,7," from checked rows with Tag ids above 0.
        For i = 0 To Me.DGV.Rows.Count - 1
            If DGV.Rows.Item(i).Cells("selectid").Value Then
                ApId = Me.DGV.Rows.Item(i).Tag
                If ApId > 0 Then
                    Str1 = Str1 & ApId & ","
                End If
            End If
        Next


        ' Cancelling here exits before any delete, so the list built above is simply discarded.
        If MessageBox.Show("警告：正准备【删除选中】的对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
        Else
            Exit Sub
        End If

        codes = Split(Str1, ",")
        Dim pid


        For Each pid In codes
            slq = "Delete from ShangPinClass where ClassID=" & pid


            ' Split on the trailing comma leaves an empty last element, which this check skips.
            If Len(pid) > 0 Then
                Conexe(slq)
                bug(slq)
            End If


        Next

        Call soshow()

    End Sub

    Private Sub DGV_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellValueChanged
        Dim RowA As Short = e.RowIndex, ColumnA As Short = e.ColumnIndex
        ' A user edit outside column 0 ticks that row so that Save_Click will include it; edits
        ' made during refills are ignored through SubActOn.
        If RowA > -1 And ColumnA > 0 And SubActOn = 0 Then Me.DGV.Rows.Item(RowA).Cells("selectid").Value = True
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub
End Class
