' Recalculates every row of an order grid, where each row is a set of controls on the Table
' container named with a suffix such as "_3". For each row it derives the quantity from that row's
' XianMu columns, writes the line total, and then fills the header total, paid and balance boxes.
' All reads go through GetToObj, which turns non-numeric text in calculation columns into 0. All
' writes go through EditToObj. saveDanNeiRong stores one row in the DanNeiRong table, taking the
' ShuLiang and ZongE that JiSuanSub last wrote into the controls.
Partial Public Class bEdit
    Inherits System.Windows.Forms.Form

#Region "计算栏目的数量 和 价格 总额 欠款 及 栏目是否存在 "
    ''' <summary>
    ''' Works through rows 1 to main.DanHangShu and sums the row totals into HeJiJinE. The empty
    ''' Catch discards any exception, so a failure part way through leaves earlier rows updated but
    ''' the header boxes unchanged.
    ''' </summary>
    Private Sub JiSuanSub()
        Dim DanJia As String
        Dim HeJiJinE As Single
        Try
            Dim TRcou As Integer
            Dim MaxTRcou As Integer = main.DanHangShu ' TRcounts
            Dim BB, CC, DD, EE As Double '数量
            Dim i As Single
            Dim ObjID As String
            Dim ObjDanWei As String

            For TRcou = 1 To MaxTRcou
                ObjID = GetToObj("SPKey_" & TRcou)
                ObjDanWei = GetToObj("ShuLiang_" & TRcou)
                DanJia = GetToObj("DanJia_" & TRcou)

                If HuaType = 1 And ActEdit = False Then
                    '如果是从 采购单 导入的 单子 需要手动生成 单价
                    i = GetToObj("ChengBenJia_" & TRcou)
                    ' Imported rows with a cost and no price take price = cost × XiaoShouBeiShu, e.g.
                    ' 12.5 × 1.2 = 15.
                    If main.Num(DanJia) = 0 And i > 0 Then
                        DanJia = i * XiaoShouBeiShu
                        EditToObj("DanJia_" & TRcou, DanJia)
                    End If
                End If

                'XianMuID 
                If main.DanTableStyle = "4" Then
                    BB = GetToObj("XianMu2_" & TRcou)
                    CC = GetToObj("XianMu3_" & TRcou)
                ElseIf main.DanTableStyle = "6" Or main.DanTableStyle = "62" Then
                    BB = GetToObj("XianMu3_" & TRcou)
                    CC = GetToObj("XianMu4_" & TRcou)
                ElseIf main.DanTableStyle = "3" Then
                    BB = GetToObj("XianMu1_" & TRcou)
                    CC = GetToObj("XianMu2_" & TRcou)
                    DD = GetToObj("XianMu3_" & TRcou)
                ElseIf main.DanTableStyle = "7" Or main.DanTableStyle = "5" Then
                    BB = GetToObj("XianMu2_" & TRcou)
                    CC = GetToObj("XianMu3_" & TRcou)
                    DD = GetToObj("XianMu4_" & TRcou)
                    If main.DanTableStyle = "5" Then EE = GetToObj("XianMu5_" & TRcou)
                ElseIf main.DanTableStyle = "8" Then
                    BB = GetToObj("XianMu3_" & TRcou)
                    CC = GetToObj("XianMu4_" & TRcou)
                    DD = GetToObj("XianMu5_" & TRcou)
                End If
                If Not IsNumeric(BB) Then BB = 0
                If Not IsNumeric(CC) Then CC = 0
                If Not IsNumeric(DD) Then DD = 0
                If Not IsNumeric(EE) Then EE = 0
                ' Picks the quantity by table style. Styles "4" and "6" multiply two factors (3 ×
                ' 2.5 = 7.5), "62" subtracts them (10 − 4 = 6), "3", "7" and "8" multiply three,
                ' and "5" multiplies four. Any other style keeps the ShuLiang text as it was
                ' typed.
                If main.DanTableStyle = "4" Then
                    ObjDanWei = BB * CC
                ElseIf main.DanTableStyle = "6" Then
                    ObjDanWei = BB * CC
                ElseIf main.DanTableStyle = "62" Then
                    ObjDanWei = BB - CC
                ElseIf main.DanTableStyle = "3" Or main.DanTableStyle = "7" Or main.DanTableStyle = "8" Then
                    ObjDanWei = BB * CC * DD
                ElseIf main.DanTableStyle = "5" Then
                    ObjDanWei = BB * CC * DD * EE
                End If

                Dim QdJs As String
                Dim MMM As String
                ' Evaluates the user formula in ShuLiangJS. Each XianMuN token is replaced by that
                ' row's numeric value, and main.YunSuanStr computes the result; a non-numeric
                ' result leaves the quantity unchanged.
                If main.DanTableStyle = "88" And main.snkeyYes356 = True Then
                    QdJs = ""
                    MMM = ""
                    If Len(ShuLiangJS) > 2 Then
                        QdJs = ShuLiangJS
                        ' XianMu10 is renamed before splitting. Otherwise replacing the "XianMu1"
                        ' token would also rewrite the first part of "XianMu10" and leave a stray
                        ' "0" after the value.
                        QdJs = Replace(QdJs, "XianMu10", "XianMu拾")
                        Dim sArr As Object
                        sArr = Split(QdJs, "XianMu")
                        Dim jj As Object
                        For Each jj In sArr
                            If Len(Trim(jj)) > 0 Then
                                Dim TextN, TextS As String
                                If jj = "拾" Then
                                    TextN = "XianMu10"
                                Else
                                    TextN = "XianMu" & Trim(main.inNum(jj))
                                End If
                                ' If a referenced column is missing, OK stops substitution for
                                ' this row and Cancel carries on; in that case GetToObj shows its
                                ' own prompt for the same name.
                                If isObjExists(TextN & "_" & TRcou) = False Then
                                    If MessageBox.Show("【自定计算公式】" & " 引发错误, 没有找到此栏目 控件名: " & TextN & "_" & TRcou & " 当前焦点: " & ActiveControl.Name & " 。是否忽略中止退出", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                                        Exit For
                                    End If
                                End If
                                TextS = Trim(GetToObj(TextN & "_" & TRcou))
                                Dim num As Double
                                If Len(TextS) > 0 Then
                                    If main.isNum(TextS) = True Then
                                        num = CDec(TextS)
                                    Else
                                        num = 0
                                    End If
                                Else
                                    num = 0
                                End If
                                If jj = "拾" Then
                                    ' Replace changes every occurrence at once, so a column used
                                    ' twice is substituted on its first fragment and later
                                    ' fragments find nothing left to replace.
                                    QdJs = Replace(QdJs, "XianMu拾", num)
                                Else
                                    QdJs = Replace(QdJs, TextN, num)
                                End If
                            End If
                        Next
                    End If
                    MMM = main.YunSuanStr(QdJs)
                    If main.isNum(MMM) = True Then ObjDanWei = MMM
                End If

                ' For any style other than "1", the quantity is divided by the optional
                ' DanWeiJiShu value from the ini file's setup2 section (7.5 / 2.5 = 3). A checked
                ' PuTongJi box for the row overrides all of this with the ShuLiang text as
                ' currently displayed.
                If Not main.DanTableStyle = "1" And main.snkeyYes356 = True Then
                    Dim PTJ As Object = EditIniFile.ReadIni(main.IniUrl, "setup2", "DanWeiJiShu", "")
                    If Len(PTJ) > 0 And IsNumeric(PTJ) = True And PTJ <> "0" Then ObjDanWei /= PTJ
                    If GetToObj("PuTongJi_" & TRcou, "checked") = "1" Then ObjDanWei = GetToObj("ShuLiang_" & TRcou)
                End If

                EditToObj("ShuLiang_" & TRcou, ObjDanWei)

                Dim Zong As Single

                ' Rows with a product key, quantity and price get a total. Rows with no product
                ' key have their total, price and quantity cleared. Other rows are left as they
                ' are.
                If Len(ObjID) > 0 And Len(ObjDanWei) > 0 And Len(DanJia) > 0 Then
                    Dim DanWeiSL As Single
                    Dim DanJiaJE As Single

                    DanWeiSL = main.Num(ObjDanWei)

                    ' Imported rows are totalled at cost price i rather than the selling price
                    ' written to DanJia above.
                    If HuaType = 1 And ActEdit = False Then
                        DanJiaJE = main.Num(i)
                    Else
                        DanJiaJE = main.Num(DanJia)
                    End If

                    ' ZheKouStyle "1" treats XianMu8 as tenths, with blank or 0 meaning 10 (3 × 15
                    ' × 8 / 10 = 36). Style "2" adds XianMu8 as a flat amount (3 × 15 + 5 = 50). A
                    ' value over 10 shows a message and leaves the sub, so later rows and the
                    ' header totals are not recomputed.
                    If Len(ZheKouStyle) > 0 And main.snkeyYes356 = True Then '打折扣
                        Dim ZheKou As Object = GetToObj("XianMu8_" & TRcou)
                        If ZheKouStyle = "1" Then 'xianMu8
                            If Len(ZheKou) = 0 Or ZheKou = 0 Or Not IsNumeric(ZheKou) Then
                                ZheKou = 10
                            Else
                                If ZheKou > 10 Then main.msg("【打折扣】栏目 中输入数字不能超过10", Nothing) : Exit Sub
                            End If
                            Zong = DanWeiSL * DanJiaJE * ZheKou / 10
                        ElseIf ZheKouStyle = "2" Then
                            If Len(ZheKou) = 0 Or Not main.isNum(ZheKou) Then
                                ZheKou = 0
                            End If
                            Zong = DanWeiSL * DanJiaJE + ZheKou
                        End If
                    Else
                        Zong = DanWeiSL * DanJiaJE
                    End If

                    HeJiJinE += Zong
                    EditToObj("ZongE_" & TRcou, Zong)

                ElseIf Len(ObjID) = 0 Then

                    EditToObj("ZongE_" & TRcou, "")
                    EditToObj("DanJia_" & TRcou, "")
                    EditToObj("ShuLiang_" & TRcou, "")

                End If

            Next

            ' For a new document the paid amount defaults to the full total, unless YiFuKuanTo0 is
            ' "1". The balance is the previous balance plus this total, and QianKuanSub runs after
            ' it. If the old balance is not numeric, CDbl throws and both steps are skipped.
            HeJiJinET.Text = HeJiJinE
            If ActEdit = False Then
                If YiFuKuanTo0 = "1" Then
                    YiFuKuanT.Text = 0
                Else
                    YiFuKuanT.Text = HeJiJinE
                End If
            End If
            YuQianKuanT.Text = CDbl(YuQianKuanOldT.Text) + HeJiJinE '保存 计算欠款

            QianKuanSub()

            main.ErrLogSub(GetSub.Name, GetSub.Line)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "对象和栏目"
    ''' <summary>
    ''' 检查对象是否存在,不存在返回FALSE
    ''' </summary>
    Private Function isObjExists(ByVal TextN As String, Optional ByVal TypeVar As String = "") As Boolean
        ' Looks the name up in Table.Controls and reports False when it is absent or the lookup
        ' throws. The formula code uses it so it can check a column before GetToObj raises its
        ' prompt.
        Try
            Dim ctl As Object
            ctl = Table.Controls.Item(TextN)
            If ctl Is Nothing Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '返回共用control Table上的textbox.取数量 总额 单价 等公用变量
    Private Function GetToObj(ByVal TextN As String, Optional ByVal TypeVar As String = "") As String
        ' Returns the control's trimmed Text by default. TypeVar "tag" returns the Tag, "top" the
        ' Top position, "checked" "1" or "0", and "fs" focuses the control and returns an empty
        ' string. For a missing name, OK closes the form and Cancel writes every control's name
        ' into its Text for inspection; both return an empty string.
        Try
            GetToObj = ""
            If Len(TextN) = 0 Then Exit Function
            Dim ctl As Object, tXianMu As Boolean, tZheKou As Boolean
            Dim tXianMu3 As Boolean, tXianMu4 As Boolean, tXianMu5 As Boolean, tXianMu6 As Boolean, tXianMu7 As Boolean, tXianMu8 As Boolean

            ctl = Table.Controls.Item(TextN)

            If ctl Is Nothing Then
                If MessageBox.Show("没有此控件名: " & TextN & "  -  " & TypeVar & " 当前焦点: " & ActiveControl.Name & " 。按 [ 确定 ] 退出 , 按 [ 取消 ] 显示所有控件名", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                    Me.Close()
                    Exit Function
                Else
                    '显示所有控件名在 TEXT 里
                    For Each ctl In Me.Table.Controls
                        ctl.text = ctl.name
                    Next
                    Exit Function
                End If
            End If


            If TypeVar = "tag" Then
                GetToObj = Trim(ctl.Tag)
            ElseIf TypeVar = "top" Then
                GetToObj = ctl.top
            ElseIf TypeVar = "checked" Then
                If ctl.checked Then
                    GetToObj = 1
                Else
                    GetToObj = 0
                End If
                Exit Function
            ElseIf TypeVar = "fs" Then
                ctl.Focus()
                GetToObj = ""
                Exit Function
            Else
                GetToObj = Trim(ctl.Text)
            End If

            ' Reads of calculation columns return 0 when their text is not numeric, so callers can
            ' do arithmetic without conversion errors. ShuLiang, DanJia, ChengBenJia and ZongE
            ' always count; each style adds its own XianMu factors. Matching is by substring, so
            ' "XianMu1" also matches names such as "XianMu10_2".
            tXianMu = InStr(TextN, "ShuLiang") > 0 Or InStr(TextN, "DanJia") > 0 Or InStr(TextN, "ChengBenJia") > 0 Or InStr(TextN, "ZongE") > 0
            tXianMu4 = main.DanTableStyle = "4" And (InStr(TextN, "XianMu2") Or InStr(TextN, "XianMu3"))
            tXianMu6 = (main.DanTableStyle = "6" Or main.DanTableStyle = "62") And (InStr(TextN, "XianMu3") Or InStr(TextN, "XianMu4"))
            tXianMu3 = main.DanTableStyle = "3" And (InStr(TextN, "XianMu1") Or InStr(TextN, "XianMu2") Or InStr(TextN, "XianMu3"))
            tXianMu7 = main.DanTableStyle = "7" And (InStr(TextN, "XianMu2") Or InStr(TextN, "XianMu3") Or InStr(TextN, "XianMu4"))
            tXianMu8 = main.DanTableStyle = "8" And (InStr(TextN, "XianMu3") Or InStr(TextN, "XianMu4") Or InStr(TextN, "XianMu5"))
            tXianMu5 = main.DanTableStyle = "5" And (InStr(TextN, "XianMu2") Or InStr(TextN, "XianMu3") Or InStr(TextN, "XianMu4") Or InStr(TextN, "XianMu5"))

            ' ZheKouStyle must convert to a number here. Otherwise the Catch replaces the result
            ' with an empty string for every read that reaches this line.
            tZheKou = CLng(ZheKouStyle) And InStr(TextN, "XianMu8")

            If (tXianMu Or tXianMu4 Or tXianMu6 Or tXianMu3 Or tXianMu7 Or tXianMu8 Or tXianMu5 Or tZheKou) And IsNumeric(GetToObj) = False Then GetToObj = 0

        Catch ex As Exception
            GetToObj = ""
        End Try
    End Function

    ''' <summary>
    ''' Writes the Tag when TypeVar is "tag" and the Text otherwise. Numbers passed in arrive
    ''' already converted to String. A name that Table.Controls cannot find is skipped silently,
    ''' unlike GetToObj, which prompts.
    ''' </summary>
    Private Sub EditToObj(ByVal TextN As String, Optional ByVal TextStr As String = "", Optional ByVal TypeVar As String = "")
        Dim ctl As Object
        ctl = Table.Controls(TextN)
        If ctl Is Nothing Then
            Exit Sub
        End If
        If TypeVar = "tag" Then
            ctl.Tag = TextStr
        Else
            ctl.Text = TextStr
        End If
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Hides the SoPBox panel.
        SoPBox.Visible = False
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Hides the SoDBox panel.
        SoDBox.Visible = False
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    '保存单内容
    Private Sub saveDanNeiRong(ByVal subDanNeiRongID As Integer, ByVal subHuaDanID As Integer, ByVal TRcou As Integer)
        ' Because of On Error Resume Next, any failing field assignment is skipped and the
        ' remaining steps still run. A positive id updates the existing record. Otherwise a new id
        ' comes from main.MaxIdAdd, a record is added, and the id is set explicitly unless
        ' main.DataTpye is "AccEss".
        On Error Resume Next
        Dim TR As New myrs
        Dim ss As String
        ss = "select * from DanNeiRong where DanNeiRongID =" & subDanNeiRongID
        If subDanNeiRongID > 0 Then
            TR.open3(ss, "DanNeiRong", "DanNeiRongID", subDanNeiRongID)
        Else
            subDanNeiRongID = main.MaxIdAdd("DanNeiRong", "DanNeiRongID")
            TR.open3(ss, "DanNeiRong", "", 0)
            TR.addnew()
            If Not main.DataTpye = "AccEss" Then TR.s("DanNeiRongID", subDanNeiRongID)
        End If

        TR.s("HuaDanID", subHuaDanID)
        TR.s("ShangPinName", GetToObj("SPKey_" & TRcou))
        Dim XM As Object
        ' Copies each XianMu column listed in main.XMuAllS, skipping blank entries. A listed
        ' column that has no control on the form triggers GetToObj's prompt.
        For Each XM In main.XMuAllS
            '"XianMu1", "XianMu2" .. . "XianMu10" .. 
            If Len(XM) > 0 Then
                TR.s("XianMu" & XM, GetToObj("XianMu" & XM & "_" & TRcou))
            End If
        Next
        TR.s("ShuLiang", GetToObj("ShuLiang_" & TRcou))
        ' Imported rows store the cost price as DanJia, which matches the price JiSuanSub used for
        ' their line total.
        If HuaType = 1 And ActEdit = False Then
            TR.s("DanJia", GetToObj("ChengBenJia_" & TRcou))
        Else
            TR.s("DanJia", GetToObj("DanJia_" & TRcou))
        End If
        TR.s("ZongE", GetToObj("ZongE_" & TRcou))
        TR.s("BeiZhu", GetToObj("BeiZhu_" & TRcou))
        TR.update()
        TR.close()
        TR = Nothing
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

End Class
