''' <summary>
''' Shows order totals from HuaDanBiao as a bar chart built from Label controls. On load,
''' StartTiaoTu sets the pixel scale and the axis text, then startSub runs the query. startSub adds
''' up HeJiJinE per day, month, zhiDan and souHuaDanWei into the VarName store under the "HDListTu"
''' group, and keeps one list per grouping in the order values first appear. It then walks the list
''' picked by the grouping radio buttons and calls TiaoTuAdd once per bar. StartTiaoTu has to run
''' before TiaoTuAdd, because bar heights depend on ImgMaxHeight, ImgHeight and DanJinEDanWei, the
''' amount one grid step stands for.
''' </summary>
Public Class HDListTu
    ''' <summary>
    ''' Bars are ImgWidth0 pixels wide with JianGeWidth pixels between them. ImgMaxHeight is the
    ''' full bar height and ImgHeight is one tenth of it, which is one DanJinEDanWei step.
    ''' ShowPageSize caps both the rows read and the bars drawn.
    ''' </summary>
    Private ImgWidth0, ImgWidth1, JianGeWidth, PageWidth, ImgHeight, ImgMaxHeight, TuXian1, ShowPageSize, DanJinEDanWei As Integer
    ''' <summary>
    ''' One DataSet is reused by every query and is cleared at the start of startSub.
    ''' </summary>
    Dim HDListTuDS As New DataSet
    Private Sub HDListTu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Css(Me)
        CopyOKSub(Me, title, "个体版√", "ShowPageSizeS,HDLHuaTypeT")
        CopyOKSub(Me, title, "企业版√", "DanWeiT,zhiDanT,MonthT")

        ' The scale has to exist before startSub draws bars, since TiaoTuAdd reads ImgMaxHeight
        ' and ImgHeight.
        StartTiaoTu()
        startSub()

    End Sub

    Private Sub HDListTu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub
    Private Sub StartTiaoTu()
        ImgWidth0 = 20
        ImgWidth1 = 20
        JianGeWidth = 20
        PageWidth = 30

        ' Example: a GrTu height of 328 gives ImgMaxHeight 300 and ImgHeight 30, so a total of ten
        ' units fills the chart.
        ImgMaxHeight = GrTu.Height - 28
        ImgHeight = Int(ImgMaxHeight / 10)

        Dim tuvar1 As String
        Dim tuX As Integer
        tuX = 80
        tuvar1 = ""

        ' The baseline sits at ImgMaxHeight + 30, just above the bottom edge that TiaoTuAdd gives
        ' each bar at ImgMaxHeight + 34.
        LineShape1.Y1 = ImgMaxHeight + 30
        LineShape1.Y2 = ImgMaxHeight + 30
        LineShape1.BorderColor = TitleVFontColor2
        LineShape2.X1 = tuX
        LineShape2.X2 = tuX
        LineShape2.BorderColor = TitleVFontColor2

        ' Builds the scale text from the top down: with a unit of 100 the lines read 900, 800 and
        ' so on down to 100, with a dash line after each.
        For i1 = 9 To 1 Step -1
            tuvar1 = tuvar1 + CStr(i1 * DanJinEDanWei) & vbCrLf & "------" & vbCrLf
        Next
        TuShowShu.Text = tuvar1
        TuShowShu.ForeColor = TitleVFontColor2
        TuShowShu.Size = New Size(tuX - 10, ImgMaxHeight - ImgMaxHeight / 9)
        TuShowShu.Location = New Point(tuX - 65, 44)

        GrTuTitle.Text = ""
        GrTu.Text = ""

    End Sub
    Private Sub so_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles so.Click
        startSub()
    End Sub
    Private Sub startSub()
        ' Any failing statement is skipped and execution goes on, so a failed query or conversion
        ' leaves fewer or no bars instead of raising an error.
        On Error Resume Next

        Dim StartDateVar, OverDateVar, TiaoVar0Show As String
        Dim FaYeUdI, iHuaType, DanGeTiaoNum, RecID As Integer
        Dim SelectVar, HuaTypeVar, FoundStr, GetVarName, RecIDAll, TiaoVarSum As String
        Dim TiaoVar1, TiaoVar2, TiaoVar3, TiaoVar4 As String
        Dim TiaoVarRS1, tiao1 As Single
        Dim InfoRS As myrs
        Dim da As DataView

        ' Removes the bars and title labels from the previous run before new ones are added.
        GrTu.Controls.Clear()
        GrTuTitle.Controls.Clear()

        ' When no item is selected the value converts to 0, and a zero size becomes 200 rows.
        ShowPageSize = ShowPageSizeS.SelectedItem
        If Len(ShowPageSize) = 0 Or ShowPageSize = "0" _
                Or Not IsNumeric(ShowPageSize) Then ShowPageSize = 200

        StartDateVar = StartDateT.Text
        OverDateVar = OverDateT.Text
        FoundStr = ""
        HuaTypeVar = HDLHuaTypeT.Text

        SelectVar = " select top " & ShowPageSize & " ID,HuaType,souHuaDanWei,HuaDanHao,songHuaDate,HeJiJinE,YiFuKuan,ChengBenJiaHeJi,souHuaTel,souHuaRen,shangpinnameall,zhiDan "
        TiaoVar1 = " from HuaDanBiao "
        TiaoVar2 = " where HuaDanBiao.ID<>0 "
        If Len(iHuaType) = 0 Then
            TiaoVar4 = " order by HuaType,HuaDanBiao.songHuaDate asc "
        Else
            TiaoVar4 = " order by HuaDanBiao.songHuaDate asc "
        End If

        ' With both dates given, the filter is an inclusive range on the text column. The date
        ' pickers write yyyy-MM-dd, so text order matches date order. With only a start date, rows
        ' whose date contains that text are matched.
        If Len(StartDateVar) > 0 And Len(OverDateVar) > 0 Then
            TiaoVar2 = TiaoVar2 & " and songHuaDate >= '" & Replace(StartDateVar, "'", "''") & "' and songHuaDate <= '" & Replace(OverDateVar, "'", "''") & "' "
            FoundStr = FoundStr & StartDateVar & " 至 " & OverDateVar & " "
        Else
            If Len(StartDateVar) > 0 Then
                TiaoVar2 = TiaoVar2 & " and songHuaDate like '%" & Replace(StartDateVar, "'", "''") & "%' "
                FoundStr = FoundStr & " 日期 " & StartDateVar
            End If
        End If

        ' Sets iHuaType to 3 for all orders, 1 for purchase orders and 0 for sales orders, where a
        ' null type also counts as sales. Any other text adds no type filter and leaves iHuaType
        ' at 0. iHuaType becomes part of every store key below.
        If HuaTypeVar = "所有货单" Then
            TiaoVar2 = TiaoVar2 & " and HuaType<>'' "
            FoundStr = FoundStr & " 所有货单"
            iHuaType = 3
        ElseIf HuaTypeVar = "进货单" Then
            TiaoVar2 = TiaoVar2 & " and HuaType=1 "
            FoundStr = FoundStr & " 进货单"
            iHuaType = 1
        ElseIf HuaTypeVar = "出货单" Then
            TiaoVar2 = TiaoVar2 & " and (HuaType=0 or HuaType is null) "
            FoundStr = FoundStr & " 出货单"
            iHuaType = 0
        End If

        ' For the other database types, rows are also limited to those whose HeJiJinE is numeric.
        If DataTpye = "MsSql" Or DataTpye = "MySql" Then
            TiaoVar3 = SelectVar & TiaoVar1 & TiaoVar2 & " " & TiaoVar4
        Else
            TiaoVar3 = SelectVar & TiaoVar1 & TiaoVar2 & " and isnumeric(HeJiJinE) " & TiaoVar4
        End If

        HDListTuDS.Clear()
        ' The ClearALL call runs before accumulating. The first-seen branch in the loop also
        ' overwrites any earlier value for a key, so totals reflect only this query's rows.
        VarNameE("ClearALL", "YeS", "")

        GetVarName = "HDListTu"
        InfoRS = New myrs
        da = New DataView
        RecIDAll = ""

        ' The query fills HDListTuDS once, and the record set is then reopened over that dataset
        ' for the row loop.
        InfoRS.open2(TiaoVar3, HDListTuDS)
        InfoRS.close("")
        InfoRS.open("", HDListTuDS, "", 1, ShowPageSize)

        FaYeUdI = InfoRS.recordcount
        InfoRS.PageSize = ShowPageSize

        Dim souHuaDanWei As String
        Dim DanWeiTmp As String
        Dim DanWeiAll As String
        Dim RiQiVar As String
        Dim tiao0s As Single
        Dim zhiDanVar As String
        Dim zhiDanTmp As String
        Dim ZhongLeiTmp As String
        Dim YearV, MonthV As String
        DanWeiAll = ""
        ZhongLeiTmp = ""
        YearV = ""
        MonthV = ""
        zhiDanTmp = ""
        ' Stops at end of data or once jk passes ShowPageSize.
        For jk = 0 To FaYeUdI
            If InfoRS.eof Or Int(jk) > ShowPageSize Then Exit For

            RecID = Num(InfoRS.v("ID"))
            TiaoVarRS1 = Num(InfoRS.v("HeJiJinE"))
            souHuaDanWei = InfoRS.v("souHuaDanWei")
            RiQiVar = InfoRS.v("songHuaDate")
            zhiDanVar = InfoRS.v("zhiDan")

            '按每天合计
            If Len(RiQiVar) > 0 Then
                ' Key is the group value plus "_" and the selected order type. The first time a value is seen its
                ' stored total is overwritten; later rows add to it. The ◎…※ list keeps first-seen
                ' order, so day and month bars follow the date sort.
                DanWeiTmp = RiQiVar & "_" & iHuaType
                tiao0s = Num(VarName(DanWeiTmp, GetVarName))
                If InStr(ZhongLeiTmp, "◎" & RiQiVar & "※") = 0 And Len(RiQiVar) > 0 Then
                    ZhongLeiTmp = ZhongLeiTmp & "◎" & RiQiVar & "※"
                    VarNameE(DanWeiTmp, TiaoVarRS1, GetVarName)
                Else
                    tiao1 = tiao0s + TiaoVarRS1
                    VarNameE(DanWeiTmp, tiao1, GetVarName)
                End If
            End If

            '按年月合计
            YearV = Strings.Left(RiQiVar, 7)
            ' YearV is the first seven characters, the year-month part of a yyyy-MM-dd date, so
            ' all rows of one month share a key and a list entry.
            If Len(YearV) > 0 Then
                DanWeiTmp = YearV & "_" & iHuaType
                tiao0s = Num(VarName(DanWeiTmp, GetVarName))
                If InStr(MonthV, "◎" & YearV & "※") = 0 And Len(YearV) > 0 Then
                    MonthV = MonthV & "◎" & YearV & "※"
                    VarNameE(DanWeiTmp, TiaoVarRS1, GetVarName)
                Else
                    tiao1 = tiao0s + TiaoVarRS1
                    VarNameE(DanWeiTmp, tiao1, GetVarName)
                End If
            End If

            '按制单员 ,业务员
            If Len(zhiDanVar) > 0 Then
                ' Same first-seen-overwrite, later-add pattern, keyed by zhiDan.
                DanWeiTmp = zhiDanVar & "_" & iHuaType
                tiao0s = Num(VarName(DanWeiTmp, GetVarName))
                If InStr(zhiDanTmp, "◎" & zhiDanVar & "※") = 0 And Len(zhiDanVar) > 0 Then
                    zhiDanTmp = zhiDanTmp & "◎" & zhiDanVar & "※"
                    VarNameE(DanWeiTmp, TiaoVarRS1, GetVarName)
                Else
                    tiao1 = tiao0s + TiaoVarRS1
                    VarNameE(DanWeiTmp, tiao1, GetVarName)
                End If
            End If

            '按单位合计
            If Len(souHuaDanWei) > 0 Then
                ' Same pattern, keyed by souHuaDanWei.
                DanWeiTmp = souHuaDanWei & "_" & iHuaType
                tiao0s = Num(VarName(DanWeiTmp, GetVarName))
                If InStr(DanWeiAll, "◎" & souHuaDanWei & "※") = 0 And Len(souHuaDanWei) > 0 Then
                    DanWeiAll = DanWeiAll & "◎" & souHuaDanWei & "※"
                    VarNameE(DanWeiTmp, TiaoVarRS1, GetVarName)
                Else
                    tiao1 = tiao0s + TiaoVarRS1
                    VarNameE(DanWeiTmp, tiao1, GetVarName)
                End If
            End If

            ' Collects every ID read as a comma list. The trailing comma is trimmed after the
            ' loop.
            RecIDAll = RecIDAll & RecID & ","
            InfoRS.movenext("")
        Next
        InfoRS.close("")

        If Len(RecIDAll) > 0 Then
            RecIDAll = Strings.Left(RecIDAll, Len(RecIDAll) - 1)
        End If

        TiaoVarSum = ""
        TiaoVar1 = ""
        TiaoVar2 = ""
        TiaoVar3 = ""
        TiaoVar4 = ""
        TiaoVar0Show = ""

        Dim Na2, Na3 As String
        Dim ia As Integer
        Dim a1() As String

        ' Picks which first-seen list becomes the bars, along with the caption and grouping
        ' expression. If no option is checked, TiaoVar3 stays empty, Split returns one empty entry
        ' and no bar is drawn.
        If DanWeiT.Checked Then
            GroupBox2.Text = FoundStr & "  按单位名称"
            ' Removing ◎ leaves each name ending in ※. For example, "◎A※◎B※" becomes "A※B※", which
            ' splits into "A", "B" and a trailing empty entry that the length check skips.
            TiaoVar3 = Replace(DanWeiAll, "◎", "")  '分割没有重复的出货单数组
            TiaoVar4 = " trim(souHuaDanWei) "
        ElseIf MonthT.Checked Then
            GroupBox2.Text = FoundStr & "  按月份"
            TiaoVar3 = Replace(MonthV, "◎", "")  '分割没有重复的出货单数组
            TiaoVar4 = " left(trim(songHuaDate),7) "
        ElseIf DayT.Checked Then
            GroupBox2.Text = FoundStr & "  按每天"
            TiaoVar3 = Replace(ZhongLeiTmp, "◎", "")  '分割没有重复的出货单数组
            TiaoVar4 = " trim(songHuaDate) "
        ElseIf zhiDanT.Checked Then
            GroupBox2.Text = FoundStr & "  按制单员 业务员 "
            TiaoVar3 = Replace(zhiDanTmp, "◎", "")  '分割没有重复的出货单数组
            TiaoVar4 = " trim(zhiDan) "
        End If

        a1 = Split(TiaoVar3, "※")

        ia = UBound(a1, 1)
        DanGeTiaoNum = 1

        For im = 0 To ia
            Na2 = a1(im)
            ' Bar slots count from 1, so with ShowPageSize 200 at most 199 bars are drawn.
            If DanGeTiaoNum >= ShowPageSize Then Exit For

            If Len(Na2) > 0 Then
                ' The key uses the selected order type, so it matches the first loop for every row
                ' read.
                DanWeiTmp = Na2 & "_" & iHuaType
                If Len(RecIDAll) > 0 Then
                    If DataTpye = "MsSql" Or DataTpye = "MySql" Then
                        TiaoVar1 = " select top " & ShowPageSize & " sum(HeJiJinE)" & _
                        " from HuaDanBiao where ID in (" & RecIDAll & ") and " & Replace(TiaoVar4, "trim(", "dbo.trim(") & "='" & Replace(Na2, "'", "''") & "' "
                    Else
                        TiaoVar1 = " select top " & ShowPageSize & " sum(HeJiJinE)" & _
                        " from HuaDanBiao where ID in (" & RecIDAll & ") and isNumeric(HeJiJinE) and " & TiaoVar4 & "='" & Replace(Na2, "'", "''") & "' "
                    End If

                    ' The bar value is the total gathered in the first loop, read back from the
                    ' store under the same key.
                    TiaoVarSum = Num(VarName(DanWeiTmp, GetVarName))
                End If
                Na3 = Na2
                ' Day and month names stack vertically by turning each hyphen into a line break.
                ' Other names put one character per line, so "AB" becomes "A", line break, "B",
                ' line break.
                If MonthT.Checked Or DayT.Checked Then
                    Na2 = Replace(Na3, "-", vbCrLf)
                Else
                    Na3 = ""
                    For wi = 1 To Len(Na2)
                        Na3 = Na3 & Mid(Na2, wi, 1) & vbCrLf
                    Next
                    Na2 = Na3
                End If

                ' Totals below one unit get no bar and use no slot, so the remaining bars close
                ' up.
                If TiaoVarSum >= DanJinEDanWei Then
                    TiaoTuAdd(Na2, DanJinEDanWei, DanGeTiaoNum, TiaoVarSum, " 出货 ￥ ")
                    DanGeTiaoNum = DanGeTiaoNum + 1
                End If
            End If
        Next

        InfoRS = Nothing
        GrTu.SendToBack()
        GrTuTitle.SendToBack()

    End Sub
    ''' <summary>
    ''' Draws one bar in slot TRcouVar at x = 40 * slot − 20, so slot 1 is at 20 and slot 2 at 60.
    ''' Height is the total in units times ImgHeight. Example: 250 with a unit of 100 and ImgHeight
    ''' 30 gives Int(2.5 * 30) = 75 pixels. Totals above ten units are clamped to ImgMaxHeight.
    ''' </summary>
    Private Sub TiaoTuAdd(ByVal TuTitleV As String, ByVal DanWeiVar As Integer, ByVal TRcouVar As Integer, _
                    Optional ByVal TiaoVarRS0 As String = "", Optional ByVal TiaoVar0Show As String = "")

        Dim TiaoTu, tiao0 As Label
        Dim IH, TiaoVarRS1 As Integer

        IH = TRcouVar
        If TiaoVarRS0 > 10 * DanWeiVar Then
            TiaoVarRS1 = ImgMaxHeight
        Else
            TiaoVarRS1 = Int(TiaoVarRS0 / DanWeiVar * ImgHeight)
        End If

        '底部的文字标签
        tiao0 = New Label
        tiao0.Text = TuTitleV
        tiao0.Size = New System.Drawing.Size((40), 50)
        ' The title label goes into GrTuTitle at the same x as its bar, so names line up under
        ' bars.
        tiao0.Location = New Point((((ImgWidth0 + JianGeWidth) * IH) - 20), 0)
        tiao0.AutoSize = True
        tiao0.TextAlign = ContentAlignment.TopCenter
        GrTuTitle.Controls.Add(tiao0)

        tiao0.FlatStyle = FlatStyle.Popup
        tiao0.BackColor = Color.Transparent

        '起始条 从起始条向上增长
        TiaoTu = New Label
        TiaoTu.Size = New System.Drawing.Size(ImgWidth0, TiaoVarRS1)
        ' The bottom edge stays fixed at ImgMaxHeight + 34 and the top is that value minus the
        ' height, so bars grow upward from a common base.
        TiaoTu.Location = New Point(((ImgWidth0 + JianGeWidth) * IH) - 20, Int(ImgMaxHeight + 34 - TiaoVarRS1))
        GrTu.Controls.Add(TiaoTu)
        TiaoTu.ForeColor = TitleVFontColor
        TiaoTu.BackColor = TitleVFontColor2

        '绘制显示的数字
        tiao0 = New Label
        ' Shows the total with no decimals and no digit grouping.
        tiao0.Text = FormatNumber(TiaoVarRS0, 0, TriState.False, TriState.False, TriState.False)
        tiao0.Size = New System.Drawing.Size(ImgWidth0, 20)
        tiao0.AutoSize = True
        ' The value label sits 14 pixels above the bar top and 5 pixels left of the bar.
        tiao0.Location = New Point(((ImgWidth0 + JianGeWidth) * IH) - 25, Int(ImgMaxHeight + 20 - TiaoVarRS1))
        GrTu.Controls.Add(tiao0)
        tiao0.FlatStyle = FlatStyle.Popup
        tiao0.BackColor = Color.Transparent
        IH = IH + 1
    End Sub
    Private Sub StartDateV_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDateV.ValueChanged
        ' Only fills the text box that startSub reads; the chart is not redrawn until so is
        ' clicked.
        StartDateT.Text = StartDateV.Value.ToString("yyyy-MM-dd")
    End Sub
    Private Sub OverDateV_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverDateV.ValueChanged
        OverDateT.Text = OverDateV.Value.ToString("yyyy-MM-dd")
    End Sub

    Private Sub DanJinEDanWeiT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DanJinEDanWeiT.TextChanged
        ' Non-numeric input and values below 1 or above a tenth of the Integer range are ignored;
        ' a valid value redraws both the scale and the chart.
        If Not IsNumeric(DanJinEDanWeiT.Text) Then Exit Sub
        ' The tenth bound keeps 10 * DanWeiVar in TiaoTuAdd inside the Integer range.
        If CDbl(DanJinEDanWeiT.Text) < 1 Or CDbl(DanJinEDanWeiT.Text) > Integer.MaxValue \ 10 Then Exit Sub
        DanJinEDanWei = DanJinEDanWeiT.Text
        ' The scale text is rebuilt with the new unit before the bars are redrawn against it.
        StartTiaoTu()
        startSub()
    End Sub

    Private Sub HDListTu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Makes the same ClearALL call startSub makes before each query.
        VarNameE("ClearALL", "YeS", "")
    End Sub
End Class
