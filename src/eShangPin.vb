''' <summary>
''' Products and stock (货品 管理), opened by SPAdmin: the ShangPin table through DGVSQL, as fDanWei
''' does for souHuaDanWei.
''' </summary>
Public Class eShangPin
    Private ActType, SouKeyName As String
    Private SubActOn As Integer
    Private myDGVSQL As New DGVSQL

    Private Sub eShangPin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Css(Me)
        If www2local Then
            Save.Visible = False
            Add.Visible = False
        End If
        soshow()

        Call CopyOKSub(Me, title, "个体版√", "allselest")
        Call CopyOKSub(Me, title, "企业版√", "PageSizeT,GoToExcel")
    End Sub
    Private Sub eShangPin_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Box1.Width = Me.Width - 30
        Box1.Height = Me.Height - DGV.Top - 50
        DGV.Width = Box1.Width - 30
        DGV.Height = Box1.Height - 80
    End Sub
    Private Sub soshow(Optional ByVal SPAct As String = "")
        Dim SouKey, wherestr, orderstr, ShowText, ValV, TiaoMaSetName, n As String
        ActType = SPAct
        SouKey = Trim(SouKeyT.Text)
        ' The XianMu columns named in se.dat (XianMuSub) follow the fixed ones; Save_Click uses
        ' the same list.
        SouKeyName = "ShangPinName,ShangPinNamePY,ShangPinTiaoMa,ClassName,ShangPinKuCun,ChengBenJia,DanJia,DanJiaB,DanJiaC,DanJiaD,souHuaDanWei" & XianMuSQl
        ShowText = "货品名称,拼音,条码,类别,库存,进价,价格1,价格2,价格3,价格4,货源" & XMuNAll2
        ValV = ",,,,0,0,0,0,0,0"
        orderstr = " order by ShangPinName,ShangPinID desc "

        wherestr = ""
        If SPAct = "add" Then
            n = "添加货品："
        ElseIf Len(SouKey) > 0 Then
            ' Name, pinyin initials or the barcode column the note form searches (setup2
            ' TiaoMaSetName).
            TiaoMaSetName = EditIniFile.ReadIni(seINIFile, "setup2", "TiaoMaSetName", "shangpintiaoma")
            wherestr = " where ShangPinID in (" & ShangPinSQL("select ShangPinID from ShangPin where ShangPinName like ? or ShangPinNamePY like ? or " & TiaoMaSetName & " like ?", "%" & SouKey & "%", "%" & SouKey & "%", "%" & SouKey & "%") & "0) "
            n = "查找关于：" & SouKey
        Else
            n = "所有货品："
        End If

        SubActOn = 1
        idAllV.Text = "记录数 " & myDGVSQL.Show(DGV, PageT, PageSizeT, "ShangPin", "ShangPinID", wherestr, orderstr, SouKeyName, ShowText, SPAct, ValV)
        SubActOn = 0
        Box1.Text = n
    End Sub
    ''' <summary>
    ''' Runs sql with its ? markers bound to ParamV in order, on a connection of its own as
    ''' myrs.execute does; returns the ShangPinID of each row read, each followed by a comma.
    ''' </summary>
    Private Function ShangPinSQL(ByVal sql As String, ByVal ParamArray ParamV() As Object) As String
        Dim ids As String = ""
        Using Conn3 As New OleDb.OleDbConnection(ConnStr2)
            Conn3.Open()
            Using cmd As New OleDb.OleDbCommand(sql, Conn3)
                For i As Integer = 0 To UBound(ParamV)
                    cmd.Parameters.AddWithValue("@p" & i, ParamV(i))
                Next
                Using rs = cmd.ExecuteReader()
                    While rs.Read()
                        ids = ids & rs("ShangPinID") & ","
                    End While
                End Using
            End Using
        End Using
        Return ids
    End Function
    Private Sub so_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles so.Click
        soshow()
    End Sub
    Private Sub SouKeyT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SouKeyT.TextChanged
        soshow()
    End Sub
    Private Sub Add_ClickSub(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add.Click
        Call soshow("add")
    End Sub
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        If MessageBox.Show("警告：正准备【保存选中】的对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            For Idnum As Integer = 0 To DGV.Rows.Count - 1
                If DGV.Rows(Idnum).Cells("selectid").Value Then
                    myDGVSQL.Save(DGV, "ShangPin", "ShangPinID", Idnum, SouKeyName)
                End If
            Next
        End If
        soshow()
    End Sub
    Private Sub delselest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delselest.Click
        If MessageBox.Show("警告：正准备【删除选中】的对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            For Idnum As Integer = 0 To DGV.Rows.Count - 1
                ' Rows never saved have no id in Tag and are skipped.
                If DGV.Rows(Idnum).Cells("selectid").Value And Num(DGV.Rows(Idnum).Tag) > 0 Then
                    ShangPinSQL("Delete from ShangPin where ShangPinID=?", Num(DGV.Rows(Idnum).Tag))
                End If
            Next
            soshow()
        End If
    End Sub
    Private Sub allselest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles allselest.Click
        SubActOn = 1
        Call AllSelestSub(sender, DGV)
        SubActOn = 0
    End Sub
    ''' <summary>
    ''' An edited row is ticked for saving, and an edited name refills its pinyin initials. Fills
    ''' by soshow, select-all and DGVSQL (State) are left alone, and so is the tick box itself.
    ''' </summary>
    Private Sub DGV_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellValueChanged
        Dim nI As Integer = e.RowIndex
        If nI > -1 And e.ColumnIndex > 1 And SubActOn = 0 And Not myDGVSQL.State Then
            DGV.Rows(nI).Cells("selectid").Value = True
            If e.ColumnIndex = 2 Then DGV.Rows(nI).Cells("ShangPinNamePYV").Value = ZhuanPinYin.HanZiShouPinYin(DGV.Rows(nI).Cells(2).Value)
        End If
    End Sub
    Private Sub PageSizeT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageSizeT.SelectedIndexChanged
        Call soshow()
    End Sub
    Private Sub PageT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageT.SelectedIndexChanged
        Call soshow()
    End Sub
    Private Sub GoToExcel_Click(sender As Object, e As EventArgs) Handles GoToExcel.Click
        Call DataToExcel.DataToExl(DGV, " 货品 " & PageT.Text & "页")
    End Sub
End Class
