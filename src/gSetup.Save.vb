Imports System.IO

Partial Public Class gSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the settings form back to the INI file (seINIFile), fills in default detail column
    ''' names, may rebuild a print template, and finally reopens the RepShow preview so it reflects
    ''' the new settings.
    ''' </summary>
    Private Sub Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Save.Click
        Dim DanjuType2 As String
        DanjuType2 = DanTableStyle
        ' The flag is "1" or empty, the same form that seTextSub writes for a ticked or unticked
        ' CheckBox.
        If showNullTRT.Checked = True Then
            showNullTR = "1"
        Else
            showNullTR = ""
        End If
        ' The radio buttons are tested in this order and the first ticked one wins; if none is
        ' ticked the style falls back to "1".
        If Me.TableStyle4.Checked Then
            DanTableStyle = "4"
        ElseIf Me.TableStyle6.Checked Then
            DanTableStyle = "6"
        ElseIf Me.TableStyle62.Checked Then
            DanTableStyle = "62"
        ElseIf Me.TableStyle3.Checked Then
            DanTableStyle = "3"
        ElseIf Me.TableStyle7.Checked Then
            DanTableStyle = "7"
        ElseIf Me.TableStyle8.Checked Then
            DanTableStyle = "8"
        ElseIf Me.TableStyle2.Checked Then
            DanTableStyle = "2"
        ElseIf Me.TableStyle5.Checked Then
            DanTableStyle = "5"
        ElseIf Me.TableStyle88.Checked Then
            DanTableStyle = "88"
        Else
            DanTableStyle = "1"
        End If
        WriteIni(seINIFile, "setup", "DanTableStyle", DanTableStyle)
        ' TiaoMaSetName is set by TiaoMaSetNameT_SelectedIndexChanged; eShangPin reads this key to
        ' choose which column its barcode search matches against.
        WriteIni(seINIFile, "setup2", "TiaoMaSetName", TiaoMaSetName)

        ' A name typed in the box without choosing an item (SelectedIndex below zero) is stored as
        ' typed, with no mapping to a .grf file name; a chosen item was already mapped by
        ' seMFileBox_SelectedIndexChanged.
        If seMFileBox.SelectedIndex < 0 Then seMFile = seMFileBox.Text
        WriteIni(seINIFile, "setup2", "seMFile", seMFile)
        '********** 保存 明细
        Dim iL = 1, seMFilePath, pwdnew, XianMuName As String
' Visits detail columns 1 to 10; for the current table style, each column left blank gets that
' style's default name, and the result is written back into its XianMuShow text box.
Do While iL <= 10
            XianMuName = PGetToObj(XianMuShow, "XianMuName" & iL & "T", "")
            ' Only empty names are replaced, so a name the user typed is always kept; style "2",
            ' for example, fills columns 1 to 5 only.
            If DanTableStyle = "2" Then
                If Len(XianMuName) = 0 And iL = 1 Then XianMuName = "箱数"
                If Len(XianMuName) = 0 And iL = 2 Then XianMuName = "包装"
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "单位"
                If Len(XianMuName) = 0 And iL = 4 Then XianMuName = "体积"
                If Len(XianMuName) = 0 And iL = 5 Then XianMuName = "总体积"
            ElseIf DanTableStyle = "3" Then
                If Len(XianMuName) = 0 And iL = 1 Then XianMuName = "长"
                If Len(XianMuName) = 0 And iL = 2 Then XianMuName = "宽"
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "数量3"
            ElseIf DanTableStyle = "7" Then
                If Len(XianMuName) = 0 And iL = 2 Then XianMuName = "长"
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "宽"
                If Len(XianMuName) = 0 And iL = 4 Then XianMuName = "数量4"
            ElseIf DanTableStyle = "8" Then
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "长"
                If Len(XianMuName) = 0 And iL = 4 Then XianMuName = "宽"
                If Len(XianMuName) = 0 And iL = 5 Then XianMuName = "数量5"
            ElseIf DanTableStyle = "4" Then
                If Len(XianMuName) = 0 And iL = 2 Then XianMuName = "件数"
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "每件数量"
            ElseIf DanTableStyle = "6" Then
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "件数"
                If Len(XianMuName) = 0 And iL = 4 Then XianMuName = "每件数量"
            ElseIf DanTableStyle = "62" Then
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "毛重"
                If Len(XianMuName) = 0 And iL = 4 Then XianMuName = "皮重"
            ElseIf DanTableStyle = "847260919" Then
                If Len(XianMuName) = 0 And iL = 1 Then XianMuName = "颜色1"
                If Len(XianMuName) = 0 And iL = 2 Then XianMuName = "数量1"
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "颜色2"
                If Len(XianMuName) = 0 And iL = 4 Then XianMuName = "数量2"
                If Len(XianMuName) = 0 And iL = 5 Then XianMuName = "颜色3"
                If Len(XianMuName) = 0 And iL = 6 Then XianMuName = "数量3"
                If Len(XianMuName) = 0 And iL = 7 Then XianMuName = "颜色4"
                If Len(XianMuName) = 0 And iL = 8 Then XianMuName = "数量4"
                If Len(XianMuName) = 0 And iL = 9 Then XianMuName = "颜色5"
                If Len(XianMuName) = 0 And iL = 10 Then XianMuName = "数量5"
            ElseIf DanTableStyle = "5" Then
                If Len(XianMuName) = 0 And iL = 2 Then XianMuName = "长"
                If Len(XianMuName) = 0 And iL = 3 Then XianMuName = "宽"
                If Len(XianMuName) = 0 And iL = 4 Then XianMuName = "高"
                If Len(XianMuName) = 0 And iL = 5 Then XianMuName = "根数"
            End If
            ' Keeps a detail column from sharing its name with the quantity column: if
            ' ShuLiangNameT holds "数量" and column 3 is named "数量", column 3 becomes "数量3".
            If Len(XianMuName) > 0 And XianMuName = ShuLiangNameT.Text Then XianMuName = XianMuName & iL
            ToObjEdit(XianMuShow, "XianMuName" & iL & "T", XianMuName, "")
            iL = iL + 1
Loop
' Must run after the loop above, because seStart(1) saves the XianMuShow text boxes, including the
' defaults just put into them.
seStart(1)
        ' When sessShdsk is "lock", the rows per note just saved by seStart are read back and
        ' capped at 8, and the cap is written to the INI file.
        If sessShdsk = "lock" Then
        DanHangShu = Num(ReadIni(seINIFile, "setup", "DanHangShu", "5"))
            If DanHangShu > 8 Then
                DanHangShu = 8
                WriteIni(seINIFile, "setup", "DanHangShu", DanHangShu)
            End If
        End If
        ' Without snkeyYes023 the style chosen above is replaced by "1", overwriting the value
        ' written a few lines earlier.
        If snkeyYes023 = False Then
            DanTableStyle = "1"
            WriteIni(seINIFile, "setup", "DanTableStyle", DanTableStyle)
        End If
        ' The new password is stored only when the box is non-empty after trimming; it is saved as
        ' its MD5 for the current user unabcd, with single quotes in the name doubled.
        pwdnew = Trim(pwdnewT.Text)
        If Len(pwdnew) > 0 Then
            '# 保存登录密码
            Conexe("update admin set pwd='" & MD5(pwdnew) & "' where UserName='" & Replace(unabcd, "'", "''") & "' ")
        End If
        If showloginYEST.Checked Then
            showloginYES = "1"
        Else
            showloginYES = "0"
        End If
        Conexe("update dataAbout set showloginYES='" & showloginYES & "'")
        ' Runs after all the INI writes above have been made.
        XianMuSub()

        '*************
        seMFilePath = AppPath & "\数据备份\" & SaveToFile
        ' SaveToFile is non-empty only when RopFileSe maps a known format, and only then is a
        ' template generated under the 数据备份 folder.
        If Len(SaveToFile) > 0 Then
            If File.Exists(seMFilePath) = True Then
                ' The existing template is copied to the same name with "备份" appended, replacing
                ' any earlier backup, before the new template overwrites it.
                File.Copy(seMFilePath, seMFilePath & "备份", True) '备份
            End If
            Dim NeiRongTRHeight0 As String, PrintLeftJU As Double, PrintTopJU As Double, PrintLeftBianJuT As String, NeiRongTRHeight As String
            PrintTopJU = ReadIni(seINIFile, "setup", "PrintTopBianJu", "5")
            PrintLeftJU = ReadIni(seINIFile, "setup", "PrintLeftBianJu", "5")
            NeiRongTRHeight = ReadIni(seINIFile, "setup", "NeiRongTRHeight", "6")
            Dim seHtHeight = NeiRongTRHeight
            ' Row height becomes the value passed to the template: a "px" value goes through
            ' pxTOpt and is divided by 21.77, a plain number is divided by 10 (the default "6"
            ' gives 0.6000), and anything else falls back to 0.6.
            If InStr(seHtHeight, "px") > 0 Then
                seHtHeight = FormatNumber(pxTOpt(seHtHeight) / 21.77, 4, TriState.True)
            ElseIf Len(seHtHeight) > 0 And IsNumeric(seHtHeight) Then
                seHtHeight = FormatNumber(seHtHeight / 10, 4, TriState.True)
            Else
                seHtHeight = 0.6
            End If
            ' Both margins are divided by 10 before being passed on; the default "5" gives 0.5.
            NeiRongTRHeight0 = PrintTopJU / 10
            PrintLeftBianJuT = PrintLeftJU / 10

            Dim Report1 As New gregn6Lib.GridppReport()
            GridReport.NoteTemplate.createReport(Report1, seHtHeight, NeiRongTRHeight0, PrintLeftBianJuT)
            Report1.SaveToFile(seMFilePath)
            WriteIni(seINIFile, "setup3", "RepPageOK", 3)
            ShowMsg = " 保存成功 并生成模板"
            ShowMsg2 = " 保存设置成功 并生成 到 模板 " & SaveToFile
        Else
            ShowMsg = " 保存成功 "
            ShowMsg2 = " 保存设置成功 "
        End If
        Me.Text = ShowMsg2
        Save.Text = ShowMsg
        ' For the wjson and MsSql data types the whole INI text is sent on, but only when it
        ' contains a [setup] section, so a file without that section is not sent.
        If DataTpye = "wjson" Or DataTpye = "MsSql" Then
            Dim seSRI = GetTxtFile(seINIFile, 0)
            If InStr(seSRI, "[setup]") > 0 Then
                json.ajaxSEdata(seSRI)
            End If
        End If
        ErrLogSub(GetSub.Name, GetSub.Line)
        ' Any open RepShow is closed first so that the preview opened next is built from the
        ' settings just saved.
        If My.Application.OpenForms("RepShow") IsNot Nothing Then
            My.Application.OpenForms("RepShow").Close()
        End If
        showMidfrm(New RepShow(), "显示 设置 样式效果 出货单 ", "")
    End Sub
    ''' <summary>
    ''' With ActVar 1 each listed setting is written from its control into the INI file; any other
    ''' value reads the INI file back into the controls.
    ''' </summary>
    Private Sub seStart(ByVal ActVar As Int16)
        seTextSub(ActVar, "setup", "XiaoShouBeiShu,GongSiName,DanTitleStr,PrintLeftBianJu,PrintTopBianJu,PrintPageWidth,PrintPageHeight")
        seTextSub(ActVar, "setup", "DanTitleFSize,DanTitleFont,NeiRongTitleFSize,NeiRongTitleFont,NeiRongFSize,NeiRongFont,BackImges")
        seTextSub(ActVar, "setup", "souHuaDanWeiTitle,souHuaDiZiTitle,souHuaRenTitle,seDanWeiType,zhiDan,songHuaRen,KeFuTel")
        seTextSub(ActVar, "setup2", "GSiNameLeft,ShowDanNameText1,GongSiName2,GongSiName3,DanWeiJiShu,PaperName,ShuLiangJS")
        seTextSub(ActVar, "setup", "NeiRongTRHeight,DanHangShu,DanHangShuRuKu,DanXvHaoShow,showNullTR,ShowDanRightText2")
        seTextSub(ActVar, "setup", "DateHuaDanHao,ShowDanTypeText,ShowDanTypeText2,ShowDanTypeText3")
        seTextSub(ActVar, "setup2", "showTextUP1,showTextUP2,HeJiTR,showTextDown1,YiFuKuanTo0,FontBold,BorderStyle,XiaoShuWS,XiaoShuWS2")

        seTextSub(ActVar, "setup", "DanTitleStrRuKu,souHuaDanWeiTitleRuKu,souHuaDiZiTitleRuKu,souHuaRenTitleRuKu,zhiDanRuKu,KeFuTelRuKu,songHuaRenRuKu,PrintPageWidth2,PrintPageHeight2")
        seTextSub(ActVar, "setup2", "showTextRuKuUP1,showTextRuKuUP2,showTextRuKuDown1,ShowDanTypeTextRuKu,ShowDanTypeText2RuKu,ShowDanTypeText3RuKu,ShowDanRightText2RuKu")
        Dim xmConName, sg, contypeName, SaveKey As String
        SaveKey = "XianMuShow"
        ' Only TextBoxes inside XianMuShow are stored; those whose name contains "XH" go to the
        ' XianMuXH section and the rest to XianMuShow.
        For Each conT As Control In XianMuShow.Controls
            xmConName = conT.Name.ToString
            contypeName = conT.GetType.Name.ToString
            sg = conT.Text
            If InStr(xmConName, "XH") > 0 Then
                SaveKey = "XianMuXH"
            Else
                SaveKey = "XianMuShow"
            End If
            ' The key is the control name minus its last character, so "XianMuName3T" is stored as
            ' "XianMuName3".
            xmConName = Strings.Left(xmConName, Len(xmConName) - 1)
            If contypeName = "TextBox" Then
                If ActVar = 1 Then
                    WriteIni(seINIFile, SaveKey, xmConName, sg)
                Else
                    conT.Text = ReadIni(seINIFile, SaveKey, xmConName, "")
                End If
            End If
        Next
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    ''' <summary>
    ''' Each comma-separated name in ConNameAll is matched to the control named name &amp; "T"
    ''' anywhere on the form and stored in the KeyMain section under that name; empty names between
    ''' commas are skipped.
    ''' </summary>
    Private Sub seTextSub(ByVal ActVar As Int16, ByVal KeyMain As String, ByVal ConNameAll As String)
        ' Runtime errors do not end the method; execution carries on at the following statement.
        On Error Resume Next
        Dim cons As Control, kg, contypeName As String, ReurrV As String, arycon As Array
        arycon = Split(ConNameAll, ",")
        Dim seGouGroupT As GroupBox = Me.Controls(KeyMain)
        Dim CheckBoxT As CheckBox
        For Each value As Object In arycon
            kg = value
            If Len(kg) > 0 Then
                cons = Me.Controls.Find(kg & "T", True)(0)
                contypeName = cons.GetType.Name.ToString
                Select Case contypeName
                    Case "CheckBox"
                        CheckBoxT = New CheckBox
                        CheckBoxT = cons
                        If ActVar = 1 Then
                            ' A CheckBox is stored as "1" when ticked and as an empty string
                            ' otherwise.
                            If CheckBoxT.Checked = True Then
                                ReurrV = 1
                            Else
                                ReurrV = ""
                            End If
                            WriteIni(seINIFile, KeyMain, kg, ReurrV)
                        Else
                            ReurrV = ReadIni(seINIFile, KeyMain, kg, "")
                            ' Reading only ever ticks a box; a value other than "1" leaves its
                            ' current state unchanged rather than clearing it.
                            If ReurrV = "1" Then CheckBoxT.Checked = True
                        End If
                    Case "TextBox", "ComboBox"
                        If ActVar = 1 Then
                            ReurrV = cons.Text
                            WriteIni(seINIFile, KeyMain, kg, ReurrV)
                        Else
                            ReurrV = ReadIni(seINIFile, KeyMain, kg, "")
                            cons.Text = ReurrV
                        End If
                End Select
            End If
        Next
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub SavePwd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    ''' <summary>
    ''' Only "格式1" and "格式2" map to a template file; any other choice empties SaveToFile, so
    ''' Save_Click then skips template generation.
    ''' </summary>
    Private Sub RopFileSe_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RopFileSe.SelectedIndexChanged
        Dim ropSeFile, ropiFiles As String
        ropiFiles = Trim(RopFileSe.SelectedItem)
        Select Case ropiFiles
            Case "格式1"
                ropSeFile = "格式1.grf"
            Case "格式2"
                ropSeFile = "格式2.grf"
            Case Else
                ropSeFile = ""
        End Select
        SaveToFile = ropSeFile
        If Len(SaveToFile) > 0 Then
            ShowMsg = " 保存并生成"
            ShowMsg2 = " 保存设置 并生成 到 模板 " & SaveToFile
        Else
            ShowMsg = " 保存成功 "
        End If
        title.SetToolTip(Me.Save, ShowMsg2)
        Save.Text = ShowMsg
    End Sub
    ''' <summary>
    ''' Any unlisted choice falls back to "格式1.grf"; Save_Click writes seMFile to the setup2
    ''' section.
    ''' </summary>
    Private Sub seMFileBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seMFileBox.SelectedIndexChanged
        Dim ropSeFile, ropiFiles As String
        ropiFiles = Trim(seMFileBox.SelectedItem)
        Select Case ropiFiles
            Case "格式1"
                ropSeFile = "格式1.grf"
            Case "格式2"
                ropSeFile = "格式2.grf"
            Case "格式3"
                ropSeFile = "格式3.grf"
            Case "格式4"
                ropSeFile = "格式4.grf"
            Case "POS小票"
                ropSeFile = "POS小票.grf"
            Case Else
                ropSeFile = "格式1.grf"
        End Select
        seMFile = ropSeFile
    End Sub

    ''' <summary>
    ''' Any unlisted choice falls back to "se1.dat".
    ''' </summary>
    Private Sub LoadSeBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadSeBox.SelectedIndexChanged
        Dim ropSeFile, ropiFiles As String
        ropiFiles = Trim(LoadSeBox.SelectedItem)
        Select Case ropiFiles
            Case "格式1"
                ropSeFile = "se1.dat"
            Case "格式2"
                ropSeFile = "se2.dat"
            Case Else
                ropSeFile = "se1.dat"
        End Select
        LoadSeFile = ropSeFile
        Refresh()
    End Sub
    Private Sub BorderStyleT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorderStyleT.SelectedIndexChanged
        BorderStyle = Trim(BorderStyleT.SelectedItem)
    End Sub
    Private Sub ImgB_Click(sender As Object, e As EventArgs) Handles ImgB.Click
        OpenFileDialog1.ShowDialog()
    End Sub
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' Without snkeyYes023 the chosen file is ignored; otherwise its path goes into BackImgesT,
        ' which seStart saves under BackImges on the next Save.
        If snkeyYes023 = False Then Exit Sub
        Dim fnT = OpenFileDialog1.FileName
        BackImgesT.Text = fnT
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        OpenFileDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Double-clicking any of these template boxes offers to restore its default text; the 【＃...】
    ''' markers are placeholders kept in the saved text.
    ''' </summary>
    Private Sub HeJiTRT_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles HeJiTRT.MouseDoubleClick
        If MessageBox.Show("是否恢复为默认？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            HeJiTRT.Text = "　合计　数量【＃合计数量】　【＃金额字开始】金额(大写)：【＃金额大写】　　￥【＃合计金额】元【＃金额字结束】"
        End If
    End Sub

    Private Sub showTextUP1T_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles showTextUP1T.MouseDoubleClick
        If MessageBox.Show("是否恢复为默认？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showTextUP1T.Text = "收货单位：【＃收货名称】"
        End If
    End Sub

    Private Sub showTextUP2T_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles showTextUP2T.MouseDoubleClick
        If MessageBox.Show("是否恢复为默认？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showTextUP2T.Text = "收货地址：【＃收货地址】 【＃收货人电话】"
        End If
    End Sub

    Private Sub showTextDown1T_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles showTextDown1T.MouseDoubleClick
        If MessageBox.Show("是否恢复为默认？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showTextDown1T.Text = "【＃送货人】　　　　　【＃制单】　　　　收货人：【＃收货人】"
        End If
    End Sub

    Private Sub ShowDanTypeTextT_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ShowDanTypeTextT.MouseDoubleClick
        If MessageBox.Show("是否恢复为默认？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ShowDanTypeTextT.Text = "【＃金额字开始】【＃上次还款】　上次结欠【＃上次结欠】元　本单欠款【＃本单欠款】元　结合本单欠【＃结合本单欠】元【＃金额字结束】"
        End If
    End Sub

    ''' <summary>
    ''' Width is always 210; only the height changes, and an unlisted paper name gets 297.
    ''' </summary>
    Private Sub PaperNameT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PaperNameT.SelectedIndexChanged
        Select Case PaperNameT.SelectedItem
            Case "21*14"
                PrintPageWidthT.Text = 210
                PrintPageHeightT.Text = 140
            Case "21*9.3"
                PrintPageWidthT.Text = 210
                PrintPageHeightT.Text = 93
            Case "21*28"
                PrintPageWidthT.Text = 210
                PrintPageHeightT.Text = 280
            Case Else
                PrintPageWidthT.Text = 210
                PrintPageHeightT.Text = 297
        End Select
    End Sub

    ''' <summary>
    ''' Maps the chosen barcode field to a column name: the default entry or empty text gives
    ''' shangpintiaoma, otherwise the XMuAllS entry whose saved XianMuShow name equals the text
    ''' gives "XianMu" plus that entry.
    ''' </summary>
    Private Sub TiaoMaSetNameT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TiaoMaSetNameT.SelectedIndexChanged
        Dim aCell, ctxt, sg As String
        sg = Trim(TiaoMaSetNameT.Text)
        If sg = "默认条码" Or sg = "" Then
            TiaoMaSetName = "shangpintiaoma"
        Else
            ' If several entries match, the last one wins; if none match, TiaoMaSetName keeps its
            ' previous value.
            For Each aCell In XMuAllS
                aCell = Trim(aCell)
                If Len(aCell) > 0 Then
                    ' Names are compared with what the INI file holds, so a column renamed but not
                    ' yet saved is not matched.
                    ctxt = ReadIni(seINIFile, "XianMuShow", "XianMuName" & aCell, "")
                    If Trim(TiaoMaSetNameT.Text) = ctxt Then
                        TiaoMaSetName = "XianMu" & aCell
                    End If
                End If
            Next
        End If

    End Sub

End Class
