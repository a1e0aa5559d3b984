Imports System.Data.SqlClient
Imports System.Management

Imports System.Threading
Imports System.Security
Imports System.Runtime.InteropServices


Partial Public Class MDI
    Inherits System.Windows.Forms.Form


#Region "MDI"

    ''' <summary>
    ''' Picks softIndexUrl from the first source that exists, in this order: the wwwServerFile, then
    ''' the ServerIPFile, then a local server program. It then builds a query string and opens the
    ''' welcome page from that server in a showForm1 child. The process id of any server started
    ''' here is kept in webServerPid, and StopWebServer later ends that process.
    ''' </summary>
    Private Sub WebShowSub()
        temppath = AppPath & "\temphd.dat"


        Dim tt As String
        Dim fs As Object
        ' The FileSystemObject is late-bound through COM, so FileExists is resolved at run time
        ' and not checked when compiling.
        fs = CreateObject("Scripting.FileSystemObject")

        ' Only one branch runs. When wwwServerFile exists, the other two files are not looked at,
        ' and wwwYESIP handles the address.
        If fs.FileExists(wwwServerFile) Then
            wwwYESIP()
        Else
            If fs.FileExists(ServerIPFile) Then
                Dim upip, ValueStr As String
                ' The server name comes from key ServerPCName in section main. If the key is
                ' missing, the default "" is passed on.
                upip = ReadIni(ServerIPFile, "main", "ServerPCName", "")
                ' The stored name goes through ASCJiaMi with mode 1 before it is used as the host.
                ' The outgoing key further down uses mode 0.
                ValueStr = ASCJiaMi(upip, DataKeyStr, 1)

                ' The host is followed by port 60, the same port the local fallback uses.
                softIndexUrl = "http://" & ValueStr & ":60/"
            Else
                If fs.FileExists(ServerExePath) Then
                    ' Shell starts the server hidden and returns its process id. That id is kept
                    ' for StopWebServer, which ends the process on exit or restart; 0 means
                    ' nothing was started.
                    webServerPid = Shell(ServerExePath, vbHide)
                    If webServerPid = 0 Then
                    End If
                End If
                ' The local address is set even when no server program was found, so the page
                ' request still goes to port 60 on this machine.
                softIndexUrl = "http://localhost:60/"
            End If
        End If

        Dim TimeKeyRnd, ActStr, ekeyv As String

        ' One value from TimeKeyOK is sent in two encoded forms: ASCJiaMi with DataKeyStr becomes
        ' formstr, and JiaMi with DataKeyStr3 becomes fs2.
        TimeKeyRnd = TimeKey.TimeKeyOK("", 0)
        ActStr = ASCJiaMi(TimeKeyRnd, DataKeyStr, 0)
        ekeyv = JiaMi(TimeKeyRnd, DataKeyStr3)

        ' The Single 9.86F is turned into text during concatenation and sent as vbBen, and AppPath
        ' is sent as sPath.
        tt = "netWeb=1&formstr=" & ActStr & "&fs2=" & ekeyv & "&vbBen=" & 9.86F & "&sPath=" & AppPath
        bug(tt)
        Dim frmN As Form
        ' showMidfrm receives the page name with the query appended. The page is therefore
        ' requested relative to softIndexUrl.
        frmN = showMidfrm(New showForm1, "欢迎使用 软件导航", "default.asp?" & tt)
        ' The tooltip on Pic1 shows the address that was finally chosen.
        title.SetToolTip(Me.Pic1, "连接地址  " & softIndexUrl)
    End Sub


    ''' <summary>
    ''' Turns a period label into a date prefix and a goods-type label into HuaTypeI (1 for 入货, 0
    ''' for anything else). It then opens either the native cHDList list or a web page with the same
    ''' filters. The eight period/type menu handlers all call this with a fixed pair of strings.
    ''' </summary>
    Private Sub HDLShow(ByVal titleVar As String, ByVal HuaTypeVar As String)

        Dim HuaType As String
        Dim HuaTypeI As Integer
        Dim StartDateT, Qtitle As String

        Qtitle = titleVar
        HuaType = HuaTypeVar

        Select Case Qtitle
            ' The prefix grows coarser with the period: 当天 gives year-month-day, 本月 gives
            ' year-month, 今年 gives the year alone, and 全部 gives no prefix.
            Case "当天"
                StartDateT = Now.ToString("yyyy-MM-dd")
            Case "本月"
                StartDateT = Now.ToString("yyyy-MM")
            Case "今年"
                StartDateT = Now.ToString("yyyy")
            Case "全部"
                StartDateT = ""
            ' Any other label clears both the date and the type, so the list is unfiltered and the
            ' window title is just the label. The web branch below still matches the two bracketed
            ' labels on titleVar.
            Case Else
                StartDateT = ""
                Qtitle = titleVar
                HuaType = ""
        End Select
        Select Case HuaType
            Case "入货"
                HuaTypeI = 1
            ' 出货 and the cleared type both fall here, so they send HuaType=0 to the web page.
            Case Else
                HuaTypeI = 0
        End Select

        If WdowsFrm Then
            ' cHDList is the form's default instance. Closing an open one disposes it, and the
            ' next reference creates a fresh form, so filters from an earlier list are not carried
            ' over.
            If My.Application.OpenForms("cHDList") IsNot Nothing Then cHDList.Close()

            ' A blank prefix (全部 or an unknown label) leaves the new form's own date text as it
            ' is.
            If Len(StartDateT) > 0 Then
                cHDList.StartDateT.Text = StartDateT
            End If

            ' The type field gets 单 appended, so 入货 becomes 入货单.
            If Len(HuaType) > 0 Then
                cHDList.HDLHuaTypeT.Text = HuaType & "单"
            End If

            showMidfrm(cHDList, Qtitle & " " & HuaType & " 管理", "")
            ' The search button is clicked only after the form is shown, so the list loads with
            ' the filters set above.
            cHDList.so.PerformClick()
        Else
            ' This matches on the original titleVar, because Qtitle and HuaType may have been
            ' changed above.
            Select Case titleVar
                Case "【 财务账单 】"
                    showMidfrm(New showForm1, Qtitle & " " & HuaType & "单 管理", "HuaDanList.asp")
                Case "【 条形视图 】"
                    showMidfrm(New showForm1, Qtitle & " " & HuaType & " 统计报表", "HuaDanListDATA.asp?showact=so&StartDate=" & Now.ToString("yyyy-MM"))
                Case Else
                    ' For example, 当天 with 出货 requests HuaDanList.asp with showact=so, HuaType=0
                    ' and today's year-month-day as StartDate.
                    showMidfrm(New showForm1, Qtitle & " " & HuaType & "单 管理", "HuaDanList.asp?showact=so&HuaType=" & HuaTypeI & "&StartDate=" & StartDateT)
            End Select
        End If


    End Sub


    Private Sub TongJiMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TongJiMenu.Click

    End Sub


    ''' <summary>
    ''' Opens a new outgoing note the same way the addhua0 button does.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs)
        addhua0.PerformClick()
    End Sub


    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)

        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog.Filter = "文本文件(*.txt)|*.txt|所有文件(*.*)|*.*"
        If (OpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = OpenFileDialog.FileName
        End If

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim saveFileDialog As New System.Windows.Forms.SaveFileDialog()
        saveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        '设置初始目录为我的文档；

        saveFileDialog.Filter = "文本文件(*.txt)|*.txt|所有文件(*.*)|*.*"
        'Filter属性设置用来限制用户只能看到某些类型的文件。

        If (saveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = saveFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Me.Close raises MDI_FormClosing, which asks for confirmation unless okclose is already True.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)

    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub


    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        CloseAllFrm()
    End Sub

    ''' <summary>
    ''' Used by the Close All menu, ExitSub and the repair command. A child whose own FormClosing
    ''' cancels stays open.
    ''' </summary>
    Public Sub CloseAllFrm()
        For Each f As Form In MdiChildren
            f.Close()
        Next
    End Sub


    ''' <summary>
    ''' Closes the Start welcome form first. In native mode PostTo receives the target form name and
    ''' the parameters before bEdit is created and shown. HuaType=0 marks the outgoing kind, and
    ''' addhua1 sends the same keys with HuaType=1.
    ''' </summary>
    Private Sub addhua0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addhua0.Click
        StartClose()
        If WdowsFrm Then
            PostTo("bEdit", "ActEdit=False&HuaType=0&EditID=0")
            showMidfrm(New bEdit, "新建 出货单", "")
        Else
            showMidfrm(New showForm1, "新建 出货单", "edit.asp?HuaType=0")
        End If
    End Sub

    ''' <summary>
    ''' Unlike addhua0 and showhua, this does not close the Start form first.
    ''' </summary>
    Private Sub addhua1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addhua1.Click
        If WdowsFrm Then
            PostTo("bEdit", "ActEdit=False&HuaType=1&EditID=0")
            showMidfrm(New bEdit, "新建 入货单", "")
        Else
            showMidfrm(New showForm1, "新建 入货单", "edit.asp?HuaType=1")
        End If
    End Sub

    ''' <summary>
    ''' RepShow receives the same ActEdit, HuaType and EditID keys that bEdit gets for a new note.
    ''' </summary>
    Private Sub showhua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showhua.Click
        StartClose()
        If WdowsFrm Then
            PostTo("RepShow", "ActEdit=False&HuaType=0&EditID=0")
            showMidfrm(New RepShow, "显示 最后一个 出货单", "")
        Else
            showMidfrm(New showForm1, "显示 最后一个 出货单", "softIndex.asp?HuaType=0")
        End If
    End Sub

    ''' <summary>
    ''' This also handles PageActStr.Click, so clicking either control selects all text in sovb and
    ''' the next typed search replaces the old one.
    ''' </summary>
    Private Sub sovb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sovb.Click, PageActStr.Click
        sovb.SelectAll()
    End Sub

    ''' <summary>
    ''' A new cHDList instance is created here, not the default one, so several lists can stay open
    ''' side by side. The year prefix limits the list to the current year.
    ''' </summary>
    Private Sub caiwu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles caiwu.Click
        If WdowsFrm Then

            Dim frm As New cHDList
            frm.StartDateT.Text = Now.ToString("yyyy")
            showMidfrm(frm, "显示 今年 出货单", "")
            frm.so.PerformClick()

        Else
            showMidfrm(New showForm1, "今年 财务统计 出货单", "HuaDanList.asp?showact=so&StartDate=" & Now.ToString("yyyy"))
        End If
    End Sub


    ''' <summary>
    ''' Same as caiwu, but with a year-month prefix for the current month.
    ''' </summary>
    Private Sub DMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMonth.Click
        If WdowsFrm Then
            Dim frm As New cHDList
            frm.StartDateT.Text = Now.ToString("yyyy-MM")
            showMidfrm(frm, "显示 当月 出货单", "")
            frm.so.PerformClick()
        Else
            showMidfrm(New showForm1, "当月 财务统计 出货单", "HuaDanList.asp?showact=so&StartDate=" & Now.ToString("yyyy-MM"))
        End If
    End Sub

    Private Sub HDList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HDList.Click
        DMonth_Click(sender, e)
    End Sub


    Private Sub SPAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SPAdmin.Click
        If WdowsFrm Then
            showMidfrm(New eShangPin, "货品 管理", "")
        Else
            showMidfrm(New showForm1, "货品 管理", "showShangPin_admin.asp")
        End If
    End Sub


    Private Sub DanWei0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DanWei0.Click
        If WdowsFrm Then
            PostTo("fDanWei", "DWHuaType=0")
            showMidfrm(New fDanWei, "客户 管理", "")
        Else
            showMidfrm(New showForm1, "客户 管理", "showSouHuaDanWei_admin.asp?HuaType=0")
        End If
    End Sub

    Private Sub DanWei1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DanWei1.Click
        If WdowsFrm Then
            PostTo("fDanWei", "DWHuaType=1")
            showMidfrm(New fDanWei, "供应商 管理", "")
        Else
            showMidfrm(New showForm1, "供应商 管理", "showSouHuaDanWei_admin.asp?HuaType=1")
        End If
    End Sub

    ''' <summary>
    ''' copy is the default instance, so repeated clicks reuse the same form while it is open.
    ''' </summary>
    Private Sub copyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyMenu.Click
        If WdowsFrm Then
            showMidfrm(copy, "关于注册", "")
        Else
            showMidfrm(New showForm1, "关于注册", "copy.asp?netWeb=1")
        End If
    End Sub


    ''' <summary>
    ''' In web mode both the local copy form and the web settings page are opened.
    ''' </summary>
    Private Sub SetupB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupB.Click
        If WdowsFrm Then
            showMidfrm(gSetup, "软件设置", "")
        Else
            showMidfrm(copy, "软件本地设置", "")
            showMidfrm(New showForm1, "软件设置", "setup_admin.asp")
        End If
    End Sub



    Private Sub 查看最后出货ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 查看最后出货ToolStripMenuItem.Click
        showhua.PerformClick()
    End Sub

    ''' <summary>
    ''' Uses the WScript.Shell COM object to write a shortcut named after SoftTitle onto the
    ''' desktop. It points at this executable and its folder.
    ''' </summary>
    Private Sub 创建快捷到桌面ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 创建快捷到桌面ToolStripMenuItem1.Click

        Dim strDesktop As String
        Dim myshell, mylink As Object
        myshell = CreateObject("WScript.Shell")
        strDesktop = myshell.SpecialFolders("Desktop")
        mylink = myshell.CreateShortcut(strDesktop & "\" & SoftTitle & ".lnk")
        With mylink
            .Arguments = ""
            .Description = SoftTitle
            .IconLocation = Application.ExecutablePath
            .TargetPath = Application.ExecutablePath
            ' In a WScript shortcut, WindowStyle 3 starts the program maximized.
            .WindowStyle = 3
            .WorkingDirectory = Application.StartupPath
            .Save()
        End With
    End Sub


    Private Sub 查看最后入货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看最后入货ToolStripMenuItem.Click
        If WdowsFrm Then
            PostTo("RepShow", "ActEdit=False&HuaType=1&EditID=0")
            showMidfrm(New RepShow, "显示 最后一个 入货单", "")
        Else
            showMidfrm(New showForm1, "查看 最后 入货单", "softIndex.asp?HuaType=1")
        End If
    End Sub


    Private Sub HuaDanMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HuaDanMenu.Click
        ' The menu's client point (left edge, just below the menu strip) is converted to screen
        ' coordinates, so showHuaMenu drops down under the strip.
        showHuaMenu.Show(Me.PointToScreen(New Point(MenuStrip.Left, MenuStrip.Height)))
    End Sub

    Private Sub 财务账单ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 财务账单ToolStripMenuItem.Click

    End Sub



    ''' <summary>
    ''' A right click always opens the local copy form, even in web mode. A left click in web mode
    ''' opens the web page.
    ''' </summary>
    Private Sub CopyTo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CopyTo.MouseUp

        If WdowsFrm Or e.Button = Windows.Forms.MouseButtons.Right Then
            showMidfrm(copy, "关于注册/本地设置", "")
        Else
            showMidfrm(New showForm1, "关于注册", "copy.asp?netWeb=1")
        End If
    End Sub


    Public Sub ResSoftB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResSoftB.Click
        ResSoftSub()
    End Sub


    ''' <summary>
    ''' In web mode the logout page is opened first. The local server is then stopped and okclose is
    ''' set. Application.Restart then closes this instance and starts a new one.
    ''' </summary>
    Public Sub ResSoftSub()
        If WdowsFrm Then
        Else
            showMidfrm(New showForm1, "重启软件", "logout.asp?logout=yes")
        End If
        StopWebServer()
        ' okclose has to be True before Restart closes the forms; otherwise MDI_FormClosing would
        ' ask the user and could cancel.
        okclose = True
        Application.Restart()

    End Sub

    Private Sub 新建出货单ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建出货单ToolStripMenuItem.Click
        addhua0.PerformClick()
    End Sub

    Private Sub 新建入货单ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建入货单ToolStripMenuItem.Click
        addhua1.PerformClick()
    End Sub


    Private Sub 导入数据ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导入数据ToolStripMenuItem.Click
        ' When wwwYES is set, the native import form is used even outside WdowsFrm.
        If WdowsFrm Or wwwYES Then
            showMidfrm(New DaoRuData, "导入表格EXL数据", "")
        Else
            showMidfrm(New showForm1, "导入表格EXL数据", "ExcelToData.asp")
        End If
    End Sub


    Private Sub 升级数据库ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 升级数据库ToolStripMenuItem.Click
        If WdowsFrm Then
            showMidfrm(New CheckData, "升级数据库", "")
        Else
            showMidfrm(New showForm1, "升级数据库", "checkdata.asp")
        End If
    End Sub

    Private Sub 计算器ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 计算器ToolStripMenuItem.Click
        Dim PID As Integer
        PID = Shell("calc.exe", AppWinStyle.MaximizedFocus)
        If PID = 0 Then
            MsgBox("找不到系统计算器 calc.exe")
        End If
    End Sub


    Private Sub 货单平铺显示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 货单平铺显示ToolStripMenuItem.Click
        If WdowsFrm Then


        Else
            showMidfrm(New showForm1, "货单平铺显示", "softIndexMore.asp?HuaType=0")
        End If
    End Sub

    Private Sub 安全退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 安全退出ToolStripMenuItem.Click
        ExitSub()
    End Sub


    Private Sub soButt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soButt.Click
        ' The hint text shown in sovb is never searched. Any other text is, after Trim.
        If Trim(sovb.Text) <> "单号/单位名/日期" Then
            If WdowsFrm Then
                Dim frm As New cHDList
                frm.keyT.Text = sovb.Text
                showMidfrm(frm, "搜索关于 " & sovb.Text, "")
                ' Focus goes back to sovb before the search runs, so the next key can be typed
                ' straight away.
                sovb.Focus()
                frm.so.PerformClick()
            Else
                ' UrlGb is applied to the key before it goes into the query string.
                showMidfrm(New showForm1, "查找 单号/单位名/日期", "HuaDanList.asp?showact=sovb&key=" & UrlGb(sovb.Text))
            End If
        End If
    End Sub

    Private Sub sovb_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sovb.KeyUp
        ' Enter runs the same search as the button.
        If e.KeyCode = Keys.Enter Then
            soButt.PerformClick()
        End If
    End Sub


    Private Sub 说明书ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 说明书ToolStripMenuItem.Click
        Dim PID As Integer
        ' The help file path is wrapped in quotes so a folder with spaces still reaches hh.exe as
        ' one argument.
        PID = Shell("hh.exe """ & AppPath & "\说明书.CHM""", AppWinStyle.MaximizedFocus)
        If PID = 0 Then
            MsgBox("找不到使用说明帮助文件")
        End If
    End Sub

    ''' <summary>
    ''' After OK, this closes every child, clears the cache with IETempClear, and silently imports
    ''' the print registry file from the Reg folder. It then restarts through ResSoftSub.
    ''' </summary>
    Private Sub 修复异常ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修复异常ToolStripMenuItem.Click

        Dim ShowStr As String
        ShowStr = " 将要 修复异常, 清除缓存, 重启软件, 确定吗？"

        If MessageBox.Show(ShowStr, "确认?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then
            CloseAllFrm()
            IETempClear()

            ' regedit /s imports the file without prompting. If Shell returns 0, the user is told
            ' to run the file by hand, and the restart goes ahead either way.
            If Shell("cmd.exe /c regedit /s """ & AppPath & "\Reg\解决打印问题.reg""", AppWinStyle.MinimizedFocus) = 0 Then
                MsgBox("请按 F9 手动打开运行 本软件目录下【Reg】 》 解决打印问题.reg，然后再重启软件或重启电脑")
            End If
            ResSoftSub()

        End If

    End Sub

    Private Sub 拓展修复_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拓展修复.Click
        ' The Reg folder is opened so the user can run the registry files; the message below tells
        ' them to restart afterwards.
        Shell("explorer.exe """ & AppPath & "\Reg""", AppWinStyle.NormalFocus)
        MsgBox("功能拓展修复说明：在打开的窗口里，双击打开运行 相关 的注册表文件，然后重启电脑或重启软件")

    End Sub

    Private Sub 官方网站ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 官方网站ToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.alteza.com/")
    End Sub

    ''' <summary>
    ''' Clears noUpBanBen, NOupSoft and HuanYuan and sets SoftBanBen to 0 in OldupFile, then starts
    ''' the updater. The warning is shown only when Shell returned a process id.
    ''' </summary>
    Private Sub 立即升级ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 立即升级ToolStripMenuItem.Click
        WriteIni(OldupFile, "main", "noUpBanBen", "")
        WriteIni(OldupFile, "main", "NOupSoft", "")
        WriteIni(OldupFile, "main", "SoftBanBen", 0)
        WriteIni(OldupFile, "main", "HuanYuan", "")
        If Shell(AppPath & "\升级更新.exe", AppWinStyle.NormalFocus) > 0 Then
            MsgBox("系统不能安装360、2345、金山,否则程序将受到拦截。" & vbCrLf & vbCrLf & "如有提示，选择 【允许】【继续运行】直到升级安装完成！")
        End If

    End Sub

    Private Sub 恢复到升级前ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 恢复到升级前ToolStripMenuItem.Click
        If MessageBox.Show("警告：正准备【关闭退出】软件" & vbCrLf & vbCrLf & "进行【还原恢复】软件，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then
            Dim oldUpDataPath As String
            oldUpDataPath = AppPath & "\OldUpdataFile.dat"

            ' HuanYuan=1 is written to OldUpdataFile.dat in AppPath before the updater starts. The
            ' program then leaves through ExitB, which runs ExitSub.
            WriteIni(oldUpDataPath, "main", "HuanYuan", "1")
            Shell(AppPath & "\升级更新.exe", AppWinStyle.NormalFocus)
            ExitB.PerformClick()
        End If
    End Sub

    Private Sub frmAllShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frmAllShow.Click
        ' Does the same tiling as the Tile Vertical menu. The button text holds the window count
        ' that MDI_MdiChildActivate writes.
        LayoutMdi(MdiLayout.TileVertical)
    End Sub


#End Region


    Private Sub Pic1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic1.Click
        System.Diagnostics.Process.Start("http://www.alteza.com/")
    End Sub


    Private Sub StartClose()
        ' OpenForms is checked first because referring to Start directly would create a new
        ' default instance just to close it.
        If My.Application.OpenForms("Start") IsNot Nothing Then Start.Close()
    End Sub


    Private Sub JieTuB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JieTuB.Click
        Dim FileStr As String
        FileStr = AppPath & "\启动截图.bat"
        ' Dir returns "" when the file is missing, so the batch file runs only if it exists.
        If Dir(FileStr) <> "" Then
            Shell(FileStr, AppWinStyle.Hide)
        End If
    End Sub

    Private Sub HDListImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HDListImg.Click
        If WdowsFrm Then
            showMidfrm(New HDListTu, "统计图表", "")
        Else
            showMidfrm(New showForm1, "统计图表", "HuaDanListDATA.asp?showact=so&StartDate=" & Now.ToString("yyyy-MM"))
        End If
    End Sub


    Private Sub 数据库管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库管理ToolStripMenuItem.Click
        If WdowsFrm Then


        Else
            showMidfrm(New showForm1, "数据库管理", "data_admin.asp")
        End If
    End Sub

    Private Sub 打开载入文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开载入文件ToolStripMenuItem.Click
        fileDlg.Title = "打开 载入 货单文件 或 表格文件 表格名 Sheet1 栏目排序 [ 品名,数量,单价,栏目1,栏目2,栏目3,栏目4 ] "
        fileDlg.Filter = "货单文件 表格xls|*.HDT;*.xls|货单专用文件(HDT)|*.HDT|货单表格文件(xls)|*.xls|所有文件(*.*)|*.*"
        fileDlg.FilterIndex = 1
        ' FileName is reset before the dialog. On Cancel it stays "", and the length check below
        ' skips loading.
        fileDlg.FileName = ""
        fileDlg.ShowDialog()
        Dim danF As String
        danF = fileDlg.FileName
        If Len(danF) > 2 Then
            OpenDanFileSub(danF, 1, "", 1)
        End If
    End Sub


    Private Sub wwwipTimer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wwwipTimer1.Tick
        ' Any failing statement is skipped. The timer switches itself off, so each enabling gives
        ' a single run.
        On Error Resume Next
        wwwipTimer1.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        Dim Shdwwwpcip2 As String
        '在线定时检查
        If wwwYES Then
            ' The server name is read from key pcname plus ServerPCselect in upFile. A value
            ' holding /e/ or /n/ that differs from pcnameA is written into Shdwwwpcip, and the
            ' user is asked to restart.
            UPpcname = ReadIni(upFile, "main", "pcname" & ServerPCselect, "")
            If UPpcname <> pcnameA And (InStr(UPpcname, "/e/") > 0 Or InStr(UPpcname, "/n/") > 0) Then
                Shdwwwpcip2 = UPpcname
                WriteIni(Shdwwwpcip, "main", "pcname" & ServerPCselect, UPpcname)
                MsgBox("服务器IP地址已经更新,请重启软件! " & vbCrLf & "如果软件使用正常,请忽略")
            End If
            ' And binds tighter than Or, so UPIPsub runs when the value is empty, or when it has
            ' neither /e/ nor /n/.
            If Len(UPpcname) = 0 Or InStr(UPpcname, "/e/") = 0 And InStr(UPpcname, "/n/") = 0 Then
                Call UPIPsub(UPpcname)
            End If
        Else
            Dim nozhuPath As String
            nozhuPath = AppPath & "\Nozhuname.dat"
            Dim webUr2 As String
            webUr2 = "http://www.alteza.com/soft_js/Nozhuname.dat"
            ' When wwwYES is off, the file is downloaded into AppPath under the tag webdata.
            DownFile.Download.Start(webUr2, nozhuPath, "webdata")

        End If

    End Sub

    ''' <summary>
    ''' Fetches the server list from a first web source. If the reply is shorter than 8 characters
    ''' or has neither marker, it asks a second source. The reply is saved to Shdwwwpcip only if it
    ''' is longer than 8 characters and holds /e/ or /n/. For example, a 5-character reply from the
    ''' first source leads to the second request.
    ''' </summary>
    Private Sub UPIPsub(ByRef UPpcnamev As String)

        ' Because And binds before Or, the test reads (wwwYES And empty) Or (no /e/ And no /n/).
        If wwwYES And Len(UPpcnamev) = 0 Or InStr(UPpcnamev, "/e/") = 0 And InStr(UPpcnamev, "/n/") = 0 Then
            Dim webUr, ss1 As String

            webUr = "http://www.evdarix.cn/soft_js/Shdwwwpcip.dat"
            ss1 = GetWebUrl(webUr, "")
            If (Len(ss1) < 8) Or (InStr(ss1, "/e/") = 0 And InStr(ss1, "/n/") = 0) Then
                webUr = "http://www.alteza.com/soft_js/Shdwwwpcip.dat"
                ss1 = GetWebUrl(webUr, "")
            End If
            If Len(ss1) > 8 And (InStr(ss1, "/e/") > 0 Or InStr(ss1, "/n/") > 0) Then
                SaveTxtFile(Shdwwwpcip, ss1)
            End If
        End If
    End Sub


    Private Sub 软件设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件设置ToolStripMenuItem.Click
        SetupB_Click(sender, e)
    End Sub

    Private Sub 条形视图ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 条形视图ToolStripMenuItem.Click, 条形视图ToolStripMenuItem1.Click
        HDListImg_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Each of these handlers serves two menu copies, so both menus open the same filtered list.
    ''' </summary>
    Private Sub 当天出货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 当天出货ToolStripMenuItem.Click, 当天出货ToolStripMenuItem1.Click
        HDLShow("当天", "出货")
    End Sub


    Private Sub 本月出货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 本月出货ToolStripMenuItem.Click, 本月出货ToolStripMenuItem1.Click
        HDLShow("本月", "出货")
    End Sub

    Private Sub 今年出货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 今年出货ToolStripMenuItem.Click, 今年出货ToolStripMenuItem1.Click
        HDLShow("今年", "出货")
    End Sub

    Private Sub 全部出货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部出货ToolStripMenuItem.Click, 全部出货ToolStripMenuItem1.Click
        HDLShow("全部", "出货")
    End Sub

    Private Sub 当天入货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 当天入货ToolStripMenuItem.Click, 当天入货ToolStripMenuItem1.Click
        HDLShow("当天", "入货")
    End Sub

    Private Sub 本月入货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 本月入货ToolStripMenuItem.Click, 本月入货ToolStripMenuItem1.Click
        HDLShow("本月", "入货")
    End Sub

    Private Sub 今年入货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 今年入货ToolStripMenuItem.Click, 今年入货ToolStripMenuItem1.Click
        HDLShow("今年", "入货")
    End Sub

    Private Sub 全部入货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部入货ToolStripMenuItem.Click, 全部入货ToolStripMenuItem1.Click
        HDLShow("全部", "入货")
    End Sub

    Private Sub ExitB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitB.Click
        ExitSub()
    End Sub

    ''' <summary>
    ''' Closes all children, closes the connection through ConnClose, stops the local server and
    ''' sets okclose. The actual Application.Exit is left to CloseTimer, so it runs after the
    ''' current event, such as FormClosing, has returned.
    ''' </summary>
    Sub ExitSub()
        CloseAllFrm()
        ConnClose()
        StopWebServer()
        okclose = True
        CloseTimer.Enabled = True
    End Sub

    ''' <summary>Ends the local print server that WebShowSub started, if any.</summary>
    Sub StopWebServer()
        ' A webServerPid of 0 means no server was started. A failed Kill, such as for a process
        ' that has already ended, is ignored. The id is reset so a second call does nothing.
        If webServerPid <> 0 Then
            Try
                Process.GetProcessById(webServerPid).Kill()
            Catch ex As Exception
            End Try
            webServerPid = 0
        End If
    End Sub

    Private Sub CloseTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseTimer.Tick
        ' The timer is switched off first so Exit runs once.
        CloseTimer.Enabled = False
        Application.Exit()
    End Sub

    Private Sub MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When okclose is True (set by ExitSub or ResSoftSub), closing goes ahead without a
        ' prompt. Otherwise OK runs ExitSub, and Cancel keeps the window open.
        If okclose = False Then
            If MessageBox.Show("确定要【关闭退出】软件吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then
                ExitSub()
            Else
                e.Cancel = True
            End If
        End If
    End Sub
End Class
