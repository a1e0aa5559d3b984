' Builds a Grid++Report layout in code for a printed delivery note, from settings read out of INI
' keys: page size, fonts, optional title rows, column list and widths, decimal formats and border
' style. createReport loads the shared font fields and then calls the define methods in a fixed
' order. definePageHeader runs first because its returned height becomes the design top margin and
' the Top of the vertical float text. defineDetailGrid declares the recordset fields, adds columns
' bound to those field names, then adds one group whose footer defineGroupsHeaderFooter fills.
Namespace GridReport
Public Class NoteTemplate

    ''' <summary>
    ''' Entry point. TRHeight2 is the row height that every section multiplies its row counts by.
    ''' TopBianJu2 and LeftBianJu2 shift the header and the right-hand float text and feed the paper
    ''' margins. The shared font fields and TRHeight must be set here before any define method runs,
    ''' because each of those methods reads them.
    ''' </summary>
    Public Shared Sub createReport(ByVal report As gregn6Lib.IGridppReport, Optional ByVal TRHeight2 As Double = 0.6, Optional ByVal TopBianJu2 As Double = 0, Optional ByVal LeftBianJu2 As Double = 0)
        Dim bariNumFh As Single
        ' The INI stores the page size in tenths of the layout unit. The defaults give 210 / 10 =
        ' 21 wide and 140 / 10 = 14 high, the same values defineReportMain and defineFloatControls
        ' use as their own defaults.
        Dim PageWidth As Double = EditIniFile.ReadIni(seINIFile, "setup", "PrintPageWidth", "210") / 10
        Dim PageHeight As Double = EditIniFile.ReadIni(seINIFile, "setup", "PrintPageHeight", "140") / 10
        ' These shared fields hold the font names and sizes that the header, grid, footers and
        ' float text all use. Only the two title sizes pass through pxTOpt; NeiRongFSize is stored
        ' as read.
        DanTitleFont = EditIniFile.ReadIni(seINIFile, "setup", "DanTitleFont", "宋体")
        DanTitleFSize = pxTOpt(EditIniFile.ReadIni(seINIFile, "setup", "DanTitleFSize", "16"))
        NeiRongTitleFont = EditIniFile.ReadIni(seINIFile, "setup", "NeiRongTitleFont", "宋体")
        NeiRongTitleFSize = pxTOpt(EditIniFile.ReadIni(seINIFile, "setup", "NeiRongTitleFSize", "10"))
        NeiRongFont = EditIniFile.ReadIni(seINIFile, "setup", "NeiRongFont", "宋体")
        NeiRongFSize = EditIniFile.ReadIni(seINIFile, "setup", "NeiRongFSize", "9")
        Dim ShowDanNameText1 As String = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanNameText1", "")
        Dim showTextUP1 As String = EditIniFile.ReadIni(seINIFile, "setup2", "showTextUP1", "")
        Dim showTextUP2 As String = EditIniFile.ReadIni(seINIFile, "setup2", "showTextUP2", "")
        Dim ShowDanTypeText2 As String = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText2", "")
        Dim showTextDown1 As String = EditIniFile.ReadIni(seINIFile, "setup2", "showTextDown1", "")
        Dim ShowDanTypeText As String = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText", "")
        Dim ShowDanTypeText3 As String = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText3", "")
        Dim bariNumTextUP As Single
        If Len(showTextUP1) > 0 Then bariNumTextUP += 1
        If Len(showTextUP2) > 0 Then bariNumTextUP += 1
        If Len(ShowDanTypeText2) > 0 Then bariNumTextUP += 1
        ' bariNumFh counts the non-empty lower texts, from 0 to 3. It reaches defineReportFooters
        ' as HeightVar and sets how many rows tall the footer memo is.
        If Len(showTextDown1) > 0 Then bariNumFh += 1
        If Len(ShowDanTypeText) > 0 Then bariNumFh += 1
        If Len(ShowDanTypeText3) > 0 Then bariNumFh += 1
        ' Shared line spacing for the HTML memo boxes in the header and footer. With the default
        ' TRHeight2 of 0.6, this gives 0.6 * 13.3 = 7.98.
        TRHeight = CDec(TRHeight2) * 13.3
        FontBold = EditIniFile.ReadIni(seINIFile, "setup2", "FontBold")
        ' Bold is on only when the key reads exactly "1". Any other value, including a blank one,
        ' leaves every FontBoldS-driven font regular.
        If FontBold = "1" Then FontBoldS = True Else FontBoldS = False
        ' The header must be built first, because HeightVar (its total height) is used below both
        ' as the design top margin and as the Top of the float text.
        Dim HeightVar As Double = definePageHeader(report, TRHeight2, TopBianJu2, LeftBianJu2)
        defineReportMain(report, TRHeight2, TopBianJu2, LeftBianJu2, PageWidth, PageHeight, HeightVar)
        defineDetailGrid(report, TRHeight2, TopBianJu2, LeftBianJu2)
        ' bariNumFh is passed in the HeightVar slot, so the footer is sized by the count of lower
        ' texts rather than by the header height.
        defineReportFooters(report, TRHeight2, TopBianJu2, LeftBianJu2, PageWidth, bariNumFh)
        defineFloatControls(report, LeftBianJu2, PageWidth, HeightVar)
    End Sub
    ''' <summary>
    ''' Stacks the header rows top-down. bariNumHd counts how many rows of height TRHeight2 are
    ''' already used: the title, an optional second title row, then the block of upper texts. The
    ''' method sets the band height to the total and returns it. TRHeight2 is ByRef but is only
    ''' read.
    ''' </summary>
    Private Shared Function definePageHeader(ByVal report As gregn6Lib.IGridppReport, Optional ByRef TRHeight2 As Double = 0.6, Optional ByVal TopBianJu2 As Double = 0, Optional ByVal LeftBianJu2 As Double = 0) As Double
        ' 2.2 rows is the title height when there is no logo. At TRHeight2 0.6, the title box is
        ' 1.32 tall.
        Dim bariNumHd As Single = 2.2
        Dim pageheader As gregn6Lib.IGRPageHeader = report.InsertPageHeader()
        pageheader.FormatScript = "//Sender.Visible = (Report.SystemVarValue(3) == 1); //只在第1页显示" & vbCrLf & "//PageHeader.Height = 0 ;"
        Dim controls As gregn6Lib.IGRControls = pageheader.Controls

        Dim GSiNameLeft As String = EditIniFile.ReadIni(seINIFile, "setup2", "GSiNameLeft")

        Dim BackImges As String = EditIniFile.ReadIni(seINIFile, "setup", "BackImges", "")
        ' LogoHeightIPX (5) is used as the picture's width and as the title's left offset.
        ' LogoWidth (2) is used as the picture's height.
        Dim LogoHeightIPX As Single = 5
        Dim LogoWidth As Single = 2
        If Len(BackImges) > 0 Then
            Dim pictureBox As gregn6Lib.IGRPictureBox = controls.Add(gregn6Lib.GRControlType.gctPictureBox).AsPictureBox
            pictureBox.Name = "LOGOIMAGE"
            pictureBox.Left = 0
            pictureBox.Top = 0.5
            pictureBox.Width = LogoHeightIPX
            pictureBox.Height = LogoWidth
            ' This rescales the row count so the title box below matches the logo height. At
            ' TRHeight2 0.6 it gives 2 / 0.6 = 3.333 rows, and 3.333 * 0.6 = 2.0 tall. Every later
            ' row in this header is pushed down by the same amount.
            bariNumHd = LogoWidth / TRHeight2
            If Trim(GSiNameLeft) = "1" Then
            End If
            pictureBox.SizeMode = gregn6Lib.GRPictureSizeMode.gpsmStretch '全屏显示
            pictureBox.ImageFile = BackImges
        End If

        Dim memoBox As gregn6Lib.IGRMemoBox = controls.Add(gregn6Lib.GRControlType.gctMemoBox).AsMemoBox
        memoBox.Name = "GongSiName"
        memoBox.Text = "[#打印公司名称#]"
        ' With a logo, the title starts just right of it at 5.1 and is left-aligned. Without one,
        ' it keeps the default Left and is centered. A GSiNameLeft of "1" then forces left
        ' alignment in both cases.
        If Len(BackImges) > 0 Then
            memoBox.Left = LogoHeightIPX + 0.1
            memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaLeftMiddle
        Else
            memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaCenterMiddle
        End If
        If Trim(GSiNameLeft) = "1" Then
            memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaLeftMiddle
        End If

        ' The title is raised above the band's top edge by TRHeight2 / 1.8. With a top offset of 0
        ' and a row height of 0.6, Top is -0.333.
        memoBox.Top = TopBianJu2 - (TRHeight2 / 1.8)
        memoBox.Width = 16
        memoBox.Height = TRHeight2 * bariNumHd
        memoBox.Font.Name = DanTitleFont
        memoBox.Font.Point = CDbl(DanTitleFSize)
        memoBox.Font.Bold = True
        ' 134 is the Windows GB2312 character set, which lets the Chinese font names and text
        ' render. The same value is set on every Chinese-text element in this document.
        memoBox.Font.Charset = 134


        ' These keys are read again here as locals. The values computed in createReport are not
        ' passed in, so both places must read the same keys to stay in step.
        Dim ShowDanNameText1 As String = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanNameText1", "")
        Dim showTextUP1 As String = EditIniFile.ReadIni(seINIFile, "setup2", "showTextUP1", "")
        Dim showTextUP2 As String = EditIniFile.ReadIni(seINIFile, "setup2", "showTextUP2", "")
        Dim ShowDanTypeText2 As String = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText2", "")
        ' The second title row is added only when its text key is non-empty. Raising bariNumHd by
        ' one afterward moves the upper-text block down by one row.
        If Len(ShowDanNameText1) > 0 Then
            memoBox = controls.Add(gregn6Lib.GRControlType.gctMemoBox).AsMemoBox
            memoBox.Name = "ShowDanNameText1"
            memoBox.Text = "[#公司名称下一行字#]"
            If Len(BackImges) > 0 Then
            Else
            End If
            If Trim(GSiNameLeft) = "1" Then
                memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaLeftMiddle
                memoBox.Left = 0
            Else
                memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaCenterMiddle
            End If
            ' Without a logo, at TRHeight2 0.6 and top 0: 2.2 * 0.6 - 0.6 / 0.9 = 1.32 - 0.667 =
            ' 0.653, which sits just under the title.
            memoBox.Top = bariNumHd * TRHeight2 + TopBianJu2 - (TRHeight2 / 0.9)
            memoBox.Width = 16
            memoBox.Height = TRHeight2
            memoBox.Font.Name = NeiRongTitleFont
            memoBox.Font.Point = CDbl(NeiRongTitleFSize)
            memoBox.Font.Bold = FontBoldS
            memoBox.Font.Charset = 134
            bariNumHd += 1
        End If

        ' The upper-text block is as many rows tall as there are non-empty upper texts. If all
        ' three are empty, both boxes below get a height of 0.
        Dim bariNumTextUP As Single
        If Len(showTextUP1) > 0 Then bariNumTextUP += 1
        If Len(showTextUP2) > 0 Then bariNumTextUP += 1
        If Len(ShowDanTypeText2) > 0 Then bariNumTextUP += 1
        memoBox = controls.Add(gregn6Lib.GRControlType.gctMemoBox).AsMemoBox
        memoBox.Name = "FTextUP1V"
        memoBox.Text = "FTextUP1V"
        memoBox.Anchor = gregn6Lib.GRAnchorStyles.gasNone
        If Len(BackImges) > 0 Then
        Else
        End If
        If Trim(GSiNameLeft) = "1" Then
            memoBox.Left = 0
        End If

        ' FTextUP1V and DanHaoDateV share the same Top and Height, so they sit side by side: a
        ' 10.6-wide box on the left and an 8-wide box from 12.3296. With 2.2 rows used, TRHeight2
        ' 0.6 and top 0, Top is 1.32 - 0.6 = 0.72.
        memoBox.Top = bariNumHd * TRHeight2 + TopBianJu2 - TRHeight2
        memoBox.Width = 10.6
        memoBox.Height = bariNumTextUP * TRHeight2
        memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaLeftTop
        memoBox.TextFormat.HtmlTags = True
        memoBox.Font.Name = NeiRongTitleFont
        memoBox.Font.Point = CDbl(NeiRongTitleFSize)
        memoBox.Font.Bold = FontBoldS
        memoBox.TextFormat.LineSpacing = TRHeight
        ' Only the left box shrinks its font to fit. The right box keeps its point size.
        memoBox.ShrinkFontToFit = True
        memoBox = controls.Add(gregn6Lib.GRControlType.gctMemoBox).AsMemoBox
        memoBox.Name = "DanHaoDateV"
        memoBox.Text = "№：日期："
        memoBox.Anchor = gregn6Lib.GRAnchorStyles.gasNone
        memoBox.Left = 12.3296
        memoBox.Top = bariNumHd * TRHeight2 + TopBianJu2 - TRHeight2
        memoBox.Width = 8
        memoBox.Height = bariNumTextUP * TRHeight2
        memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaLeftTop
        memoBox.TextFormat.HtmlTags = True
        memoBox.Font.Name = NeiRongTitleFont
        memoBox.Font.Point = CDbl(NeiRongTitleFSize)
        memoBox.Font.Bold = FontBoldS
        memoBox.TextFormat.LineSpacing = TRHeight

        Dim PageHeaderHeight As Single
        ' This is the total of all stacked rows minus one row. Example: 2.2 title rows plus 2
        ' upper texts at 0.6 with top 0 gives 4.2 * 0.6 - 0.6 = 1.92. That value sets the band
        ' height and is returned to createReport.
        PageHeaderHeight = (bariNumHd + bariNumTextUP) * TRHeight2 + TopBianJu2 - TRHeight2
        pageheader.Height = PageHeaderHeight
        Return PageHeaderHeight
    End Function

    ''' <summary>
    ''' Builds a page footer of fixed height holding one HTML memo named TextDown1V. Its text and
    ''' line spacing match the report-footer memo built in defineReportFooters.
    ''' </summary>
    Private Shared Sub definePageFooter(ByVal report As gregn6Lib.IGridppReport)
        Dim pagefooter As gregn6Lib.IGRPageFooter = report.InsertPageFooter()
        pagefooter.Height = 2.19604
        pagefooter.FormatScript = "//Sender.Visible = (Report.SystemVarValue(3) == Report.SystemVarValue(2)); //只在最后页显示"
        Dim controls As gregn6Lib.IGRControls = pagefooter.Controls

        Dim memoBox As gregn6Lib.IGRMemoBox = controls.Add(gregn6Lib.GRControlType.gctMemoBox).AsMemoBox
        memoBox.Name = "TextDown1V"
        memoBox.Anchor = gregn6Lib.GRAnchorStyles.gasNone
        memoBox.ShiftMode = gregn6Lib.GRShiftMode.gsmShiftY
        ' AlignColumn and AlignColumnEx tie the memo's left and right edges to the grid's left and
        ' right edges, so its width follows the grid rather than the Width set below.
        memoBox.AlignColumn = "(GridLeft)" '与文字对其
        memoBox.AlignColumnEx = "(GridRight)"
        memoBox.Top = 0.211667
        memoBox.Width = 18.7325
        memoBox.Height = 2.59917
        memoBox.PrintType = gregn6Lib.GRPrintType.gptHTML
        memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaLeftTop
        memoBox.TextFormat.HtmlTags = True 'HTML显示
        memoBox.Font.Name = NeiRongTitleFont
        memoBox.Font.Point = CDbl(NeiRongTitleFSize)
        memoBox.Font.Bold = FontBoldS
        memoBox.Text = "TextDown1V"
        memoBox.TextFormat.LineSpacing = TRHeight

    End Sub

    ''' <summary>
    ''' Sets the grid's title and content row heights, adds a fixed serial-number column, then adds
    ''' one column per entry of the configured column list, and finally adds a group title.
    ''' TRHeight2 arrives as a Double from defineDetailGrid and is implicitly converted to String
    ''' here and back to a number for Height.
    ''' </summary>
    Private Shared Sub defineDetailGridLayout(ByVal detailgrid As gregn6Lib.IGRDetailGrid, Optional ByVal TRHeight2 As String = "0.68")
        Dim ShowPinName As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShowPinName", "货品名称")
        Dim ShowPinWidthIPX As Double
        Dim ShuLiangName As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShuLiangName", "数量")
        Dim DanJiaName As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", "DanJiaName", "单价")
        Dim DanJiaWidthIPX As Double
        Dim ShuLiangWidthIPX As Double
        Dim ZongEName As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ZongEName", "金额")
        Dim ZongEWidthIPX As Double
        Dim BeiZhuName As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", "BeiZhuName", "备注")
        Dim BeiZhuWidthIPX As Double

        ShowPinWidthIPX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShowPinWidth", 14) * pxShu2
        DanJiaWidthIPX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "DanJiaWidth", 14) * pxShu2
        ShuLiangWidthIPX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShuLiangWidth", 14) * pxShu2
        ZongEWidthIPX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ZongEWidth", 14) * pxShu2
        BeiZhuWidthIPX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "BeiZhuWidth", 14) * pxShu2
        Dim columntitle As gregn6Lib.IGRColumnTitle = detailgrid.ColumnTitle
        columntitle.BackColor = RGB(192, 192, 192)
        columntitle.Height = TRHeight2
        ' Combined with RepeatStyle gtsFirstPage, the column titles are printed on the first page
        ' only.
        columntitle.FormatScript = "//Sender.Visible = (Report.SystemVarValue(3) == 1); //只在第1页显示"
        columntitle.RepeatStyle = gregn6Lib.GRRepeatStyle.gtsFirstPage
        Dim columncontent As gregn6Lib.IGRColumnContent = detailgrid.ColumnContent
        columncontent.Height = TRHeight2
        ' Fixes the rows per page at one more than DanHangShu; for example, 5 gives 6 rows.
        ' AdjustRowHeight False keeps each row at TRHeight2 even when the content is taller.
        columncontent.RowsPerPage = DanHangShu + 1
        columncontent.AdjustRowHeight = False
        '列组
        Dim column As gregn6Lib.IGRColumn = detailgrid.Columns.Add()
        column.Name = "序"
        column.Width = 0.8
        Dim columntitlecell As gregn6Lib.IGRColumnTitleCell = column.TitleCell
        columntitlecell.Text = "序"
        columntitlecell.BackColor = &HFFFFFF
        columntitlecell.Font.Name = NeiRongTitleFont
        columntitlecell.Font.Point = CDbl(NeiRongTitleFSize)
        columntitlecell.Font.Bold = FontBoldS
        columntitlecell.Font.Charset = 134
        columntitlecell.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaCenterMiddle
        Dim columncontentcell As gregn6Lib.IGRColumnContentCell = column.ContentCell
        columncontentcell.Font.Name = NeiRongTitleFont
        columncontentcell.Font.Point = CDbl(NeiRongTitleFSize)
        columncontentcell.Font.Bold = FontBoldS
        ' FreeCell lets the cell hold its own controls instead of a bound field. Here it holds a
        ' system-variable box that is centered both ways within the 0.8-wide column.
        columncontentcell.FreeCell = True
        Dim controls_ As gregn6Lib.IGRControls = columncontentcell.Controls
        With controls_
            Dim systemvarBox As gregn6Lib.IGRSystemVarBox = .Add(gregn6Lib.GRControlType.gctSystemVarBox).AsSystemVarBox
            systemvarBox.Name = "SystemVarBox1"
            systemvarBox.Center = gregn6Lib.GRCenterStyle.gcsBoth
            systemvarBox.Width = 0.899583
            systemvarBox.Height = 0.582083
            systemvarBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaCenterMiddle
            systemvarBox.SystemVar = gregn6Lib.GRSystemVarType.gsvColumnIndex    '序号
        End With

        Dim XHNameNew As String
        ' Chooses which column list to lay out depending on snkeyYes356. Both lists use the same "
        ' ┈ " separator.
        If snkeyYes356 = True Then
            XHNameNew = XHNameAll
        Else
            XHNameNew = noXHNameAll
        End If
        bug(noXHNameAll)


        ' The separator includes its surrounding spaces. Empty pieces, such as those from a
        ' leading or trailing separator, are skipped by the Len check. For example, "ShowPin ┈
        ' DanJia ┈ XianMu3" gives three columns in that order.
        Dim XMCS() As String = Split(XHNameNew, " ┈ ")
        For Each XH As String In XMCS
            If Len(XH) > 0 Then
                ' By default, each entry reads its title text from key entry & "Name" and its
                ' width from key entry & "Width", with a fallback of 15 scaled by pxShu2. The
                ' branches below override these for recognised entries.
                Dim ShuXHn As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", XH & "Name", "")
                Dim XHName As String = ShuXHn
                Dim WidthXianMu_Name As String
                Dim WidthXianMu As Double
                WidthXianMu_Name = XH & "Width"
                WidthXianMu = EditIniFile.ReadIni(seINIFile, "XianMuShow", WidthXianMu_Name, 15) * pxShu2
                ' InStr matches substrings and the branches are tested in order, so the first
                ' match wins. ShowPin, DanJia, ZongE and BeiZhu bind to the fixed recordset names
                ' 产品名称, 价格, 金额 and 明细备注. ShowPin also takes its width from ShowPinWidth, with a
                ' fallback of 20.
                If InStr(XH, "ShowPin") > 0 Then '产品名称
                    XHName = "产品名称"
                    WidthXianMu = EditIniFile.ReadIni(seINIFile, "XianMuShow", "ShowPinWidth", 20) * pxShu2
                    WidthXianMu_Name = "ShowPinName"
                ElseIf InStr(XH, "DanJia") > 0 Then '单价
                    XHName = "价格"
                ElseIf InStr(XH, "ZongE") > 0 Then '总额
                    XHName = "金额"
                ElseIf InStr(XH, "BeiZhu") > 0 Then '备注
                    XHName = "明细备注"
                ElseIf InStr(XH, "XianMu") > 0 Then '详细说明
                    WidthXianMu_Name = Replace(XH, "XianMu", "XianMuName")
                    ShuXHn = EditIniFile.ReadIni(seINIFile, "XianMuShow", WidthXianMu_Name, "")
                    WidthXianMu_Name = Replace(XH, "XianMu", "XianMuWidth")
                    WidthXianMu = EditIniFile.ReadIni(seINIFile, "XianMuShow", WidthXianMu_Name, 15) * pxShu2
                    XHName = ShuXHn
                End If
                bug(XHName)
                column = detailgrid.Columns.Add()
                ' The price column goes by DinJia, the name RepShow finds it by to hide the amounts.
                column.Name = If(XHName = "价格", "DinJia", XHName)
                column.Width = WidthXianMu
                columntitlecell = column.TitleCell
                ' The header text is always the configured name. Only DataField uses the fixed
                ' recordset names, so the printed title can differ from the bound field. An entry
                ' matching no branch binds to its configured name, which must then equal a
                ' recordset field name such as 数量.
                columntitlecell.Text = ShuXHn
                columntitlecell.Font.Name = NeiRongTitleFont
                columntitlecell.Font.Point = CDbl(NeiRongTitleFSize)
                columntitlecell.Font.Bold = FontBoldS
                columntitlecell.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaCenterMiddle
                columntitlecell.BackColor = &HFFFFFF
                columntitlecell.Font.Charset = 134
                columncontentcell = column.ContentCell
                columncontentcell.Font.Name = NeiRongTitleFont
                columncontentcell.Font.Point = CDbl(NeiRongTitleFSize)
                columncontentcell.Font.Bold = FontBoldS
                columncontentcell.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaCenterMiddle
                columncontentcell.ShrinkFontToFit = True
                columncontentcell.DataField = XHName
            End If
        Next

        ' Adds a group title over the columns, with gray (&H808080) fill and white text.
        Dim columntitlegroup As gregn6Lib.IGRColumnTitleCell = detailgrid.AddGroupTitle("", "")
        columntitlegroup.Name = "Column2"
        columntitlegroup.Text = "位置信息"
        columntitlegroup.BackColor = &H808080
        columntitlegroup.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaCenterMiddle
        columntitlegroup.ForeColor = &HFFFFFF
    End Sub

    ''' <summary>
    ''' Hides the header of the single group and gives its footer a totals line that spans the grid.
    ''' This must run after defineDetailGrid has added Group1, since it reads Groups(1).
    ''' </summary>
    Private Shared Sub defineGroupsHeaderFooter(ByVal detailgrid As gregn6Lib.IGRDetailGrid)
        Dim grGroups As gregn6Lib.IGRGroups = detailgrid.Groups
        Dim group As gregn6Lib.IGRGroup = grGroups(1)
        Dim grGroupHeader As gregn6Lib.IGRGroupHeader = group.Header
        grGroupHeader.Visible = False
        grGroupHeader.Height = 0
        Dim grGroupFooter As gregn6Lib.IGRGroupFooter = group.Footer
        ' AppendBlankRowExclude keeps the blank-row filling in this footer's band from leaving
        ' space for it.
        group.Footer.AppendBlankRowExclude = True
        group.Footer.Height = 0.79375
        group.Footer.FormatScript = "//Sender.Visible = (Report.SystemVarValue(3) == Report.SystemVarValue(2)); //只在最后页显示"

        Dim controls As gregn6Lib.IGRControls = group.Footer.Controls

        ' AlignColumn and AlignColumnEx stretch this totals memo between the grid's left and right
        ' edges. Its text is the fixed string given below.
        Dim memoBox As gregn6Lib.IGRMemoBox = controls.Add(gregn6Lib.GRControlType.gctMemoBox).AsMemoBox
        memoBox.Name = "HeJiTR"
        memoBox.AlignColumn = "(GridLeft)"
        memoBox.AlignColumnEx = "(GridRight)"
        memoBox.Width = 14.89479
        memoBox.Height = 0.7879
        memoBox.TextFormat.HtmlTags = True
        memoBox.Font.Name = NeiRongTitleFont
        memoBox.Font.Point = CDbl(NeiRongTitleFSize)
        memoBox.Font.Bold = FontBoldS
        memoBox.Font.Charset = 134
        memoBox.Text = "本单合计 数量:  金额(大写):"


    End Sub

    ''' <summary>
    ''' Adds one report footer holding an HTML memo. The memo is HeightVar rows of TRHeight2 tall,
    ''' and the band is 0.296875 taller. With 2 lower texts at 0.6, the memo is 1.2 tall and the
    ''' band is 1.496875; the memo's 0.196875 top offset leaves 0.1 below it.
    ''' </summary>
    Private Shared Sub defineReportFooters(ByVal report As gregn6Lib.IGridppReport, Optional ByRef TRHeight2 As Double = 0.6, Optional ByVal TopBianJu2 As Double = 0, Optional ByVal LeftBianJu2 As Double = 0, Optional ByVal PageWidth2 As Double = 21, Optional ByRef HeightVar As Double = 5)
        Dim grReportFooters As gregn6Lib.IGRReportFooters
        grReportFooters = report.ReportFooters
        Dim reportfooter As gregn6Lib.IGRReportFooter
        reportfooter = grReportFooters.Add
        reportfooter.PrintAtBottom = False
        reportfooter.AppendBlankRowExclude = False
        reportfooter.Name = "ReportFooter1"
        reportfooter.Height = HeightVar * TRHeight2 + 0.296875
        Dim controls As gregn6Lib.IGRControls = reportfooter.Controls
        Dim memoBox As gregn6Lib.IGRMemoBox = controls.Add(gregn6Lib.GRControlType.gctMemoBox).AsMemoBox
        memoBox.Name = "TextDown1V"
        memoBox.Anchor = gregn6Lib.GRAnchorStyles.gasNone
        memoBox.ShiftMode = gregn6Lib.GRShiftMode.gsmShiftY
        memoBox.Top = 0.196875
        ' This leaves 2.2 times the left margin unused across the width. With a page of 21 and a
        ' margin of 1, the width is 21 - 2.2 = 18.8.
        memoBox.Width = PageWidth2 - LeftBianJu2 * 2.2
        memoBox.Height = HeightVar * TRHeight2
        memoBox.PrintType = gregn6Lib.GRPrintType.gptHTML
        memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaLeftTop
        memoBox.TextFormat.HtmlTags = True
        memoBox.Font.Name = NeiRongTitleFont
        memoBox.Font.Point = CDbl(NeiRongTitleFSize)
        memoBox.Font.Bold = FontBoldS
        memoBox.TextFormat.LineSpacing = TRHeight
        memoBox.Text = "TextDown1V"
    End Sub

    ''' <summary>
    ''' Places a narrow, vertically oriented text box near the right edge of the page. Its Top is
    ''' the header height passed in from createReport, so it starts where the header ends, and it is
    ''' 8 tall.
    ''' </summary>
    Private Shared Sub defineFloatControls(ByVal report As gregn6Lib.IGridppReport, Optional ByVal LeftBianJu2 As Double = 0, Optional ByVal PageWidth2 As Double = 21, Optional ByVal TopHeight As Double = 5)
        Dim controls As gregn6Lib.IGRControls = report.FloatControls
        Dim memoBox As gregn6Lib.IGRMemoBox = controls.Add(gregn6Lib.GRControlType.gctMemoBox).AsMemoBox
        memoBox.Name = "ShowDanRightText2T"
        memoBox.Center = gregn6Lib.GRCenterStyle.gcsVertical
        ' Example with page 21 and LeftBianJu2 of 1: 21 - 1 - 1.1 = 18.9, so the 0.66-wide box ends
        ' at 19.56 from the left margin.
        memoBox.Left = PageWidth2 - LeftBianJu2 - 1.1
        memoBox.Top = TopHeight
        memoBox.Width = 0.661458

        memoBox.Height = 8
        memoBox.Font.Name = NeiRongTitleFont
        memoBox.Font.Point = CDbl(NeiRongTitleFSize)
        memoBox.Font.Bold = FontBoldS
        memoBox.Font.Charset = 134
        memoBox.TextFormat.TextAlign = gregn6Lib.GRTextAlign.gtaCenterMiddle
        ' gtoVer2 stacks the characters vertically, which the 0.661458-wide box depends on;
        ' horizontal text would not fit.
        memoBox.TextFormat.TextOrientation = gregn6Lib.GRTextOrientation.gtoVer2
        memoBox.Text = "①白存根 ②红客户 ③黄回单"
    End Sub

    ''' <summary>
    ''' Sets the report font and the custom paper size and margins, then declares ten empty string
    ''' parameters.
    ''' </summary>
    Private Shared Sub defineReportMain(ByVal report As gregn6Lib.IGridppReport, Optional ByVal TRHeight2 As Double = 0.6, Optional ByVal TopBianJu2 As Double = 0, Optional ByVal LeftBianJu2 As Double = 0, Optional ByVal PageWidth2 As Double = 21, Optional ByVal PageHeight2 As Double = 14, Optional ByVal TopHeight As Double = 5)

        '纸张名称、纸张长宽、边距才生效
        report.Title = "Grid++Report"
        report.PrintAsDesignPaper = False
        report.Font.Name = NeiRongTitleFont
        report.Font.Charset = 134

        Dim VarPrinterpixs As String = EditIniFile.ReadIni(seINIFile, "setup2", "PaperName", "")
        report.Printer.DesignPaperName = VarPrinterpixs '纸张名称
        ' 256 is the Windows code for a user-defined paper size. It lets the width and length
        ' below apply instead of a named stock size.
        report.Printer.DesignPaperSize = 256
        report.Printer.DesignPaperWidth = PageWidth2 '纸张宽度
        report.Printer.DesignPaperLength = PageHeight2
        report.Printer.DesignLeftMargin = LeftBianJu2
        ' The top margin is the header height returned by definePageHeader; for example, 1.92 for
        ' a 2.2-row title plus 2 upper texts at 0.6.
        report.Printer.DesignTopMargin = TopHeight
        report.Printer.DesignRightMargin = 0.2
        report.Printer.DesignBottomMargin = 0.2
        ' Parameters are first collected as ParameterInfo items and then copied into
        ' report.Parameters in list order: one string per digit place, from 分位 up to 亿位, each with
        ' an empty value.
        Dim paParameterarray As ArrayList = New ArrayList

        '分位
        Dim paraParameterItem As ParameterInfo = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "分位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '角位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "角位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '个位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "个位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '十位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "十位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '百位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "百位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '千位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "千位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '万位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "万位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '十万位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "十万位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '百万位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "百万位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '千万位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "千万位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        '亿位
        paraParameterItem = New ParameterInfo
        paParameterarray.Add(paraParameterItem)
        paraParameterItem.Name = "亿位"
        paraParameterItem.Tag = ""
        paraParameterItem.DataType = gregn6Lib.GRParameterDataType.gvtString
        paraParameterItem.Format = ""
        paraParameterItem.Value = ""
        Dim paraItem As ParameterInfo
        Dim para As gregn6Lib.IGRParameter
        ' Each collected item becomes one report parameter, so the report ends up with exactly the
        ' ten names above in the same order.
        For Each paraItem In paParameterarray
            para = report.Parameters.Add()
            para.Name = paraItem.Name
            para.Tag = paraItem.Tag
            para.DataType = paraItem.DataType
            para.Format = paraItem.Format
            para.Value = paraItem.Value
        Next
    End Sub

    ''' <summary>
    ''' Creates the detail grid and sets its number formats, blank-row filling and border lines. It
    ''' declares the recordset fields, then calls defineDetailGridLayout to add columns bound to
    ''' those field names, then adds one group and fills that group's footer.
    ''' </summary>
    Private Shared Sub defineDetailGrid(ByVal report As gregn6Lib.IGridppReport, Optional ByRef TRHeight2 As Double = 0.6, Optional ByVal TopBianJu2 As Double = 0, Optional ByVal LeftBianJu2 As Double = 0)
        Dim detailGridBorderStyle As String
        Dim detailgrid As gregn6Lib.IGRDetailGrid = report.InsertDetailGrid()
        Dim recordset As gregn6Lib.IGRRecordset = detailgrid.Recordset
        detailgrid.CenterView = False
        detailgrid.PrintAdaptMethod = gregn6Lib.GRColumnPrintAdaptMethod.gapNoChange
        Dim XiaoShuW As String
        ' Both decimal settings are read from IniUrl, while the rest of this document reads
        ' seINIFile. XiaoShuWS falls back to 2 and XiaoShuWS2 to 0.
        Dim XiaoShuWS As String = EditIniFile.ReadIni(IniUrl, "setup2", "XiaoShuWS", 2)
        Dim XiaoShuWS2 As String = EditIniFile.ReadIni(IniUrl, "setup2", "XiaoShuWS2", 0)
        ' Maps a count of decimal places to a format string: "1" to "4" give one to four zeros
        ' after the point, and anything else gives "0". For example, "3" gives "0.000". XiaoShuW
        ' formats 价格 and 金额; XiaoShuW2 formats 数量 and the XianMu fields.
        Select Case XiaoShuWS
            Case "1"
                XiaoShuW = "0.0"
            Case "2"
                XiaoShuW = "0.00"
            Case "3"
                XiaoShuW = "0.000"
            Case "4"
                XiaoShuW = "0.0000"
            Case Else
                XiaoShuW = "0"
        End Select
        Dim XiaoShuW2 As String
        Select Case XiaoShuWS2
            Case "1"
                XiaoShuW2 = "0.0"
            Case "2"
                XiaoShuW2 = "0.00"
            Case "3"
                XiaoShuW2 = "0.000"
            Case "4"
                XiaoShuW2 = "0.0000"
            Case Else
                XiaoShuW2 = "0"
        End Select

        ' A showNullTR of "1" turns blank-row filling off. Any other value pads the grid with
        ' blank rows.
        If Trim(showNullTR) = "1" Then
            detailgrid.AppendBlankRow = False
        Else
            detailgrid.AppendBlankRow = True
        End If
        detailGridBorderStyle = EditIniFile.ReadIni(seINIFile, "setup2", "BorderStyle", "")
        ' 粗线 gives width 2, 虚线 gives a dashed width 2, 无线 gives width 0, and anything else gives
        ' width 1. The row and column lines then copy the border's style and width, so all lines
        ' match.
        If detailGridBorderStyle = "粗线" Then
            detailgrid.Border.Pen.Width = 2
        ElseIf detailGridBorderStyle = "虚线" Then
            detailgrid.Border.Pen.Style = gregn6Lib.GRPenStyle.gppDash
            detailgrid.Border.Pen.Width = 2
        ElseIf detailGridBorderStyle = "无线" Then
            detailgrid.Border.Pen.Width = 0
        Else
            detailgrid.Border.Pen.Width = 1
        End If
        detailgrid.RowLinePen.Style = detailgrid.Border.Pen.Style
        detailgrid.RowLineWidth = detailgrid.Border.Pen.Width
        detailgrid.ColLinePen.Style = detailgrid.Border.Pen.Style
        detailgrid.ColLineWidth = detailgrid.Border.Pen.Width
        Dim XianMuShowName As String

        ' Field Names here are what column DataField values must match. 产品名称 comes first, then one
        ' field per XMuAllS entry, then the fixed fields, all copied to the recordset in this
        ' order.
        Dim fieldArrayListcolumnName As ArrayList = New ArrayList
        Dim fieldInfocolumnName As FieldInfo = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "产品名称"
        fieldInfocolumnName.Tag = "ShangPinName"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "产品名称"
        Dim XianMu As Object
        For Each XianMu In XMuAllS
            If Len(XianMu) > 0 Then
                ' For an entry "3", the key is XianMuName3 and the tag is XianMu3. The field name
                ' comes from the same key defineDetailGridLayout uses as that column's DataField.
                XianMuShowName = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & XianMu, "")
                fieldInfocolumnName = New FieldInfo
                fieldArrayListcolumnName.Add(fieldInfocolumnName)
                fieldInfocolumnName.Name = XianMuShowName
                fieldInfocolumnName.Tag = "XianMu" & XianMu
                fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
                ' These fields are typed as strings but still carry the quantity decimal format
                ' XiaoShuW2.
                fieldInfocolumnName.Format = XiaoShuW2
                fieldInfocolumnName.GetDisplayTextScript = ""
                fieldInfocolumnName.Length = 0
                fieldInfocolumnName.RTrimBlankChars = False
                fieldInfocolumnName.DBFieldName = XianMuShowName
            End If
        Next
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "价格"
        fieldInfocolumnName.Tag = "DanJia"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftFloat
        fieldInfocolumnName.Format = XiaoShuW
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "价格"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "金额"
        fieldInfocolumnName.Tag = "ZongE"
        ' 金额 uses the currency type but the same XiaoShuW format as 价格.
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftCurrency
        fieldInfocolumnName.Format = XiaoShuW
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "金额"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "数量"
        fieldInfocolumnName.Tag = "ShuLiang"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftFloat
        fieldInfocolumnName.Format = XiaoShuW2
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "数量"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "日期"
        fieldInfocolumnName.Tag = "songHuaDate"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftDateTime
        ' Dates print as year, month and day with the Chinese unit characters in this pattern.
        fieldInfocolumnName.Format = "yyyy年MM月dd日"
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "日期"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "送货单号"
        fieldInfocolumnName.Tag = "HuaDanHao"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "送货单号"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "自编单号"
        fieldInfocolumnName.Tag = "huadanhao2"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "自编单号"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "客户名称"
        fieldInfocolumnName.Tag = "souHuaDanWei"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "客户名称"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "客户地址"
        fieldInfocolumnName.Tag = "souHuaDiZi"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "客户地址"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "客户电话"
        fieldInfocolumnName.Tag = "souHuaTel"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "客户电话"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "联系人"
        fieldInfocolumnName.Tag = "souHuaRen"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "联系人"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "明细备注"
        fieldInfocolumnName.Tag = "BeiZhu"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "明细备注"
        fieldInfocolumnName = New FieldInfo
        fieldArrayListcolumnName.Add(fieldInfocolumnName)
        fieldInfocolumnName.Name = "制单人"
        fieldInfocolumnName.Tag = "zhiDan"
        fieldInfocolumnName.FieldType = gregn6Lib.GRFieldType.gftString
        fieldInfocolumnName.Format = ""
        fieldInfocolumnName.GetDisplayTextScript = ""
        fieldInfocolumnName.Length = 0
        fieldInfocolumnName.RTrimBlankChars = False
        fieldInfocolumnName.DBFieldName = "制单人"
        Dim recordsetField As gregn6Lib.IGRField
        Dim fieldInfocolumnNameField As FieldInfo
        ' Each FieldInfo is copied property by property into a new recordset field, in list order.
        For Each fieldInfocolumnNameField In fieldArrayListcolumnName
            recordsetField = recordset.Fields.Add()
            recordsetField.Name = fieldInfocolumnNameField.Name
            recordsetField.Tag = fieldInfocolumnNameField.Tag
            recordsetField.FieldType = fieldInfocolumnNameField.FieldType
            recordsetField.Format = fieldInfocolumnNameField.Format
            recordsetField.GetDisplayTextScript = fieldInfocolumnNameField.GetDisplayTextScript
            recordsetField.Length = fieldInfocolumnNameField.Length
            recordsetField.RTrimBlankChars = fieldInfocolumnNameField.RTrimBlankChars
            recordsetField.DBFieldName = fieldInfocolumnNameField.DBFieldName
        Next

        ' The columns are added after the fields, so each DataField names a field that already
        ' exists.
        defineDetailGridLayout(detailgrid, TRHeight2)
        ' Declares one group, Group1, with no ByFields and PageGroup True. It is copied into
        ' detailgrid.Groups the same way the fields are.
        Dim groupArrayListGroupName As ArrayList = New ArrayList
        Dim groupInfoGroupName As GroupInfo = New GroupInfo
        groupArrayListGroupName.Add(groupInfoGroupName)
        groupInfoGroupName.Name = "Group1"
        groupInfoGroupName.Tag = ""
        groupInfoGroupName.ByFields = ""
        groupInfoGroupName.PageGroup = True
        groupInfoGroupName.LimitsPerPage = 0
        groupInfoGroupName.SortSummaryBox = ""
        groupInfoGroupName.SortAsc = False
        groupInfoGroupName.GroupBeginScript = ""
        groupInfoGroupName.GroupEndScript = ""
        Dim grgroupsGroupName As gregn6Lib.IGRGroup
        Dim groupInfoGroupNameGroup As GroupInfo
        For Each groupInfoGroupNameGroup In groupArrayListGroupName
            grgroupsGroupName = detailgrid.Groups.Add()
            grgroupsGroupName.Name = groupInfoGroupNameGroup.Name
            grgroupsGroupName.Tag = groupInfoGroupNameGroup.Tag
            grgroupsGroupName.ByFields = groupInfoGroupNameGroup.ByFields
            grgroupsGroupName.PageGroup = groupInfoGroupNameGroup.PageGroup
            grgroupsGroupName.LimitsPerPage = groupInfoGroupNameGroup.LimitsPerPage
            grgroupsGroupName.SortSummaryBox = groupInfoGroupNameGroup.SortSummaryBox
            grgroupsGroupName.SortAsc = groupInfoGroupNameGroup.SortAsc
            grgroupsGroupName.GroupBeginScript = groupInfoGroupNameGroup.GroupBeginScript
            grgroupsGroupName.GroupEndScript = groupInfoGroupNameGroup.GroupEndScript
        Next

        ' This must come after the group loop, because defineGroupsHeaderFooter reads Groups(1).
        defineGroupsHeaderFooter(detailgrid)

    End Sub


End Class
End Namespace
