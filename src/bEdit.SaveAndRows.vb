' Saves a goods slip. It first writes the header row in HuaDanBiao, then the content, product data
' and stock calls for each line, then the cost total, and finally opens the report or a new edit
' form. It also builds the text boxes and check boxes of the slip grid and wires the handlers that
' run product search and recalculation. Row state is shared through controls named with a row
' suffix, such as SPKey_n, ShuLiang_n and XuHaoV_n, and through form fields like EditID, ActEdit,
' HuaType and DanHangShu. The Tag set on SPKey and ShuLiang boxes when a row is built keeps the
' text it was created with, and saveData reads it to tell which rows held a product before
' editing.
Imports System.Management
Imports System.Web

Partial Public Class bEdit
    Inherits System.Windows.Forms.Form

    Private Sub saveData(ByVal subToVar As Integer)
        ' Any failing step is skipped and saving carries on, so a half-written slip is possible
        ' when the database or a control call fails.
        On Error Resume Next
        msgshow.Text = "保存数据中..."
        msgshow.Visible = True
        Me.GroupBox3.Visible = False
        Me.Refresh()
        Dim PrintStatus As Integer, TsType As String
        Dim ChengBenJia As Single, ChengBenJiaHeJi As Single, HuaDanHao As String
        Dim newid As Integer
        Dim ShangPinNameAll As String = ""
        Dim sqlvar As String, sqlstring As String, rs As myrs, XuHaoV As String, ShangPinNamev As String
        ' Each non-empty product name is followed by ※, so names "A" and "B" give "A※B※", and an
        ' all-empty slip gives "".
        For iND = 1 To DanHangShu
            ShangPinNamev = GetToObj("SPKey_" & iND, "")
            If Len(ShangPinNamev) > 0 Then '货品名称 取得所有名称
                ShangPinNameAll &= ShangPinNamev & "※"
            End If
        Next
        rs = New myrs
        sqlvar = "select * from HuaDanBiao where id =" & EditID
        HuaDanHao = HuaDanHaoT.Text
        ' Editing opens the existing header row; otherwise a new id is reserved and a row is
        ' added, with the id set by hand except when DataTpye is "AccEss".
        If ActEdit And Len(EditID) > 0 Then
            XuHaoV = json.getdata1("hdb", "qb", 1, "", "id", EditID, "", "", "", "")
            rs.open3(sqlvar, "HuaDanBiao", "id", EditID)
        Else
            newid = MaxIdAdd("HuaDanBiao", "id")
            rs.open3(sqlvar, "HuaDanBiao", "", 0)
            rs.addnew()
            If DataTpye <> "AccEss" Then rs.s("id", newid)
            While Not checkHuaDanHao(HuaType, HuaDanHao) ' 保存之前检查货单号是否存在 如果存在自动加1
                ' A non-empty, numeric slip number is incremented while sessShdsk is not "lock";
                ' any other taken number is replaced by the next automatic number.
                If Len(Trim(HuaDanHao)) > 0 And isNum(HuaDanHao) And Not (sessShdsk = "lock") Then
                    ' Incrementing keeps the zero padding: "0099" becomes the number 100, whose
                    ' text "100" is one character short, so one "0" is put back to give "0100".
                    Dim Len1, dstr
                    Len1 = Len(HuaDanHao)
                    HuaDanHao = HuaDanHao + 1
                    For kn = 1 To Len1 - Len(HuaDanHao)
                        dstr = HuaDanHao
                        HuaDanHao = "0" & dstr
                    Next
                Else
                    HuaDanHao = AutoHuaDanHao(HuaType, 1)
                End If
            End While
            ' saveDanWeiData files the payment under the number in the box.
            HuaDanHaoT.Text = HuaDanHao
        End If
        rs.s("ShangPinNameAll", ShangPinNameAll)
        ' ChengBenJiaHeJi is still 0 here; the real total is written by the update after the row
        ' loop.
        rs.s("ChengBenJiaHeJi", Num(ChengBenJiaHeJi)) '成本价和计算时赋值
        rs.s("HuaDanHao", HuaDanHao) '货单号
        rs.s("songHuaDate", songHuaDateT.Text)
        rs.s("souHuaDanWei", souHuaDanWeiT.Text)
        rs.s("souHuaDiZi", souHuaDiZiT.Text)
        rs.s("souHuaRen", souHuaRenT.Text)
        rs.s("souHuaTel", souHuaTelT.Text)
        rs.s("zhiDan", zhiDanT.Text) '制单人
        rs.s("songHuaRen", songHuaRenT.Text) '送货人
        rs.s("KeFuTel", KeFuTelT.Text) '客服
        rs.s("huatype", HuaType)
        rs.s("huadanhao2", huadanhao2T.Text)
        rs.s("YiFuKuan", Num(YiFuKuanT.Text))
        rs.s("HeJiJinE", Num(HeJiJinET.Text))
        rs.s("HeJiDaXie", HeJiDaXieT.Text)
        ' Only a new slip records the earlier debt, so editing leaves the stored YuQianKuanOld as
        ' it was first saved.
        If Not ActEdit Then rs.s("YuQianKuanOld", Num(YuQianKuanOldT.Text))
        rs.update()
        ' From here EditID points at the new header, so the content rows and the cost update below
        ' attach to it.
        If Not ActEdit Then EditID = newid
        rs.close("")
        rs = Nothing
        For i = 1 To DanHangShu
            ShangPinNamev = GetToObj("SPKey_" & i, "") '货品名称
            TsType = GetToObj("SPKey_" & i, "tag")
            ChengBenJia = 0
            If ActEdit Then
                ' When editing, the XuHaoV tag holds the id of the row's existing DanNeiRong
                ' record; a numeric value becomes PrintStatus and is used as that id.
                XuHaoV = GetToObj("XuHaoV_" & i, "tag")
                If Not IsNumeric(XuHaoV) Then
                    XuHaoV = 0
                Else
                    PrintStatus = XuHaoV
                End If
                ' A non-empty tag means the row held a product when the form was loaded, so
                ' ShangPinKuCunSub is called with 0 for it before any re-save calls it with 1.
                If Len(TsType) > 0 Then
                    ShangPinKuCunSub(i, 0, HuaType)
                    '更新处理
                    If PrintStatus > 0 And Len(ShangPinNamev) = 0 Then
                        sqlstring = "Delete from DanNeiRong where DanNeiRongID=" & PrintStatus : Conexe(sqlstring)
                    End If
                End If
                If Len(ShangPinNamev) > 0 Then
                    saveDanNeiRong(PrintStatus, EditID, i)
                    saveShangPinData(i, HuaType)
                    ShangPinKuCunSub(i, 1, HuaType)
                    ChengBenJia = getChengBenJia(ShangPinNamev) '成本价和计算时赋值
                End If '货品名称
            Else
                If Len(ShangPinNamev) > 0 Then
                    ' On a new slip PrintStatus is still its default 0 when passed to
                    ' saveDanNeiRong.
                    saveDanNeiRong(PrintStatus, EditID, i)
                    saveShangPinData(i, HuaType)
                    ShangPinKuCunSub(i, 1, HuaType)
                    ChengBenJia = getChengBenJia(ShangPinNamev) '成本价和计算时赋值
                End If
            End If
            ' Rows without a product add 0 to the cost total, which is cost price times quantity.
            ChengBenJiaHeJi += ChengBenJia * Num(GetToObj("ShuLiang_" & i))
        Next

        ' With rows costing 2.5 × 4 and 3 × 2, the stored total is 16.
        Conexe("update HuaDanBiao set ChengBenJiaHeJi=" & ChengBenJiaHeJi & "  where id =" & EditID)

        saveDanWeiData()
        rs = Nothing
        ' ActEdit is cleared before PostTo, so every follow-up form receives ActEdit=False along
        ' with the saved EditID.
        ActEdit = False
        Me.Visible = False
        ' 1 opens the report with AutoPrint set, 2 opens a new bEdit, and any other value opens
        ' the report without printing.
        If subToVar = 1 Then
            AutoPrint = True
            PostTo("RepShow", "ActEdit=" & ActEdit & "&HuaType=" & HuaType & "&EditID=" & EditID)
            showMidfrm(New RepShow, "货单 已保存 打印中", "")
        ElseIf subToVar = 2 Then
            PostTo("bEdit", "ActEdit=" & ActEdit & "&HuaType=" & HuaType & "&EditID=" & EditID)
            showMidfrm(New bEdit, Me.Text, "")
        Else
            PostTo("RepShow", "ActEdit=" & ActEdit & "&HuaType=" & HuaType & "&EditID=" & EditID)
            showMidfrm(New RepShow, "货单 已保存", "")
        End If
        Me.Close()
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub addTextBox(ByVal ObjV As Object, ByVal NameV As String, ByVal StrV As String, ByVal FontV As String, ByVal FontSV As Integer, ByVal WidthV As Integer)
        Dim SoPactBorderSize As Integer
        Dim SoPactSo As New System.Windows.Forms.TextBox
        SoPactBorderSize = 4
        SoPactSo.BorderStyle = System.Windows.Forms.BorderStyle.None
        SoPactSo.BackColor = System.Drawing.Color.LightYellow
        SoPactSo.Margin = New System.Windows.Forms.Padding(SoPactBorderSize, SoPactBorderSize, SoPactBorderSize, SoPactBorderSize)
        SoPactSo.Dock = System.Windows.Forms.DockStyle.Fill
        ' The box is narrowed by both side margins: WidthV 100 with pxShu3 1 gives 100 − 8 = 92.
        SoPactSo.Width = (WidthV * pxShu3) - (SoPactBorderSize * 2)
        SoPactSo.Name = NameV
        SoPactSo.Text = StrV
        ' The starting text is kept in Tag only for product and quantity boxes; saveData reads the
        ' product Tag to spot rows that were filled on load.
        If InStr(NameV, "SPKey") > 0 Or InStr(NameV, "ShuLiang") > 0 Then
            SoPactSo.Tag = StrV
        End If
        SoPactSo.Font = New System.Drawing.Font(FontV, FontSV, System.Drawing.FontStyle.Regular)
        SoPactSo.Visible = True
        ' All three handlers are attached to every box, and each checks the name itself, so
        ' non-product boxes still reach the KeyUp recalculation.
        AddHandler SoPactSo.GotFocus, AddressOf SPKeys_GotFocus
        AddHandler SoPactSo.KeyUp, AddressOf SPKeys_KeyUp
        AddHandler SoPactSo.DoubleClick, AddressOf SPKeys_DoubleClick
        ObjV.Controls.Add(SoPactSo)
        If InStr(NameV, "SPKey") > 0 Then
            title.SetToolTip(SoPactSo, "输入关键字 自动搜索显示 如 货品 输入 hp")
        End If
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub SPKeys_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If InStr(sender.Name, "SPKey") > 0 Then
            Dim objname, objText, ob As String
            objname = sender.Name
            objText = sender.Text
            ' "SPKey_3" gives the row number "3".
            ob = Replace(objname, "SPKey_", "")
            ' Only the first row opens the list through SoDListClick when it gets focus.
            Select Case ob
                Case "1"
                    SoDListClick(1)
            End Select
        End If
    End Sub
    Private Sub SPKeys_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        If InStr(sender.Name, "SPKey") > 0 Then
            Dim objname, objText, ob As String
            objname = sender.Name
            objText = sender.Text
            ob = Replace(objname, "SPKey_", "")
            ' The search runs again on every key release with the box's current text.
            SoShangPinShow(sender, objText, ob)
            ' Enter with snkeyYes023 set picks from the open list when there is text; otherwise it
            ' tabs twice, or for DanTableStyle "1" goes to the quantity box of the same row.
            If e.KeyCode = System.Windows.Forms.Keys.Enter And snkeyYes023 Then
                If Len(objText) > 0 And SoPBox.Visible = True Then
                    SoPListClick(ob) '回车调用
                ElseIf DanTableStyle <> "1" Then
                    SendKeys.Send("{TAB}")
                    SendKeys.Send("{TAB}")
                ElseIf DanTableStyle = "1" Then '上下回车框
                    GetToObj("ShuLiang_" & ob, "fs")
                End If
            ElseIf (e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Down) And SoPBox.Visible = True And snkeyYes023 Then  '适用上下键选择
                Me.SoPList.Focus()
            End If
            ' Typing in the first row also reruns QianKuanSub before the totals.
            If sender.Name = "SPKey_1" Then
                QianKuanSub()
            End If
            JiSuanSub()
        Else
            ' Keys in any other box close the search list and recalculate, so quantity and price
            ' edits update totals as they are typed.
            SoPBox.Visible = False
            JiSuanSub()
        End If
    End Sub
    Private Sub SPKeys_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If InStr(sender.Name, "SPKey") > 0 Then
            Dim objname, objText, ob As String
            objname = sender.Name
            objText = sender.Text
            ob = Replace(objname, "SPKey_", "")
            ' Double-click reopens the search for the row with its current text but does not
            ' recalculate.
            SoShangPinShow(sender, objText, ob)
        End If
    End Sub
    Private Sub addCheckBox(ByVal ObjV As Object, ByVal NameV As String, ByVal WidthV As Integer)
        Dim SoPactSo As New System.Windows.Forms.CheckBox
        SoPactSo.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        SoPactSo.Dock = System.Windows.Forms.DockStyle.Fill
        ' Unlike text boxes, check boxes take the full WidthV × pxShu3 with no margin deducted, at
        ' a fixed height of 20.
        SoPactSo.Width = (WidthV * pxShu3)
        SoPactSo.Height = 20
        SoPactSo.Name = NameV
        SoPactSo.Visible = True
        SoPactSo.FlatStyle = FlatStyle.Flat
        SoPactSo.FlatAppearance.BorderSize = 0
        SoPactSo.BackgroundImage = My.Resources.bor4bg
        SoPactSo.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        SoPactSo.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)

        ObjV.Controls.Add(SoPactSo)
        ' A PuTongJi box marks a row whose values are entered freely rather than computed.
        If InStr(NameV, "PuTongJi") > 0 Then
            title.SetToolTip(SoPactSo, "【此行自由输入】打勾后此行计算自由输入 不受计算公式约束")
        End If
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    Private Sub JiSuan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JiSuan.Click
        ' Manual recalculation runs the same JiSuanSub that key releases trigger.
        JiSuanSub()
    End Sub
End Class
