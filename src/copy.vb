''' <summary>
''' A settings window that shows the version, licence state and registration contact line, and lets
''' the user change local options. Load fills every control from INI files. Most checkbox and
''' combobox handlers write their value back to the same key at once. Save_Click writes the binding
''' mode and company name, then offers a restart. The zucheto field is decrypted during Load and is
''' the host prefix for both URLs built in chasnB_Click, so the form must have loaded before those
''' buttons are used.
''' </summary>
Public NotInheritable Class copy
    Dim NOupSoft As String, ToolShow As String, zucheto As String, jsonShow As String

    Private Sub copy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pca As String, gongsi As String, email As String, cpystr As String, QQ As String, tel As String, wx As String


        Call main.Css(Me)

        cpystr = My.Application.Info.Copyright
        Me.Text = String.Format("关于软件 / 关于注册 {0}", main.SoftTitle)

        SoftTitleV.Text = main.SoftTitle & " v" & 9.86! & " " & ShowCopy
        sessBiaoSiV.Text = "注册绑定标识 【 " & sessBiaoSi & " 】"
        ' Licence display: "lock" shows the edition from RMsg.dat (default 企业版) as expired, "no"
        ' shows the trial text, and any other value shows the expiry date in sessKtoD.
        If sessShdsk = "lock" Then
            KtoDV.Text = "版本：" & EditIniFile.ReadIni(AppPath & "RMsg.dat", "main", "版本", "企业版") & "　有效期：已过期"
        Else
            If sessShdsk = "no" Then
                KtoDV.Text = " 企业版 试用中 "

            Else
                KtoDV.Text = "有效期 至 " & sessKtoD
            End If
        End If

        SoftColorSeT.Text = SoftColorSe

        NOupSoft = EditIniFile.ReadIni(OldupFile, "main", "NOupSoft", "")
        ' The box is ticked only when the stored value is exactly "1". Ticking it here raises
        ' CheckedChanged, which writes "1" back to the same key.
        If NOupSoft = "1" Then
            NOupSoftT.Checked = True
        End If
        jsonShow = EditIniFile.ReadIni(OldupFile, "main", "jsonShow", "")
        If jsonShow = "1" Then
            jsonShowT.Checked = True
        End If

        ToolShow = EditIniFile.ReadIni(OldupFile, "main", "ToolShow", "")
        ToolShowT.Text = ToolShow

        GongSiNameT.Text = EditIniFile.ReadIni(seINIFile, "setup", "GongSiName", "")

        ' Maps the stored binding code to a combobox entry: empty gives 1, "2" gives 2, "cpu"
        ' gives 3, "1" gives 4. Any other value shows entry 6 only when www2local is set.
        ' Save_Click applies the reverse mapping.
        DiskSNTodate = EditIniFile.ReadIni(seINIFile, "setup", "DiskSNTodate", "")
        If Len(DiskSNTodate) = 0 Then
            DiskSNTodateT.Text = "1.公司名称"
        ElseIf DiskSNTodate = "2" Then
            DiskSNTodateT.Text = "2.硬盘ID"
        ElseIf DiskSNTodate = "cpu" Then
            DiskSNTodateT.Text = "3.CPU-ID"
        ElseIf DiskSNTodate = "1" Then
            DiskSNTodateT.Text = "4.硬盘DLL"
        Else
            If www2local Then
                DiskSNTodateT.Text = "6.云端本地"
            End If
        End If

        ' The registration box is shown only when IsObjInstalled reports the named component.
        If IsObjInstalled("shdtodll.checksn") Then
            zuBox.Visible = True
        Else
            zuBox.Visible = False
        End If

        ' With WdowsFrm false, the form becomes a local-settings window: the second tab is hidden
        ' and both tab captions are blanked.
        If WdowsFrm Then
            jsonShowT.Visible = False
            SetupB.Visible = False
            GroupBox3.Visible = False

        Else
            Me.Text = "本地设置"
            GroupBoxM.Visible = False
            TabPage2.Visible = False
            TabPage1.Text = ""
            TabPage2.Text = ""

        End If

        ' This runs after the WdowsFrm branch, so wwwYES shows GroupBox3 again even if that branch
        ' hid it. The server choice defaults to "A".
        If wwwYES Then
            GroupBox3.Visible = True
            ServerPCselectT.Text = EditIniFile.ReadIni(AppPath & "\wwwServer.ini", "main", "ServerPCselect", "A")
        End If


        pca = EditIniFile.ReadIni("./UpdataFile.dat", "main", "zuto3", "")
        zucheto = jieMi(pca, DataKeyStr3)
        ' If the decrypted host prefix is shorter than four characters, a built-in prefix is used
        ' instead.
        If Len(zucheto) < 4 Then zucheto = "www.alteza.example/e/"

        gongsi = EditIniFile.ReadIni("./UpdataFile.dat", "main", "zuv3", "")
        gongsi = jieMi(gongsi, DataKeyStr3)
        QQ = EditIniFile.ReadIni("./UpdataFile.dat", "main", "zuq3", "")
        QQ = jieMi(QQ, DataKeyStr3)
        tel = EditIniFile.ReadIni("./UpdataFile.dat", "main", "zus3", "")
        tel = jieMi(tel, DataKeyStr3)

        email = "在线QQ 10000001 微信号 vdemo 电话 130 0000 0000 "

        ' The decrypted contact values replace the built-in contact text only when the decrypted
        ' company string contains one of these two markers.
        If InStr(gongsi, "alteza") > 0 Or InStr(gongsi, "h451") > 0 Then
            email = "在线QQ " & QQ & "　微信号 " & gongsi & "　电话 " & tel
        End If

        pca = "官方网站 www.alteza.example "

        showQQV.Text = pca & email

    End Sub

    Private Sub zhuceb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zhuceb.Click
        Dim tmpStr As String, json As String
        With formsnStr

            ' The text box value goes through tmpStr into ZhuCe and is written back to the box
            ' after the call.
            tmpStr = .Text
            json = ZuSN.ZhuCe(tmpStr, sender)
            .Text = tmpStr
            ' Registration counts as successful only when the reply starts with "yes". The title
            ' is then refreshed and zhuceTitleV is shown.
            If Microsoft.VisualBasic.Left(json, 3) = "yes" Then
                Me.Text = SoftTitle & " v" & 9.86! & " " & ShowCopy
                zhuceTitleV.Visible = True
            End If
        End With

    End Sub

    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click

        ' Selected items that match none of the four labels keep their trimmed text as the stored
        ' value.
        DiskSNTodate = Trim(DiskSNTodateT.SelectedItem)

        If DiskSNTodate = "1.公司名称" Then
            DiskSNTodate = ""

        ElseIf DiskSNTodate = "2.硬盘ID" Then
            DiskSNTodate = "2"

        ElseIf DiskSNTodate = "3.CPU-ID" Then
            DiskSNTodate = "cpu"

        ElseIf DiskSNTodate = "4.硬盘DLL" Then
            DiskSNTodate = "1"


        End If

        EditIniFile.WriteIni(seINIFile, "setup", "DiskSNTodate", DiskSNTodate)
        EditIniFile.WriteIni(seINIFile, "setup", "GongSiName", GongSiNameT.Text)

        ' The session state becomes "lock" until restart. Load treats this as expired, and the
        ' renewal branch of chasnB_Click maps it to Y3.
        sessShdsk = "lock"

        If MessageBox.Show("保存成功，重启后生效。是否现在重启软件！", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            MDI.ResSoftSub()
        End If

    End Sub

    ''' <summary>
    ''' Ticked stores "1" and unticked stores an empty string, under the key that Load reads.
    ''' </summary>
    Private Sub NOupSoftT_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles NOupSoftT.CheckedChanged
        If NOupSoftT.Checked Then
            NOupSoft = "1"
        Else
            NOupSoft = ""
        End If

        EditIniFile.WriteIni(OldupFile, "main", "NOupSoft", NOupSoft)
    End Sub

    Private Sub upSoftB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upSoftB.Click
        Dim abc As Integer

        ' Clears both skip-update flags and sets SoftBanBen to -1 before starting the updater
        ' executable.
        EditIniFile.WriteIni(OldupFile, "main", "noUpBanBen", "")
        EditIniFile.WriteIni(OldupFile, "main", "NOupSoft", "")
        EditIniFile.WriteIni(OldupFile, "main", "SoftBanBen", -1)

        abc = Shell(AppPath & "\升级更新.exe", 1)

        If abc > 0 Then
        End If

    End Sub

    Private Sub HuanYuanB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HuanYuanB.Click
        Dim abc As Integer
        If MessageBox.Show("警告：正准备【关闭退出】软件" & vbCrLf & vbCrLf & "进行【还原恢复】软件，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then

            ' The HuanYuan flag is written before the updater starts, then the main window's exit
            ' button is clicked to close the program.
            EditIniFile.WriteIni(OldupFile, "main", "HuanYuan", "1")
            abc = Shell(AppPath & "\升级更新.exe", 1)
            MDI.ExitB.PerformClick()
        End If
    End Sub


    Private Sub SoftColorSeT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftColorSeT.SelectedIndexChanged

        EditIniFile.WriteIni(OldupFile, "main", "SoftColorSe", SoftColorSeT.SelectedItem)

    End Sub

    Private Sub ToolShowT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolShowT.SelectedIndexChanged
        ToolShow = Trim(ToolShowT.SelectedItem)
        EditIniFile.WriteIni(OldupFile, "main", "ToolShow", ToolShow)
    End Sub


    Private Sub chasnB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chasnB.Click, XuFeiB.Click
        Dim url As String, benjiInc As String, pdpwd As String, ban As String, biaosiJM As String, PdTimeKey As String, zhuinfo As String

        pdpwd = jieMi("E6009600A600960086003700EB301300", DataKeyStrA)

        ' The binding id and the decrypted password are encoded with the same ASCJiaMi key and
        ' mode before they are sent.
        biaosiJM = JiaMiSub.ASCJiaMi(sessBiaoSi, "@0#1@o#", 0)
        benjiInc = JiaMiSub.ASCJiaMi(pdpwd, "@0#1@o#", 0)

        PdTimeKey = TimeKey.TimeKey2
        ' Both buttons share this handler. Only a sender named chasnB runs the online query;
        ' XuFeiB takes the renewal branch.
        If sender.name = "chasnB" Then

            msg("请稍候,请在 联网查询...", Nothing)
            ' The query string is passed through UJM. The encoded password and id travel
            ' separately as the second argument to GetWebUrl.
            url = "http://" & zucheto & "m_ruanchaxunus.asp?" & UJM("timke=" & PdTimeKey & "&biaosi=" & sessBiaoSi)

            zhuinfo = httpSub.GetWebUrl(url, "pdpwd=" & benjiInc & "&biaosipwd=" & biaosiJM)
            bug(zhuinfo)
            ' The reply is used only if it is longer than two characters and contains no
            ' "</html>", so an HTML page is never pasted as a code. Clicking zhuceb then registers
            ' with it.
            If Len(zhuinfo) > 2 And InStr(zhuinfo, "</html>") <= 0 Then
                formsnStr.Text = zhuinfo
                zhuceb.PerformClick()
            End If

        Else

            ban = ""
            ' Edition code: wwwYES always gives Yun1. Otherwise yes gives Y, yes2 or yes5 gives
            ' Y2, yes3 gives Y3, yes6 gives Y6, yes4 gives Y4, and anything else (for example
            ' "lock" or "no") gives Y3.
            If wwwYES Then
                ban = "Yun1"
            Else
                If Trim(sessShdsk) = "yes" Then
                    ban = "Y"
                ElseIf Trim(sessShdsk) = "yes2" Or Trim(sessShdsk) = "yes5" Then
                    ban = "Y2"
                ElseIf Trim(sessShdsk) = "yes3" Then
                    ban = "Y3"
                ElseIf Trim(sessShdsk) = "yes6" Then
                    ban = "Y6"

                ElseIf Trim(sessShdsk) = "yes4" Then
                    ban = "Y4"
                Else
                    ban = "Y3"

                End If

            End If

            PdTimeKey = TimeKey.TimeKey2

            url = "http://" & zucheto & "m_ruanlog.asp?" & UJM("timke=" & PdTimeKey & "&softban=" & ban & "&pdpwd=" & benjiInc & "&biaosi=" & sessBiaoSi)
            ' The renewal page opens in a new showForm1 instance, with the time key, edition code,
            ' encoded password and id in the query.
            main.showMidfrm(New showForm1, "现 在 办 理 注 册 或 续 费 业 务", url)

        End If
    End Sub


    Private Sub jsonShowT_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles jsonShowT.CheckedChanged
        If jsonShowT.Checked Then
            jsonShow = "1"
        Else
            jsonShow = ""
        End If

        EditIniFile.WriteIni(OldupFile, "main", "jsonShow", jsonShow)
    End Sub

    Private Sub SetupB_Click(sender As System.Object, e As System.EventArgs) Handles SetupB.Click
        main.showMidfrm(gSetup, "软件设置", "")
    End Sub

    Private Sub ServerPCselectT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ServerPCselectT.SelectedIndexChanged
        ' The choice is saved only when wwwYES is set, matching Load, which fills this combobox
        ' only in that case.
        If wwwYES Then
            EditIniFile.WriteIni(AppPath & "\wwwServer.ini", "main", "ServerPCselect", Trim(ServerPCselectT.SelectedItem))
        End If
    End Sub
End Class
