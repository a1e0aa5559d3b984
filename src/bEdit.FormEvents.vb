' Builds and drives the line-item grid of an order document editor, keeps its balance fields up to
' date, and generates document numbers. Load reads INI settings (table style, quantity formula),
' hooks Enter and arrow-key handling onto the input boxes, and starts Timer1, which later reveals
' the grid and checks that it was filled. AddNullTR names every row control as a field prefix, "_"
' and the row number, and the arrow-key handler relies on that format to find the same field in
' the neighbouring row. Payment and balance boxes call QianKuanSub through their TextChanged
' handlers. AutoHuaDanHao calls checkHuaDanHao repeatedly to skip numbers already stored in
' HuaDanBiao.
Imports System.Data.OleDb
Imports System.Web

Partial Public Class bEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds addTRcou empty rows to Table, numbering them from TRcouXu, and adds each row's controls
    ''' in the fixed column sequence below.
    ''' </summary>
    Private Sub AddNullTR(ByVal addTRcou As Integer, ByVal TRcouXu As Integer)
        Dim SubTR As String
        Dim Oneitem As Object
        Dim xuhaoX, zongX, XMuGnum As Integer

        ' Example: TRcouXu = 3 and addTRcou = 2 give rows 3 and 4; addTRcou = 0 adds nothing.
        For xuhaoX = TRcouXu To addTRcou + TRcouXu - 1
            ' The check-box column exists only when the style is not "1" and snkeyYes356 is set,
            ' so the other paths must not expect PuTongJi_ controls.
            If DanTableStyle <> "1" And snkeyYes356 Then
                '-- 添加到 ChkPTab --
                addCheckBox(Table, "PuTongJi_" & xuhaoX, 5)
            End If

            '-- 添加到 Tab --
            addLabel(Table, "XuHaoV_" & xuhaoX, xuhaoX, NeiRongFont, NeiRongFSize, 5)

            ' Optional columns 9 and 10 come before the item key; each appears only when the INI
            ' gives it a non-empty XianMuName, and its width falls back to 10.
            XMuGnum = 9
            SubTR = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & XMuGnum, "")
            If Len(SubTR) > 0 Then
                zongX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & XMuGnum, 10)
                addTextBox(Table, "XianMu" & XMuGnum & "_" & xuhaoX, "", NeiRongFont, NeiRongFSize, zongX)
            End If

            XMuGnum = 10
            SubTR = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & XMuGnum, "")
            If Len(SubTR) > 0 Then
                zongX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & XMuGnum, 10)
                addTextBox(Table, "XianMu" & XMuGnum & "_" & xuhaoX, "", NeiRongFont, NeiRongFSize, zongX)
            End If

            '-- 货品编号 --
            addTextBox(Table, "SPKey_" & xuhaoX, "", NeiRongFont, NeiRongFSize, ShowPinWidth)
            '-- 货品选择跳出 --
            addButton(Table, "SPB_" & xuhaoX, "◆", NeiRongFont, NeiRongFSize, 5)

            EditToObj("XuHaoV_" & xuhaoX, 0, "tag")

            '-- 货品属性 --
            For Each Oneitem In XMuAllS
                ' Entries that are empty or whose numeric value is 6 or more are skipped here,
                ' because columns 6 to 10 are placed by the fixed blocks elsewhere in the row.
                If Len(Oneitem) > 0 And Num(Oneitem) < 6 Then
                    zongX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & Oneitem, 10)
                    addTextBox(Table, "XianMu" & Oneitem & "_" & xuhaoX, "", NeiRongFont, NeiRongFSize, zongX)
                End If
            Next

            '-- 数量 --
            addTextBox(Table, "ShuLiang_" & xuhaoX, "", NeiRongFont, NeiRongFSize, ShuLiangWidth)

            '对账专用1
            XMuGnum = 6
            ' Columns 6 and 7 sit right after the quantity, with the same INI name check as
            ' columns 9 and 10.
            SubTR = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & XMuGnum, "")
            If Len(SubTR) > 0 Then
                zongX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & XMuGnum, 10)
                addTextBox(Table, "XianMu" & XMuGnum & "_" & xuhaoX, "", NeiRongFont, NeiRongFSize, zongX)
            End If
            '对账专用2
            XMuGnum = 7
            SubTR = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & XMuGnum, "")
            If Len(SubTR) > 0 Then
                zongX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & XMuGnum, 10)
                addTextBox(Table, "XianMu" & XMuGnum & "_" & xuhaoX, "", NeiRongFont, NeiRongFSize, zongX)
            End If

            '-- 成本价 --
            If HuaType = 1 And ActEdit = False Then
                ' The cost-price box is added only when HuaType is 1 and a new document is being
                ' made (ActEdit is False).
                addTextBox(Table, "ChengBenJia_" & xuhaoX, "", NeiRongFont, NeiRongFSize, DanJiaWidth)
            End If
            '-- 单价 --
            addTextBox(Table, "DanJia_" & xuhaoX, "", NeiRongFont, NeiRongFSize, DanJiaWidth)

            ' Column 8 is placed between the unit price and the total.
            XMuGnum = 8
            SubTR = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuName" & XMuGnum, "")
            If Len(SubTR) > 0 Then
                zongX = EditIniFile.ReadIni(seINIFile, "XianMuShow", "XianMuWidth" & XMuGnum, 10)
                addTextBox(Table, "XianMu" & XMuGnum & "_" & xuhaoX, "", NeiRongFont, NeiRongFSize, zongX)
            End If

            '-- 总额 --
            addTextBox(Table, "ZongE_" & xuhaoX, "", NeiRongFont, NeiRongFSize, ZongEWidth)
            '-- 备注 --
            addTextBox(Table, "BeiZhu_" & xuhaoX, "", NeiRongFont, NeiRongFSize, BeiZhuWidth)
        Next

        ErrLogSub(GetSub.Name(), GetSub.Line())
    End Sub

    ''' <summary>
    ''' Returns the stored YuQianKuan of the named counterparty, or 0 when the name is empty or no
    ''' row matches. Both a SQL text and a json request are built and passed together to myrs.open.
    ''' </summary>
    Private Function GetQianKuan(ByVal souHuaDanWeiVar As String,
                                 Optional ByVal HuaTypeVar As Integer = 0) As Single
        Dim sDatas As String
        Dim QKmyrs As New myrs
        Dim sSql As String

        If Len(souHuaDanWeiVar) = 0 Then
            GetQianKuan = 0 : Exit Function
        End If
        ' Single quotes in the name are doubled so it stays inside the SQL string literal.
        sSql = "Select YuQianKuan,souHuaDanWei from [souHuaDanWei] where HuaType=" & HuaType & " and souHuaDanWei='" & Replace(souHuaDanWeiVar, "'", "''") & "'"
        sDatas = json.getdata1("shdw", "qb", "1", "", "ht", HuaTypeVar, "shdw", souHuaDanWeiVar, "", "")

        QKmyrs.open(sSql, sDatas, "", 1, 1)
        If QKmyrs.eof = False Then
            GetQianKuan = Num(QKmyrs.v("YuQianKuan"))
        Else
            GetQianKuan = 0
        End If
        '-- 关闭连接 --
        QKmyrs.close("")
    End Function

    ''' <summary>
    ''' Recomputes the running balance as old balance plus (total minus paid), e.g. old 100, total
    ''' 250, paid 200 gives 150, and this document alone owes 50. Both results are formatted to
    ''' XiaoShuWS decimals. On Error Resume Next lets a failing step be skipped while the rest still
    ''' runs.
    ''' </summary>
    Private Sub QianKuanSub()

        On Error Resume Next

        ' The whole calculation is turned off when snkeyYes023 is False.
        If snkeyYes023 = False Then Exit Sub

        Dim souHuaDanWeiVar As String
        Dim souHuaDanWeiOldVar As String
        Dim HeJiJinEVar As Single
        Dim YiFuKuanEVar As Single
        Dim YuQianKuanEVar As Single
        Dim YuQianKuanEOldVar As Single

        souHuaDanWeiVar = Trim(souHuaDanWeiT.Text)
        souHuaDanWeiOldVar = Trim(souHuaDanWeiOldT.Text)

        HeJiJinEVar = Num(HeJiJinET.Text)                   '-- 合计金额 --
        YuQianKuanEOldVar = Num(YuQianKuanOldT.Text)        '-- 旧欠款 --
        YiFuKuanEVar = Num(YiFuKuanT.Text)                  '-- 已付款 --

        ' When an edited document's counterparty was changed from a non-empty original, the second
        ' balance group is shown and YuQianKuanT2 gets the old figure; the variable itself is
        ' recomputed below.
        If ActEdit = True And Trim(souHuaDanWeiVar) <> souHuaDanWeiOldVar And Len(souHuaDanWeiOldVar) > 0 Then
            GroupBox6.Visible = True
            YuQianKuanEVar = Num(YuQianKuanOldT2.Text)      '-- 旧欠款 --
            YuQianKuanT2.Text = YuQianKuanEVar
        End If

        YuQianKuanEVar = YuQianKuanEOldVar + (HeJiJinEVar - YiFuKuanEVar)

        ' Rounds through a fixed-point string, e.g. XiaoShuWS = 2 gives format "f2" and turns
        ' 150.456 into 150.46.
        YuQianKuanEVar = YuQianKuanEVar.ToString("f" & XiaoShuWS)
        YuQianKuanT.Text = YuQianKuanEVar

        DanQianKuanT.Text = (HeJiJinEVar - YiFuKuanEVar).ToString("f" & XiaoShuWS)
    End Sub

    ''' <summary>
    ''' Returns True when no HuaDanBiao row has this type and number, meaning the number is free.
    ''' There is no declared return type, so callers get the Boolean as an Object.
    ''' </summary>
    Private Function checkHuaDanHao(ByVal HuaTypeVar As Integer,
                                             ByVal HuaDanHaoVar As String)
        Dim strSql As String
        Dim fRs As New myrs
        Dim fXJam As String
        strSql = "select HuaType,HuaDanHao from HuaDanBiao where HuaType=" & HuaTypeVar & " and HuaDanHao='" & Replace(HuaDanHaoVar, "'", "''") & "'"
        fXJam = json.getdata1("hdb", "qb", "1", "", "ht", HuaTypeVar, "hdh", HuaDanHaoVar, "", "")
        '-- 打开记录集 ---------------------------
        fRs.open(strSql, fXJam, "", 1, 1)

        If fRs.eof Then
            checkHuaDanHao = True
        Else
            checkHuaDanHao = False
        End If

        '-- 关闭连接 --
        fRs.close("")

        fRs = Nothing
    End Function

    ''' <summary>
    ''' Takes the highest numeric HuaDanHao of this type and derives the next number from it. Rule 1
    ''' adds 1 until the number is free, and rule 2 uses today's date plus a counter. Any other
    ''' HaoTypeVar returns "".
    ''' </summary>
    Private Function AutoHuaDanHao(ByVal HuaTypeVar As Integer, ByVal HaoTypeVar As Integer) As String
        '自动过滤已有的编号 继续加1
        Dim AutoHDHao As String = ""
        Dim autoHuaDanHaoVar As String = ""
        Dim iLen As String
        Dim i, Number As Integer
        Dim Flu As New myrs()
        Dim autoHuaDanHaoTemp As String
        Dim fXJam As Object
        Dim strSql As String
        Dim NowDateToStr As String
        Dim zeroNum As Integer
        Dim zeroNump As String

        ' isnumeric must be compared with 1 on MsSql, while the other database accepts its result
        ' directly as a condition.
        If DataTpye = "MsSql" Then
            strSql = "select top 1 HuaType,HuaDanHao from HuaDanBiao where HuaType=" & HuaTypeVar & " and isnumeric(HuaDanHao)=1 order by HuaDanHao desc"
        Else
            strSql = "select top 1 HuaType,HuaDanHao from HuaDanBiao where HuaType=" & HuaTypeVar & " and isnumeric(HuaDanHao) order by HuaDanHao desc"
        End If
        Flu.open(strSql, "", "hdh", 1, 1)
        If Flu.eof = False Then
            autoHuaDanHaoVar = Flu.v("HuaDanHao")
        End If
        '-- 关闭连接 --
        Flu.close("")
        fXJam = Nothing

        If Len(Trim(autoHuaDanHaoVar)) = 0 Then
            ' Seed used when no numeric number exists yet: HuaType 1 gives 1*4+1 = 5, then "5" &
            ' "00001" = "500001".
            autoHuaDanHaoVar = HuaType * 4 + 1 & "00001"
        End If

        If HaoTypeVar = 1 Then
            '-- 编号规则 1 ，每次加1 --
            Do While checkHuaDanHao(HuaType, autoHuaDanHaoVar) = False
                If Len(Trim(autoHuaDanHaoVar)) > 0 And IsNumeric(autoHuaDanHaoVar) Then
                    ' Keeps the original width so leading zeros survive the numeric add: "000123"
                    ' becomes 124, then three zeros are put back to give "000124", while "0999"
                    ' becomes "1000" with no padding.
                    iLen = CStr(Len(autoHuaDanHaoVar))
                    autoHuaDanHaoVar = autoHuaDanHaoVar + 1
                    zeroNum = iLen - Len(autoHuaDanHaoVar)
                    For i = 1 To zeroNum
                        autoHuaDanHaoTemp = autoHuaDanHaoVar
                        autoHuaDanHaoVar = "0" & autoHuaDanHaoTemp
                    Next i
                End If
            Loop
            AutoHDHao = autoHuaDanHaoVar
        ElseIf HaoTypeVar = 2 Then
            '-- 编号规则 2 ，按日期 【201609261】 末尾3位数 --

            zeroNump = Strings.Left(autoHuaDanHaoVar, 8)
            NowDateToStr = Now.ToString("yyyyMMdd") '-- 本机的日期 年月日 --
            ' Same day: the suffix keeps its width and is incremented, e.g. suffix "007" becomes
            ' "008". "999" becomes 1000, which the "000" format prints as "1000", so the number
            ' grows by one digit.
            If zeroNump = NowDateToStr Then '-- 相同 --
                zeroNum = Len(autoHuaDanHaoVar) - 8
                Number = CInt(Strings.Right(autoHuaDanHaoVar, zeroNum)) + 1
                autoHuaDanHaoVar = NowDateToStr & Number.ToString(New String("0"c, zeroNum))
            Else
                ' On a new day the counter restarts at 501 for HuaType 1 and at 001 for the
                ' others.
                If HuaType = 1 Then
                    autoHuaDanHaoVar = NowDateToStr & "501"
                Else
                    autoHuaDanHaoVar = NowDateToStr & "001"
                End If
            End If
            AutoHDHao = autoHuaDanHaoVar
        End If

        Return AutoHDHao

    End Function

    ''' <summary>
    ''' After confirmation, the detail rows in DanNeiRong are deleted before the header row in
    ''' huaDanBiao. Each delete runs only when EditID is non-empty, and the form closes either way.
    ''' </summary>
    Private Sub DelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelB.Click
        '-- 删除 --
        If MessageBox.Show("警告：正准备【删除】对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            Dim SqlStr As String
            SqlStr = "Delete from DanNeiRong where HuaDanID=" & EditID
            If Len(EditID) > 0 Then
                Conexe(SqlStr)
            End If

            SqlStr = "Delete from huaDanBiao where id=" & EditID
            If Len(EditID) > 0 Then
                Conexe(SqlStr)
            End If
            Close()
        End If
        ErrLogSub(GetSub.Name(), GetSub.Line())
    End Sub

    ''' <summary>
    ''' Saves with mode 1 (save and print).
    ''' </summary>
    Private Sub SaveAndPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAndPrint.Click
        '-- 保存打印 --
        saveData(1)
        ErrLogSub(GetSub.Name(), GetSub.Line())
    End Sub


    ''' <summary>
    ''' When an edited document's counterparty text no longer matches the original kept in Tag, the
    ''' group for the old counterparty is shown.
    ''' </summary>
    Private Sub souHuaDanWeiT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles souHuaDanWeiT.LostFocus
        '-- 是否建立新单位 ---
        If ActEdit = True And Trim(souHuaDanWeiT.Text) <> Trim(souHuaDanWeiT.Tag) Then
            GroupBoxOld.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the counterparty search with whatever has been typed so far.
    ''' </summary>
    Private Sub souHuaDanWeiT_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles souHuaDanWeiT.MouseDoubleClick
        SoDanWeiShow(souHuaDanWeiT.Text)
        ErrLogSub(GetSub.Name(), GetSub.Line())
    End Sub


    ''' <summary>
    ''' Saves with mode 2 (save and add).
    ''' </summary>
    Private Sub SaveAndAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAndAdd.Click
        '-- 保存添加 --
        saveData(2)
        ErrLogSub(GetSub.Name(), GetSub.Line())
    End Sub

    ''' <summary>
    ''' The grid stays hidden until Timer1 fires, so it is not seen while it is being built. Layout
    ''' is suspended while the settings and controls are applied.
    ''' </summary>
    Private Sub bEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DoubleBuffered = True

        SuspendLayout()

        Table.Visible = False
        Css(Me)

        SoDBox.BackColor = BoxBackColor
        SoPBox.BackColor = BoxBackColor

        DanTableStyle = EditIniFile.ReadIni(seINIFile, "setup", "DanTableStyle", "")

        ' Without snkeyYes023 the plain table style "1" is forced whatever the INI says.
        If snkeyYes023 = False Then DanTableStyle = "1"
        '-- 条码 --
        TiaoMaSetName = EditIniFile.ReadIni(seINIFile, "setup2", "TiaoMaSetName", "shangpintiaoma")
        '-- 数量 --
        XMuNum0 = 1
        ' Each style picks a quantity formula over column placeholders. Style 88 reads its formula
        ' from the INI only when snkeyYes356 is set, and style 62 subtracts instead of multiplying
        ' and clears XMuNum0.
        If DanTableStyle = "88" And snkeyYes356 Then
            '-- 任意列，ini设置 --
            ShuLiangJS = EditIniFile.ReadIni(seINIFile, "setup2", "ShuLiangJS", "")
        ElseIf DanTableStyle = "3" Then
            ShuLiangJS = " 栏目1 * 栏目2 * 栏目3 "
        ElseIf DanTableStyle = "7" Then
            ShuLiangJS = " 栏目2 * 栏目3 * 栏目4 "
        ElseIf DanTableStyle = "8" Then
            ShuLiangJS = " 栏目3 * 栏目4 * 栏目5 "
        ElseIf DanTableStyle = "4" Then
            ShuLiangJS = " 栏目2 * 栏目3 "
        ElseIf DanTableStyle = "6" Then
            ShuLiangJS = " 栏目3 * 栏目4 "
        ElseIf DanTableStyle = "62" Then
            ShuLiangJS = " 栏目3 - 栏目4 " : XMuNum0 = 0
        ElseIf DanTableStyle = "5" Then
            ShuLiangJS = " 栏目2 * 栏目3 * 栏目4 * 栏目5 "
        End If
        ' Placeholders become control-name prefixes, e.g. " 栏目3 * 栏目4 " becomes " XianMu3 *
        ' XianMu4 ", matching the XianMu boxes built by AddNullTR. An empty formula is left alone.
        If Len(ShuLiangJS) > 2 Then ShuLiangJS = Replace(ShuLiangJS, "栏目", "XianMu")

        title.SetToolTip(souHuaDanWeiT, "输入关键字 自动搜索显示 如 公司 输入 gs ")
        '-- 复制个体 ---------------------------------------------
        CopyOKSub(Me, title, "个体版√", "YiFuKuanT,YuQianKuanOldT,YuQianKuanT,SaveAndPrint,SaveAndAdd,PageT,updatePin")

        '-- 复制企业 ---------------------------------------------
        CopyOKSub(Me, title, "企业版√", "souHuaDanWeiTypeT")

        '-- 接收回车 设置 -----------------------------------------
        If snkeyYes023 Then
            ' Enter and arrow-key navigation is installed only when snkeyYes023 is set.
            KeySub(Me)
        End If

        ' One-shot timer; its first tick reveals the grid.
        Timer1.Enabled = True

        ResumeLayout(True)
        PerformLayout()
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively and attaches bEdit_KeyUp to every TextBox and ComboBox
    ''' except the counterparty box and the item-key boxes. It matches the exact type name, so
    ''' subclasses of these controls are not matched.
    ''' </summary>
    Private Sub KeySub(ByVal BoxV) '-- 接收回车 设置 --
        Dim oneBox As Control
        Dim BoxBName As String

        On Error Resume Next
        For Each oneBox In BoxV.Controls  '-- 遍历

            BoxBName = oneBox.GetType.Name.ToString
            ' Nested containers are handled before the control's own check, so boxes inside panels
            ' and group boxes are reached.
            If oneBox.HasChildren Then KeySub(oneBox)

            If (BoxBName = "TextBox" Or BoxBName = "ComboBox") And oneBox.Name <> "souHuaDanWeiT" And InStr(oneBox.Name, "SPKey") = 0 Then

                AddHandler oneBox.KeyUp, AddressOf Me.bEdit_KeyUp
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab. Up and Down move to the same field in the previous or next row,
    ''' for text boxes only.
    ''' </summary>
    Private Sub bEdit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}") '-- 按回车 为 按 TAB键 --
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            '-- 按上下 键 自动脱出焦点 取下一个 或上一个 --
            Dim objName As String
            Dim objMMM As Integer
            Dim newName As String
            Dim NextOBJ As String = ""

            objName = sender.name.ToString()

            If sender.GetType.Name.ToString = "TextBox" And InStr(objName, "_") > 0 Then

                objMMM = InStr(objName, "_")
                newName = Strings.Left(objName, objMMM)
                ' The row number is the text after the first underscore: "ShuLiang_3" gives prefix
                ' "ShuLiang_" and row 3, so Up moves to "ShuLiang_2". A suffix that is not a
                ' number makes CInt raise.
                Dim newNr As Integer = CInt(Strings.Right(objName, Len(objName) - objMMM))
                If e.KeyCode = Keys.Up Then
                    newNr -= 1
                Else
                    newNr += 1
                End If
                ' Moves only within rows 1 to DanHangShu, so Up on row 1 and Down on the last row
                ' do nothing.
                If newNr > 0 And newNr <= DanHangShu Then '-- 有效数字 --
                    NextOBJ = newName & newNr
                    GetToObj(NextOBJ, "fs")
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Both the paid box and the single-document balance box trigger the recalculation, but only
    ''' when their text is a number.
    ''' </summary>
    Private Sub YiFuKuanT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YiFuKuanT.TextChanged, DanQianKuanT.TextChanged
        If NONum(sender) Then Exit Sub
        QianKuanSub()
    End Sub
    ''' <summary>
    ''' Writes the total in words whenever the total box holds a number.
    ''' </summary>
    Private Sub HeJiJinET_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeJiJinET.TextChanged

        On Error Resume Next

        If isNum(HeJiJinET.Text) = True Then
            HeJiDaXieT.Text = ZhuanDaXie.ConvertToCapsString(HeJiJinET.Text)
        End If

    End Sub
    Private Sub YuQianKuanOldT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YuQianKuanOldT.TextChanged
        If NONum(sender) Then Exit Sub
        QianKuanSub()
    End Sub
    Private Sub souHuaDanWeiT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles souHuaDanWeiT.TextChanged
    End Sub

    ''' <summary>
    ''' Keeps the selected page and reloads the item list with the filters stored in the Tags of
    ''' SoPBox and SoPList.
    ''' </summary>
    Private Sub PageT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageT.SelectedIndexChanged
        PPage = PageT.SelectedItem
        SoShangPinShow(sender, SoPBox.Tag, SoPList.Tag)
    End Sub

    ''' <summary>
    ''' Keeps the selected page and reruns the counterparty search.
    ''' </summary>
    Private Sub Page2T_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Page2T.SelectedIndexChanged
        DPage = Page2T.SelectedItem
        SoDanWeiShow(souHuaDanWeiT.Text)
    End Sub

    ''' <summary>
    ''' True tells the caller to skip: empty text is skipped silently, and non-numeric text is
    ''' skipped after a message.
    ''' </summary>
    Private Function NONum(ByVal sender As System.Object) As Boolean
        Dim TestV As String = sender.text
        If Len(TestV) = 0 Then
            NONum = True
        ElseIf Len(TestV) > 0 And Not IsNumeric(sender.text) Then
            MsgBox("此输入框必须为数字")
            NONum = True
        Else
            NONum = False
        End If
    End Function

    ''' <summary>
    ''' Docks the button to fill its cell, so the container decides its final size. Buttons whose
    ''' name contains "SPB" get the item-import tooltip.
    ''' </summary>
    Public Sub addButton(ByVal ObjV As Object, ByVal NameV As String, ByVal StrV As String, _
                       ByVal FontV As String, ByVal FontSV As Integer, ByVal WidthV As Integer)
        Dim SaveObj As New Button
        With SaveObj
            .Dock = DockStyle.Fill
            .Width = WidthV * pxShu3
            .Height = 20
            .Name = NameV
            .Text = StrV
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .BackgroundImage = My.Resources.bor4bg
            .Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            .Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
            .Visible = True
            AddHandler .Click, AddressOf addObjB_Click
        End With
        ObjV.Controls.Add(SaveObj)
        If InStr(NameV, "SPB") > 0 Then
            title.SetToolTip(SaveObj, "【显示货品信息】点击快速导入")
        End If
        ErrLogSub(GetSub.Name(), GetSub.Line())
    End Sub

    ''' <summary>
    ''' The row number is taken from the name, e.g. "SPB_3" gives "3". Row 1 also calls
    ''' SoDListClick(1) before the item list is shown for that row.
    ''' </summary>
    Private Sub addObjB_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myB As Button
        Dim objVar As String
        Dim objVar1 As String
        myB = CType(sender, Button)

        objVar = sender.Name
        objVar1 = Replace(objVar, "SPB_", "")

        If objVar1 = "1" Then
            SoDListClick(1)
        End If
        SoShangPinShow(sender, "", objVar1)
    End Sub

    Private Sub DWB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DWB.Click
        SoDanWeiShow(souHuaDanWeiT.Text)
    End Sub

    ''' <summary>
    ''' Opens the settings form on its help page.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        PostTo("gSetup", "show=help")
        showMidfrm(New gSetup, "查看 设置说明 >> 出货单 页面 说明", "")
    End Sub

    ''' <summary>
    ''' Checking the box forces the plain style, and unchecking it does not restore the previous
    ''' style.
    ''' </summary>
    Private Sub PuTongBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PuTongBox1.CheckedChanged
        If PuTongBox1.Checked = True Then DanTableStyle = "1"
    End Sub

    Private Sub bEdit_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Runs once. It stops the timer, shows the grid, and treats a missing SPKey_2 control as a
    ''' grid that was built with too few rows.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Table.Visible = True
        TableBox.Visible = True

        Dim ox = Table.Controls.Item("SPKey_2")
        If ox Is Nothing Then
            MsgBox("表单行数 不完整 , 请点上面 【一键重启】 关闭退出软件 重新打开")
        End If

    End Sub

End Class
