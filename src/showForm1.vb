Option Explicit On
Imports System.Windows.Forms
''' <summary>
''' Shows web pages in a WebBrowser inside a child form of MDI, starting from the address in
''' MDI.PageActStr, and adjusts the form to whichever page has loaded. Navigated records the page
''' address in WebURL, and IsPage matches page paths against it, so it must run before
''' DocumentCompleted. DocumentCompleted sets tovbYES from the page path and hands off to DownOKsub.
''' DownOKsub hides the loading frame, sizes the button group and picks which of its buttons show,
''' then reads values through request from WebURL. Those values set the title, log a login, pick the
''' border and start tovbTimer, tempTimer or closeTimer. Navigating passes outside http/https
''' addresses to explorer.exe, and tovbTimer runs once per enable to save page text to local files
''' or to clear the cache and restart.
''' </summary>
Public Class showForm1

    Dim WebURL As String '当前所在页中返回变量的网址
    Dim Navigate2URL As String '要进去的网址
    ''' <summary>
    ''' Goes up by one on every Navigated event and is never reset here. openFromTxt pastes only
    ''' while it is below 5.
    ''' </summary>
    Dim webok As Integer '加载网页状态  
    Dim GBHeight0 As Integer '按钮组高度
    Dim GBHeight1 As Integer
    Dim GBHeight2 As Integer
    ''' <summary>
    ''' Height of the button group on edit pages, which show extra buttons. Other pages use 115.
    ''' </summary>
    Dim GBHeight9 As Integer
    ''' <summary>
    ''' Set to 1 after the first paste in openFromTxt, so the automatic paste happens at most once
    ''' for this form.
    ''' </summary>
    Dim DownOK1 As Integer '载入缓存判断
    ''' <summary>
    ''' True when the last completed page matched one of six paths in DocumentCompleted. DownOKsub
    ''' only checks FromTxt or starts tempTimer while it is set.
    ''' </summary>
    Dim tovbYES As Boolean
    Dim mytovbstr As String
    Dim webhtml As String

    Private Sub showForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        showLabel.Text = " 软件正在加载中 >>> >>> >>> >>>"
        '开始前的提示字
        showLabel.Visible = True
        msgFrame.Visible = True
        ' Size follows the MDI parent, and the browser is inset to leave room for the form border
        ' and title bar.
        Width = MDI.Width - 300
        Height = MDI.Height - 100
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.Width = Width - 16
        WebBrowser1.Height = Height - 39
        GBHeight0 = 115 '按钮组高度
        GBHeight2 = 115
        GBHeight9 = 200
        GroupBox1.Left = Width - GroupBox1.Width - 100
        GroupBox1.Height = GBHeight0

        Dim ActStr = MDI.PageActStr.Text
        ' Default.asp and Loginweb.asp pages get a blue background. The check ignores case on both
        ' sides.
        If InStr(LCase(ActStr), LCase("Default.asp")) > 0 Or InStr(LCase(ActStr), LCase("Loginweb.asp")) > 0 Then
            BackColor = Color.DodgerBlue
            msgFrame.BackColor = Color.DodgerBlue
        End If
        ' An empty address navigates to an empty string and stops at once, so nothing loads.
        If Len(ActStr) > 0 Then
            WebBrowser1.Navigate(ActStr)
        Else
            WebBrowser1.Navigate("")
            WebBrowser1.Stop()
        End If
        bug(ActStr)
    End Sub


    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        WebBrowser1.Width = Width - 15
        WebBrowser1.Height = Height - 15
    End Sub

    Private Sub PrintView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintView2.Click
        Dim GoURL2 As String = WebBrowser1.Document.Url.ToString()
        GoURL2 = LCase(GoURL2)
        ' The URL is lowercased first, so "/Edit.asp" is caught too. Edit pages are refused with a
        ' message telling the user to save first.
        If InStr(GoURL2, "/edit.asp") > 0 Then
            MsgBox("此页为编辑页，请先【保存】后，然后会转到【打印模式】再【预览/打印】")
        Else
            WebBrowser1.ShowPrintPreviewDialog()
        End If
    End Sub

    Private Sub GoPrint2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoPrint2.Click

        Dim GoURL2 As String = WebBrowser1.Document.Url.ToString()
        GoURL2 = LCase(GoURL2)
        If InStr(GoURL2, "/edit.asp") > 0 Then
            MsgBox("此页为编辑页，请先【保存】后，然后会转到【打印模式】再【预览/打印】")
        Else
            WebBrowser1.Print()
        End If

    End Sub

    Private Sub GroupBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox1.MouseUp
        ' A right click hides the button group. DownOKsub makes it visible again on edit,
        ' softindex and huadanlist pages.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            GroupBox1.Visible = False
        End If
    End Sub


    Private Sub msgFrameTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msgFrameTimer.Tick
        ' Errors are ignored so a failure while hiding controls cannot stop the timer callback.
        On Error Resume Next
        msgFrameSub()
    End Sub

    ''' <summary>
    ''' Safe to repeat: it is called both by msgFrameTimer and by DownOKsub, and disabling the timer
    ''' makes the first caller end the loading display.
    ''' </summary>
    Private Sub msgFrameSub()

        showLabel.Text = ""
        showLabel.Visible = False
        msgFrameTimer.Enabled = False
        msgFrame.Visible = False
        WebBrowser1.Visible = True

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        On Error Resume Next
        msgFrame.Visible = False
        Dim GoURL2 As String = LCase(WebBrowser1.Url.ToString())

        If Len(GoURL2) > 0 Then
            showTitleSub(GoURL2)
            ' IsPage tests WebURL, which Navigated stored, not GoURL2. tovbYES is worked out again
            ' on every completed document.
            If IsPage("/softindex.asp") Or IsPage("/edit.asp") Or IsPage("/setup_admin.asp") Or IsPage("/showshangpin_admin.asp") Or _
            IsPage("/showsouhuadanwei_admin.asp") Or IsPage("/newyunip.htm") Then
                tovbYES = True
            Else
                tovbYES = False
            End If
        End If

        webhtml = WebBrowser1.Document.Body.InnerHtml
        ' The 2 passed here is not read by DownOKsub.
        DownOKsub(WebURL, 2)

    End Sub

    Private Sub showTitleSub(ByVal GoURL2 As String)
        On Error Resume Next
        Dim showTitle = WebBrowser1.Document.Title
        ' http addresses outside softIndexUrl get an internet prefix on the title. On software
        ' pages the repair-hint title is replaced by the form's own Text. Any other address gives
        ' an empty title.
        If Not Microsoft.VisualBasic.Left(GoURL2, Len(softIndexUrl)) = softIndexUrl And Microsoft.VisualBasic.Left(GoURL2, 4) = "http" Then
            showTitle = "互联网：" & showTitle
        ElseIf Microsoft.VisualBasic.Left(GoURL2, Len(softIndexUrl)) = softIndexUrl Then
            If showTitle = "请点 右上角按钮【修复异常】消除此文字网址与页码" Then showTitle = Text
        Else
            showTitle = ""
        End If
        If Len(showTitle) > 0 And InStr(showTitle, "按钮【修复异常】消除") = 0 Then
            '不再显示WEB修复时的提示网址文字
        End If
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' Runs before DocumentCompleted, so every IsPage check on the finished page sees this
        ' address.
        WebURL = WebBrowser1.Document.Url.ToString()
        webok = webok + 1
    End Sub
    Private Sub WebBrowser1_Navigating(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        On Error Resume Next
        ' urlText always shows the last requested address, which a double-click on urlText can
        ' reload.
        Navigate2URL = e.Url.ToString()
        urlText.Text = Navigate2URL
        Dim softIndexUrl_a As String
        ' When wwwYES is set, "/e/" is removed from softIndexUrl, so addresses without that
        ' segment still count as the software's own.
        If wwwYES Then
            softIndexUrl_a = Replace(softIndexUrl, "/e/", "")
        Else
            softIndexUrl_a = softIndexUrl
        End If
        ' Addresses containing the software address, "451.c", about:blank or navcancl.htm are left
        ' to the embedded browser. Everything else goes into this branch.
        If InStr(Navigate2URL, softIndexUrl_a) = 0 And InStr(Navigate2URL, "451.c") = 0 And InStr(Navigate2URL, "about:blank") = 0 And InStr(Navigate2URL, "navcancl.htm") = 0 Then
            ' Only http and https addresses outside the :8080/soft_js/ path are started in the
            ' system browser.
            If InStr(Navigate2URL, ":8080/soft_js/") = 0 And (e.Url.Scheme = Uri.UriSchemeHttp Or e.Url.Scheme = Uri.UriSchemeHttps) Then
                ' Double quotes are turned into %22 so the address stays one quoted argument for
                ' explorer.exe.
                Shell("explorer.exe """ & Replace(Navigate2URL, """", "%22") & """") '不能使用&号
            End If
            ' The title is changed for every outside address, including ones that were not
            ' launched.
            Me.Text = "已经使用系统浏览器打开显示 " & Navigate2URL
            Exit Sub
        End If

    End Sub


    '此函数可以识别 新窗口的链接，然后在程序内打开，
    '没有图表记录，故不能实现 上一页与下一页的 返回与前进
    '如果不使用此函数，则打开网页 源代码会被下载到IE 临时文件目录中
    Private Sub WebBrowser1_NewWindow1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        On Error Resume Next
        Dim nextUrl As String = WebBrowser1.Document.ActiveElement.GetAttribute("href")
        ' The popup is always cancelled. The link opens instead in a new showForm1 through
        ' showMidfrm, titled with the element text.
        e.Cancel = True
        If Len(nextUrl) = 0 Then
            ' When the focused element has no href, its parent's href is used, for example for an
            ' image inside a link.
            nextUrl = WebBrowser1.Document.ActiveElement.Parent.GetAttribute("href")
        End If
        If Len(nextUrl) > 0 Then
            Dim Title2 As String = WebBrowser1.Document.ActiveElement.OuterText
            showMidfrm(New showForm1, Title2, nextUrl)
        End If

    End Sub

    Private Sub DownOKsub(ByVal WebURLv As String, ByVal webokv As Integer)
        On Error Resume Next
        WebURL = WebURLv

        msgFrameSub()
        ' Default and login pages leave the button group as it is.
        If IsPage("/default.asp") Or IsPage("/loginweb.asp") Then

        ElseIf IsPage("/edit.asp") Then
            SaveDanB2.Visible = True
            LocalToWeb.Visible = True
            GroupBox1.Visible = True
            GroupBox1.Height = GBHeight9
        ElseIf IsPage("/softindex.asp") Or IsPage("/huadanlist.asp") Then
            GroupBox1.Visible = True
            GroupBox1.Height = GBHeight2
            SaveToImg.Visible = True
        Else
            ' Other pages hide the edit buttons, stop tempTimer and shrink the group to GBHeight0.
            SaveDanB2.Visible = False
            LocalToWeb.Visible = False
            tempTimer.Enabled = False
            GroupBox1.Height = GBHeight0
        End If
        Dim log As String
        Dim un As String

        Dim webTitle = request("webTitle", WebURL)
        ' A one-character webTitle is ignored, since the length must be greater than 1.
        If Len(webTitle) > 1 Then Me.Text = webTitle
        log = request("log", WebURL)
        un = request("un", WebURL)
        If Len(log) > 1 And Len(un) > 1 Then
            ' Half the length of un, rounded down, is passed to myRight: a 7-character un gives 3.
            MDI.DownTitleV.Items.Add(" |　登录成功　**" & myRight(un, Int(Len(un) / 2)) & "　IP **" & myRight(GetHostName(WebURL), 6) & "　" & Now().ToString("HH:mm"))
        End If
        ' tovbTimer switches itself off after its first tick, so each page with tovb=yes gets one
        ' run.
        If request("tovb", WebURL) = "yes" Then
            '系统自动刷新
            tovbTimer.Enabled = True
        End If
        If request("webAct", WebURL) = "webClose" Then
            '自动关闭
            Me.Text = "  3秒后自动 关闭此窗口"
            ' The form shrinks while waiting, and closeTimer closes it on its first tick.
            Width = 600
            Height = 400
            closeTimer.Enabled = True
        ElseIf request("webAct", WebURL) = "webPrint" Then
            '系统自动打印
            WebBrowser1.Print()
        End If
        If request("webStyle", WebURL) = "borNone" Then '无边框
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.Location = New Point(40, 20)
        ElseIf request("webStyle", WebURL) = "borFT" Then '可改变大小无标题
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            Me.Location = New Point(80, 2)
        End If
        If tovbYES Then
            ' FromTxt values 1 or 2 send the page to openFromTxt. Any other value starts
            ' tempTimer.
            If request("FromTxt", WebURL) = "1" Or request("FromTxt", WebURL) = "2" Then
                '替换到程序 发生了
                openFromTxt(WebBrowser1.Document, WebURL, webok)
            Else
                tempTimer.Enabled = True
            End If
        End If

    End Sub

    '------- 缓存操作
    Private Sub openFromTxt(ByVal webDoc As Object, ByVal WebURLv As String, ByVal webokv As Integer)
        ' The paste runs only the first time and only while fewer than 5 navigations have been
        ' counted. After that, tempTimer takes over.
        If DownOK1 <> 1 And webokv < 5 Then
            LocalToWebSub()
            DownOK1 = 1
        Else
            tempTimer.Enabled = True
        End If
    End Sub
    '------------- end 缓存操作

    Private Sub tovbTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tovbTimer.Tick
        On Error Resume Next
        '系统自动刷新
        If request("tovb", WebURL) = "yes" Then
            Dim HTML As String
            ' Chr(34) is a double quote, used to build the JSON key pattern. For example, id=12
            ' searches for "huadanid":"12".
            Dim quote As String = Chr(34)
            HTML = HDTextFile.towebGet(WebBrowser1.Document)
            If request("fname", WebURL) = "json" And IsPage("/softindex.asp") Then
                If InStr(HTML, "danneirongid") > 0 And InStr(HTML, quote & "huadanid" & quote & ":" & quote & request("id", WebURL) & quote) > 0 Then
                    saveJson()
                End If
            ElseIf request("fname", WebURL) = "se" And wwwYES Then
                '本地软件获取到服务器在线参数，保存到 se.dat 文件中
                Dim A_文件 As String
                ' The text is saved only if it contains "[setup]". Its jsonShow and newSoft flags
                ' are then copied into OldupFile.
                A_文件 = AppPath & "\se.dat"
                If InStr(HTML, "[setup]") > 0 Then
                    Call SaveTxtFile(A_文件, HTML)
                    If InStr(HTML, "jsonShow=1") > 0 Then
                        Call WriteIni(OldupFile, "main", "jsonShow", "1")
                    End If
                    If InStr(HTML, "newSoft=1") > 0 Then
                        Call WriteIni(OldupFile, "main", "newSoft", "1")
                    End If
                End If

            ElseIf request("fname", WebURL) = "yunip" And wwwYES Then
                'IP更新代码
                Dim A_文件 As String
                A_文件 = AppPath & "\Shdwwwpcip.dat"
                ' The file is written only when both "[main]" and "pcname" appear. The restart
                ' message shows only if SaveTxtFile returns True.
                If InStr(HTML, "[main]") > 0 And InStr(HTML, "pcname") > 0 Then
                    If SaveTxtFile(A_文件, HTML) Then MsgBox("云服务IP已更新,请关闭软件后重新打开,重新连接...")
                End If
            ElseIf request("IETempClear", WebURL) = "yes" Then
                ''适用于 打印时 不能选择打印机的情况
                If MessageBox.Show(" 将要 关闭所有窗口, 清除缓存, 重启软件, 确定吗？", _
                               "确认?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) _
                               = DialogResult.OK Then
                    '自动关闭所有窗
                    MDI.CloseAllFrm()

                    '删除所有缓存
                    ClearIETemp.IETempClear()
                    Dim r As Integer
                    r = Shell("cmd.exe /c regedit /s """ & AppPath & "\Reg\解决打印问题.reg""", AppWinStyle.MinimizedFocus)
                    ' A zero result from Shell is treated as a failed launch, and the user is told
                    ' to run the .reg file by hand.
                    If r = 0 Then
                        MsgBox("请按 F9 手动打开运行 本软件目录下【Reg】 》 解决打印问题.reg，然后再重启软件或重启电脑")
                    End If
                    MDI.ResSoftSub()
                End If
            End If

        End If
        ' Disabled on every path, so the timer acts once per enable.
        tovbTimer.Enabled = False
    End Sub

    Private Sub tempTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tempTimer.Tick
        ' Runs TempfileSub in mode 0 on every tick until DownOKsub's fallback branch turns the
        ' timer off.
        HDTextFile.TempfileSub(WebBrowser1.Document, 0, "")
    End Sub

    Private Sub saveJson()
        On Error Resume Next
        Dim fso As Object
        Dim ReadShowMode, Exefile, jsonfile, json_txt As String
        Dim OldupFile As String = AppPath & "\OldUpdataFile.dat"
        Exefile = AppPath & "/货单显示.exe"
        ReadShowMode = ReadIni(OldupFile, "main", "jsonShow", 500) '显示模式
        jsonfile = AppPath & "\json.dat"
        fso = CreateObject("Scripting.FileSystemObject")
        ' The viewer is started only when jsonShow in OldUpdataFile.dat is "1" and the exe exists.
        ' The page text is written to json.dat before launch.
        If ReadShowMode = "1" And fso.FileExists(Exefile) Then
            json_txt = HDTextFile.towebGet(WebBrowser1.Document)
            Call SaveTxtFile(jsonfile, json_txt)
            If fso.FileExists(jsonfile) And fso.FileExists(Exefile) Then
                Shell(Exefile, AppWinStyle.NormalFocus)
            End If
        End If
        fso = Nothing
    End Sub

    Private Function IsPage(ByVal PageVar As String) As Boolean
        '判断是不是 设置的软件 页面
        Dim IsPageURL As String = WebURL
        If Len(IsPageURL) > 0 And Len(PageVar) > 0 Then
            If InStr(LCase(IsPageURL), LCase(PageVar)) > 0 Then
                IsPage = True
            Else
                IsPage = False
            End If
        Else
            IsPage = False
        End If
    End Function

    Private Sub SaveDanB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveDanB2.Click
        '保存到另外文件
        If IsPage("/edit.asp") Then HDTextFile.saveHDfile(WebBrowser1.Document, Me)
    End Sub

    Private Sub LocalToWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalToWeb.Click
        '粘贴到 画面
        LocalToWebSub()
    End Sub

    ''' <summary>
    ''' Fills the page in two steps, first from the cache file (TempfileSub mode 1) and then from
    ''' memory through towebid.
    ''' </summary>
    Private Sub LocalToWebSub()
        On Error Resume Next
        '粘贴到 画面
        '从缓存 存入后
        HDTextFile.TempfileSub(WebBrowser1.Document, 1, "")
        '从记忆 存入后
        HDTextFile.towebid(WebBrowser1.Document, "BckGetAllTo", "")
    End Sub

    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.StatusTextChanged
    End Sub

    Private Sub showForm1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the browser control when the form closes.
        WebBrowser1.Dispose()
    End Sub

    Private Sub SaveToImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToImg.Click
        Dim Dialog As New SaveFileDialog
        Dim StrFileName As String

        Dim showTitle = request("showTitle", WebURL)
        Dialog.FileName = showTitle '默认名称
        Dialog.Title = "另保存为 图片文件  (" & " 全能版√" & " )"
        Dialog.Filter = "图片文件(BMP)|*.BMP"
        Dialog.FilterIndex = 1
        ' Cancelling leaves an empty file name, which ends the method before anything is drawn.
        If Dialog.ShowDialog() <> DialogResult.OK Then Dialog.FileName = ""
        StrFileName = Dialog.FileName
        Dialog = Nothing
        If StrFileName = "" Then
            Exit Sub
        Else
            If System.IO.File.Exists(StrFileName) Then '判断文件是否存在
                System.IO.File.Delete(StrFileName)    '如果以前存在就删除.
            End If

        End If

        Dim tmpSize As Size = WebBrowser1.Document.Window.Size

        Dim picWidth As Integer
        ' On softindex pages the width comes from PageWidth, or 800 when it is empty. Other pages
        ' use the current window width, and the height always comes from the current window.
        If IsPage("/softindex.asp") Then '软件主页可改变为固定宽度
            Dim setwith As Object = request("PageWidth", WebURL)
            If Len(setwith) > 0 Then
                picWidth = CInt(setwith)
            Else
                picWidth = 800
            End If
        Else
            picWidth = tmpSize.Width
        End If

        Dim bmp As New Bitmap(picWidth, tmpSize.Height)
        Dim rect As New Rectangle(0, 0, picWidth, tmpSize.Height)  '数字不同，高宽不同
        ' A separate hidden browser loads WebURL again, and DoEvents keeps the UI responsive until
        ' it reaches Complete. It is then sized to the chosen width and drawn into the bitmap.
        Dim webtimp As New WebBrowser
        webtimp.ScrollBarsEnabled = False
        webtimp.ScriptErrorsSuppressed = True
        webtimp.Url = New Uri(WebURL)
        Do While webtimp.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        webtimp.Size = New Size(picWidth, tmpSize.Height)
        webtimp.DrawToBitmap(bmp, rect)
        bmp.Save(StrFileName, System.Drawing.Imaging.ImageFormat.Bmp)
        bmp.Dispose()
        webtimp.Dispose()
    End Sub

    Private Sub closeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeTimer.Tick
        ' Runs on the first tick after DownOKsub enables the timer for webClose.
        Me.Close()
    End Sub

    Private Sub urlTextBox_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles urlText.MouseDoubleClick
        Dim msg As String = Me.urlText.Text
        ' Reloads whatever the user typed or left in urlText.
        WebBrowser1.Navigate(msg)
    End Sub

    Private Sub SXBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SXBox.Click
        WebBrowser1.Refresh()
    End Sub

End Class
