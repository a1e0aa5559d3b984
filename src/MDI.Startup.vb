' Startup for the main MDI window: StartMainSub picks the run mode and routes control into the
' helper methods, which read and set shared form-level settings (paths, data type, mode flags,
' colours) that the rest of the form relies on. A json.dat file selects the report-only view in
' jsonShowSub; server-side files select webShowSeSub, which may call wwwYESIP to look up the
' server address; otherwise LocalSoftDataStart prepares the local database and settings before
' ConnOpen. LocalSe runs first on every path, so colours and toolbar layout are set before any
' mode-specific view is built. The path fields must be assigned before these helpers run, because
' each of them reads those fields.
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 软件启动设置
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StartMainSub()
        ' Every error in this method is skipped and the next line runs, so a missing file or
        ' failed launch never stops startup.
        On Error Resume Next
        OldupFile = AppPath & "\OldUpdataFile.dat"
        Dim nowtime As String = Now.ToString("yyyy-MM-dd")
        Dim LastTime As String = ReadIni(OldupFile, "main2", "UpDate1", "") ' 时间
        '升级
        Dim AddUrl As String = AppPath & "\升级更新.exe"
        ' The updater runs only when its executable exists and the date stored under UpDate1
        ' differs from today's yyyy-MM-dd string; this method never writes that date.
        If Len(Dir(AddUrl)) > 0 And Trim(LastTime) <> Trim(nowtime) Then
            Shell(AddUrl, AppWinStyle.MinimizedFocus)
        End If

        upFile = AppPath & "\UpdataFile.dat"
        ServerExePath = AppPath & "\软件打印服务.exe"
        wwwServerFile = AppPath & "\wwwServer.ini" '服务端数据IP数据
        Shdwwwpcip = AppPath & "\Shdwwwpcip.dat" '当服务端服务多台IP保存的位置
        ServerIPFile = AppPath & "\ServerIP.ini"
        NBoxFile = AppPath & "\wwwroot.box"
        jsonFile = AppPath & "\json.dat"
        seINIFile = AppPath & "\se.dat"
        ' LocalSe reads OldupFile, which must already be set above.
        LocalSe()
        XianMuSub()

        Dim ProName As String
        ProName = System.IO.Path.GetFileName(System.Reflection.Assembly.GetEntryAssembly.Location)

        Dim ftf As Object
        ftf = CreateObject("Scripting.FileSystemObject")
        ' The branches are checked in order: json.dat wins over everything; the executable-name
        ' check comes before the server-file check, so that program keeps form mode even when
        ' server files are present.
        If ftf.FileExists(jsonFile) Then
            '是否为json数据
            DataTpye = "json"
            jsonShowSub()
        ElseIf AppPath = PathOK = False And AppPath = PathOK2 = False And ProName = "货单打印.exe" Then
            bug("窗体模式 WdowsFrm")

            WdowsFrm = True
            LocalSoftDataStart()
            ConnOpen()
        ElseIf ftf.FileExists(ServerExePath) Or ftf.FileExists(wwwServerFile) Or ftf.FileExists(ServerIPFile) Or ftf.FileExists(NBoxFile) Then
            bug("网页浏览器方式")

            webShowSeSub() ' Web浏览器
        Else
            bug("窗体模式 WdowsFrm")

            WdowsFrm = True
            LocalSoftDataStart()
            ConnOpen()
        End If
    End Sub
    Private Sub webShowSeSub()
        Dim DataTpyeA As String
        Dim wwwpcip As String
        Dim ProName As String
        ProName = System.IO.Path.GetFileName(System.Reflection.Assembly.GetEntryAssembly.Location)

        ' DataTpye is already "json" only when this is reached after StartMainSub found json.dat;
        ' the report-only view then takes priority over every other branch.
        If DataTpye = "json" Then

            jsonShowSub()
        ElseIf ProName = "云端本地.exe" Then
            www2local = True
            showhua.Visible = False
            addhua0.Visible = False
            addhua1.Visible = False
            SetupB.Visible = False
            HuaDanMenu.Visible = False
            数据库ToolStripMenuItem.Visible = False
            帮助说明ToolStripMenuItem.Visible = False
        ElseIf System.IO.File.Exists(wwwServerFile) Then
            wwwYES = True
            Me.Text = "451云端在线 货单进销存 www.alteza.com"
            Pic1.Image = My.Resources.yun
            DownTitleV.Items.Add(Me.Text)
            DataTpyeA = ReadIni(wwwServerFile, "main", "DataTpye", "")
            ServerPCselect = ReadIni(wwwServerFile, "main", "ServerPCselect", "A")
            ' A key stored with an empty value still falls back to server slot "A".
            If Len(ServerPCselect) = 0 Then ServerPCselect = "A"

            WdowsFrm = True
            sessShdsk = "yes3"
            snkeyYes023 = True
            snkeyYes356 = True
            ' The data type tested here is the DataTpye field, not the DataTpyeA value just read
            ' from wwwServer.ini; only the wjson branch uses the value from the file.
            If DataTpye = "AccEss" Then
                bug("原云asp AccEss数据 新浏览器web 网页模式")
                SoftTitle = "451云端在线 货单进销存 www.alteza.com "
                WdowsFrm = False
                WebShowSub()

            ElseIf DataTpye = "MsSql" Then
                wwwpcip = wwwYESIP()

            ElseIf DataTpyeA = "wjson" Then
                wwwpcip = wwwYESIP()
                SoftTitle = "451云端在线 www.alteza.com ( JSON ) " & wwwpcip
                DataTpye = "wjson"
            End If
        Else

            Me.Text = "451货单软件-大众进销存 www.alteza.com"
            DownTitleV.Items.Add(Me.Text)


            WdowsFrm = False
            LocalSoftDataStart()
            LocalCopySet()
            WebShowSub()
        End If

        ' The server-address timer runs in every web mode except the json view and the local-cloud
        ' build.
        If DataTpye = "json" Or www2local = True Then
            wwwipTimer1.Enabled = False
        Else
            wwwipTimer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 检查并复制必须软件数据
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LocalSoftDataStart()
        Dim y1 As String = "\"
        Dim Y2, y3, SFile As String
        DBckFolder = AppPath & "\数据备份"
        seINIFile = AppPath & "\se.dat"
        IniUrl = seINIFile
        Y2 = "su.dat"
        ' The encrypted literal is decoded with DataKeyStrA at run time and kept in DFpwd.
        DFpwd = jieMi("460077000700360036001600EB301300", DataKeyStrA)
        y3 = AppPath & y1 & Y2
        DFPath = y3
        SFile = DBckFolder & "\su.dll"
        Dim y4 As String
        Dim y5 As String = DBckFolder & "\se.dll"
        y4 = AppPath & "\Rep"
        Dim ftf As Object
        ftf = CreateObject("Scripting.FileSystemObject")
        ' A missing su.dat is restored from the backup copy su.dll without overwriting, and the
        ' help file is opened, since the database is only missing on a first or reset install.
        If ftf.FileExists(SFile) And ftf.FileExists(DFPath) = False Then
            ftf.copyfile(SFile, DFPath, False)
            Shell("hh.exe """ & AppPath & "\说明书.CHM""", AppWinStyle.MinimizedNoFocus)
        End If
        If ftf.FileExists(y5) And ftf.FileExists(seINIFile) = False Then
            ftf.copyfile(y5, seINIFile, False)
        End If
        ' In AccEss mode a missing database ends the program at once; okclose is set first so
        ' closing handlers can tell this shutdown apart.
        If (DataTpye = "AccEss") And ftf.FileExists(DFPath) = False Then
            MsgBox("运行终止，请检查本目录下是否存在数据库su.dat")
            okclose = True
            End
        End If
        '读取 se.dat
        If System.IO.File.Exists(seINIFile) Then
            GongSiName = ReadIni(seINIFile, "setup", "GongSiName", "")
            DiskSNTodate = ReadIni(seINIFile, "setup", "DiskSNTodate", "") '序号到期
            ' The row count per document defaults to 5 when the key is absent.
            DanHangShu = ReadIni(seINIFile, "setup", "DanHangShu", "5") '货单单内行数
            DanTableStyle = ReadIni(seINIFile, "setup", "DanTableStyle", "")
        End If

        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    ''' <summary>
    ''' 启动时自动备份设置文件与数据库 按星期保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LocalCopySet()
        ' Without that flag the table style is forced to "1", overriding the value read from
        ' se.dat.
        If snkeyYes023 = False Then
            DanTableStyle = "1"
        End If
        If sessShdsk = "lock" Then
            DanHangShu = 8
        End If
        Dim ftf As Object
        ftf = CreateObject("Scripting.FileSystemObject")
        Dim myAutoIni, myAutoIniDate As String
        Dim myAutoDFPath, myAutoDFPathDate As String
        If System.IO.File.Exists(seINIFile) Then '备份星期重置  不会少于 7天
            myAutoIni = DBckFolder & "\自动设置备份.dat" 'se
            ' Weekday with Monday as the first day gives 1 to 7, so at most seven dated copies
            ' exist and each is overwritten a week later; on a Wednesday the name is 星期3设置备份.dat.
            myAutoIniDate = DBckFolder & "\星期" & Weekday(Now, FirstDayOfWeek.Monday) & "设置备份.dat"

            ' FileSystemObject.CopyFile overwrites by default, so the undated copy always holds
            ' the latest startup's settings.
            ftf.copyfile(seINIFile, myAutoIni)
            ftf.copyfile(seINIFile, myAutoIniDate)
        End If
        If System.IO.File.Exists(DFPath) Then
            myAutoDFPath = DBckFolder & "\自动数据备份.dat" 'su
            myAutoDFPathDate = DBckFolder & "\星期" & Weekday(Now, FirstDayOfWeek.Monday) & "数据备份.dat"

            ftf.copyfile(DFPath, myAutoDFPath)
            ftf.copyfile(DFPath, myAutoDFPathDate)
            ' Stripping the folder prefix leaves only the file name, e.g. 星期3数据备份.dat, for the
            ' status message.
            Dim BCK1 As String = Replace(myAutoDFPathDate, DBckFolder & "\", "")

            BckMsg = "成功  文件名 " & BCK1
        End If
        ftf = Nothing
    End Sub
    ''' <summary>
    ''' 读取界面颜色与工具栏位置设置
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LocalSe()
        Dim se_A As String
        pxShu = 3.78341 '毫米转像素 1mm=3.78341px
        pxShu2 = 0.1 '高度
        pxShu3 = 4 '宽度
        XiaoShuWS = 2
        XiaoShuWS2 = 2
        SoftColorSe = ReadIni(OldupFile, "main", "SoftColorSe", "蓝色")
        se_A = ReadIni(OldupFile, "main", "ToolShow", "")
        If SoftColorSe = "蓝色" Then
            SoftBackColor = Color.DodgerBlue
        ElseIf SoftColorSe = "黑色" Then
            SoftBackColor = Color.Black
        ElseIf SoftColorSe = "绿色" Then
            SoftBackColor = Color.Green
        ElseIf SoftColorSe = "红色" Then
            SoftBackColor = Color.Brown
        ElseIf SoftColorSe = "灰色" Then
            SoftBackColor = Control.DefaultBackColor
        ElseIf SoftColorSe = "薄荷" Then
            SoftBackColor = Color.MintCream
        ElseIf SoftColorSe = "天蓝" Then
            SoftBackColor = Color.LightSkyBlue
        Else
            ' Any unrecognised colour name falls back to the same blue as the default.
            SoftBackColor = Color.DodgerBlue

        End If
        ' Light backgrounds and an empty setting get black label text; the darker schemes get
        ' yellow labels and a lighter box colour so text stays readable.
        If SoftColorSe = "" Or SoftColorSe = "灰色" Or SoftColorSe = "天蓝" Or SoftColorSe = "薄荷" Then
            LabFontColor = Color.Black
            TextBFontColor = Color.Black
            TitleVBackColor = Color.Blue
            TitleVFontColor = Color.Black
            TitleVFontColor2 = Color.Green
            BoxBackColor = Color.Yellow
        Else
            LabFontColor = Color.Yellow
            TextBFontColor = Color.Black
            TitleVBackColor = Color.Blue
            TitleVFontColor = Color.Black
            TitleVFontColor2 = Color.Yellow
            BoxBackColor = Color.LightYellow

        End If
        ' Only the exact value 顶部 docks the toolbar on top with a 52-pixel strip; any other or
        ' missing value docks a 110-pixel panel on the left.
        If se_A = "顶部" Then
            FlowLayoutPanel1.Padding = New Padding(0)
            FlowLayoutPanel1.Height = 52
            FlowLayoutPanel1.Dock = DockStyle.Top
            FlowLayoutPanel1.BackgroundImage = My.Resources.images2
            Pic1.Image = My.Resources.sx
            Pic1.Size = New Size(40, 40)
        Else
            FlowLayoutPanel1.Width = 110
            FlowLayoutPanel1.Dock = DockStyle.Left

        End If
    End Sub

    Private Sub jsonShowSub()
        Me.WindowState = FormWindowState.Normal
        Me.Width = 1200
        ' Centres the 1200-pixel window horizontally; on a 1920-pixel screen Left is (1920-1200)/2
        ' = 360.
        Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2
        MenuStrip.Visible = False
        GroupBox1.Visible = False
        PageActStr.Visible = False
        FlowLayoutPanel1.Visible = False
        snkeyYes023 = True '工具菜单
        showMidfrm(New ixvizo.RepShow, "货单显示", "")
        ' The child is found by its form name, so this works only after showMidfrm has opened
        ' RepShow.
        My.Application.OpenForms.Item("RepShow").WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' web版本  启动时连接服务端
    ''' </summary>
    ''' <remarks></remarks>
    Private Function wwwYESIP()
        Dim wwwurl, DDpass As String

        If Len(ServerPCselect) = 0 Then ServerPCselect = "A"

        ' The key is built from the selected slot letter, e.g. slot "A" reads pcnameA from
        ' Shdwwwpcip.dat.
        pcnameA = ReadIni(Shdwwwpcip, "main", "pcname" & ServerPCselect, "") '服务端计算机查询
        If Len(pcnameA) = 0 Then
            MsgBox("无法更新到服务IP,请重启软件或升级软件!")
            Return ""
        Else
            softIndexUrl = "http://" & pcnameA
            ' The path is appended to the stored server value with no separator added, so the
            ' value must already end where JsCss/ can follow it.
            wwwurl = softIndexUrl & "JsCss/web.txt"
            DownFile.Download.Start(wwwurl, AppPath & "\web.txt", "webdata")
            wwwurl = AppPath & "\web.txt"
            DDpass = GetTxtFile(wwwurl, 0)
            If Len(DDpass) > 0 Then
                ' A downloaded file containing only "err" ends the program; an empty result is
                ' ignored and the server name is still returned.
                If Trim(DDpass) = "err" Then
                    MsgBox("电脑网络信号不好,请重启您的 [ 电脑 + 网络路由器 ] ")
                    End
                End If
            End If
            Return pcnameA

        End If
    End Function
End Class
