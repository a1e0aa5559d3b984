Partial Class MDI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.HuaDanMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.财务账单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.条形视图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.当天出货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.本月出货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.今年出货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全部出货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.当天入货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.本月入货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.今年入货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全部入货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据库ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导入数据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.升级数据库ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据库管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.软件设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助说明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.说明书ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.修复异常ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.拓展修复 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.立即升级ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.恢复到升级前ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.官方网站ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.copyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.计算器ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JieTuB = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownTitleV = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.sovb = New System.Windows.Forms.TextBox()
        Me.showhua = New System.Windows.Forms.Button()
        Me.showHuaMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.新建出货单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看最后出货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.新建入货单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看最后入货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.打开载入文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.货单平铺显示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.创建快捷到桌面ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.安全退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.addhua0 = New System.Windows.Forms.Button()
        Me.addhua1 = New System.Windows.Forms.Button()
        Me.HDList = New System.Windows.Forms.Button()
        Me.TongJiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.条形视图ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.当天出货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.本月出货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.今年出货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.全部出货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.当天入货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.本月入货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.今年入货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.全部入货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.caiwu = New System.Windows.Forms.Button()
        Me.DMonth = New System.Windows.Forms.Button()
        Me.SPAdmin = New System.Windows.Forms.Button()
        Me.DanWei0 = New System.Windows.Forms.Button()
        Me.DanWei1 = New System.Windows.Forms.Button()
        Me.SetupB = New System.Windows.Forms.Button()
        Me.CopyTo = New System.Windows.Forms.Button()
        Me.Pic1 = New System.Windows.Forms.PictureBox()
        Me.HDListImg = New System.Windows.Forms.Button()
        Me.downpic = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ExitB = New System.Windows.Forms.Button()
        Me.ResSoftB = New System.Windows.Forms.Button()
        Me.PageActStr = New System.Windows.Forms.TextBox()
        Me.soButt = New System.Windows.Forms.Button()
        Me.frmAllShow = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.fileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.wwwipTimer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CloseTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.DownTitleV.SuspendLayout()
        Me.showHuaMenu.SuspendLayout()
        Me.TongJiMenu.SuspendLayout()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.downpic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HuaDanMenu, Me.财务账单ToolStripMenuItem, Me.数据库ToolStripMenuItem, Me.WindowsMenu, Me.帮助说明ToolStripMenuItem, Me.copyMenu, Me.计算器ToolStripMenuItem, Me.JieTuB})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(1579, 28)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'HuaDanMenu
        '
        Me.HuaDanMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.HuaDanMenu.Name = "HuaDanMenu"
        Me.HuaDanMenu.Size = New System.Drawing.Size(88, 24)
        Me.HuaDanMenu.Text = "开货单(&H)"
        Me.HuaDanMenu.ToolTipText = "新建货单 打印预览"
        '
        '财务账单ToolStripMenuItem
        '
        Me.财务账单ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.条形视图ToolStripMenuItem, Me.ToolStripMenuItem7, Me.当天出货ToolStripMenuItem, Me.本月出货ToolStripMenuItem, Me.今年出货ToolStripMenuItem, Me.全部出货ToolStripMenuItem, Me.ToolStripMenuItem8, Me.当天入货ToolStripMenuItem, Me.本月入货ToolStripMenuItem, Me.今年入货ToolStripMenuItem, Me.全部入货ToolStripMenuItem})
        Me.财务账单ToolStripMenuItem.Name = "财务账单ToolStripMenuItem"
        Me.财务账单ToolStripMenuItem.Size = New System.Drawing.Size(165, 24)
        Me.财务账单ToolStripMenuItem.Tag = "固定式菜单"
        Me.财务账单ToolStripMenuItem.Text = "管理修改|财务统计(&C)"
        Me.财务账单ToolStripMenuItem.ToolTipText = "货单管理 查找修改 账单表格导出"
        '
        '条形视图ToolStripMenuItem
        '
        Me.条形视图ToolStripMenuItem.Name = "条形视图ToolStripMenuItem"
        Me.条形视图ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.条形视图ToolStripMenuItem.Text = "条形视图"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(161, 6)
        '
        '当天出货ToolStripMenuItem
        '
        Me.当天出货ToolStripMenuItem.Name = "当天出货ToolStripMenuItem"
        Me.当天出货ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.当天出货ToolStripMenuItem.Text = "当天出货"
        '
        '本月出货ToolStripMenuItem
        '
        Me.本月出货ToolStripMenuItem.Name = "本月出货ToolStripMenuItem"
        Me.本月出货ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.本月出货ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.本月出货ToolStripMenuItem.Text = "本月出货"
        '
        '今年出货ToolStripMenuItem
        '
        Me.今年出货ToolStripMenuItem.Name = "今年出货ToolStripMenuItem"
        Me.今年出货ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.今年出货ToolStripMenuItem.Text = "今年出货"
        '
        '全部出货ToolStripMenuItem
        '
        Me.全部出货ToolStripMenuItem.Name = "全部出货ToolStripMenuItem"
        Me.全部出货ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.全部出货ToolStripMenuItem.Text = "全部出货"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(161, 6)
        '
        '当天入货ToolStripMenuItem
        '
        Me.当天入货ToolStripMenuItem.Name = "当天入货ToolStripMenuItem"
        Me.当天入货ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.当天入货ToolStripMenuItem.Text = "当天入货"
        '
        '本月入货ToolStripMenuItem
        '
        Me.本月入货ToolStripMenuItem.Name = "本月入货ToolStripMenuItem"
        Me.本月入货ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.本月入货ToolStripMenuItem.Text = "本月入货"
        '
        '今年入货ToolStripMenuItem
        '
        Me.今年入货ToolStripMenuItem.Name = "今年入货ToolStripMenuItem"
        Me.今年入货ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.今年入货ToolStripMenuItem.Text = "今年入货"
        '
        '全部入货ToolStripMenuItem
        '
        Me.全部入货ToolStripMenuItem.Name = "全部入货ToolStripMenuItem"
        Me.全部入货ToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.全部入货ToolStripMenuItem.Text = "全部入货"
        '
        '数据库ToolStripMenuItem
        '
        Me.数据库ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导入数据ToolStripMenuItem, Me.升级数据库ToolStripMenuItem, Me.数据库管理ToolStripMenuItem, Me.软件设置ToolStripMenuItem})
        Me.数据库ToolStripMenuItem.Name = "数据库ToolStripMenuItem"
        Me.数据库ToolStripMenuItem.Size = New System.Drawing.Size(104, 24)
        Me.数据库ToolStripMenuItem.Text = "数据|设置(&S)"
        Me.数据库ToolStripMenuItem.ToolTipText = "数据库管理 软件设置"
        '
        '导入数据ToolStripMenuItem
        '
        Me.导入数据ToolStripMenuItem.Name = "导入数据ToolStripMenuItem"
        Me.导入数据ToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.导入数据ToolStripMenuItem.Text = "导入数据"
        '
        '升级数据库ToolStripMenuItem
        '
        Me.升级数据库ToolStripMenuItem.Name = "升级数据库ToolStripMenuItem"
        Me.升级数据库ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.升级数据库ToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.升级数据库ToolStripMenuItem.Text = "升级数据库"
        '
        '数据库管理ToolStripMenuItem
        '
        Me.数据库管理ToolStripMenuItem.Name = "数据库管理ToolStripMenuItem"
        Me.数据库管理ToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.数据库管理ToolStripMenuItem.Text = "数据库管理"
        '
        '软件设置ToolStripMenuItem
        '
        Me.软件设置ToolStripMenuItem.Name = "软件设置ToolStripMenuItem"
        Me.软件设置ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.软件设置ToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.软件设置ToolStripMenuItem.Text = "软件设置"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem, Me.CloseAllToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(76, 24)
        Me.WindowsMenu.Text = "窗口(&W)"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.CascadeToolStripMenuItem.Text = "层叠(&C)"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.TileVerticalToolStripMenuItem.Text = "垂直平铺(&V)"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.TileHorizontalToolStripMenuItem.Text = "水平平铺(&H)"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.ArrangeIconsToolStripMenuItem.Text = "排列图标(&A)"
        Me.ArrangeIconsToolStripMenuItem.Visible = False
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.CloseAllToolStripMenuItem.Text = "全部关闭(&L)"
        '
        '帮助说明ToolStripMenuItem
        '
        Me.帮助说明ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.说明书ToolStripMenuItem, Me.修复异常ToolStripMenuItem, Me.拓展修复, Me.ToolStripMenuItem5, Me.立即升级ToolStripMenuItem, Me.恢复到升级前ToolStripMenuItem, Me.ToolStripMenuItem6, Me.官方网站ToolStripMenuItem})
        Me.帮助说明ToolStripMenuItem.Name = "帮助说明ToolStripMenuItem"
        Me.帮助说明ToolStripMenuItem.Size = New System.Drawing.Size(100, 24)
        Me.帮助说明ToolStripMenuItem.Text = "帮助说明(&B)"
        '
        '说明书ToolStripMenuItem
        '
        Me.说明书ToolStripMenuItem.Name = "说明书ToolStripMenuItem"
        Me.说明书ToolStripMenuItem.Size = New System.Drawing.Size(194, 24)
        Me.说明书ToolStripMenuItem.Text = "说明书"
        '
        '修复异常ToolStripMenuItem
        '
        Me.修复异常ToolStripMenuItem.Name = "修复异常ToolStripMenuItem"
        Me.修复异常ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.修复异常ToolStripMenuItem.Size = New System.Drawing.Size(194, 24)
        Me.修复异常ToolStripMenuItem.Text = "修复异常"
        Me.修复异常ToolStripMenuItem.ToolTipText = "修复异常，修复打印、按钮、失灵、软件空白、清除缓存 重复卡页面"
        '
        '拓展修复
        '
        Me.拓展修复.Name = "拓展修复"
        Me.拓展修复.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.拓展修复.Size = New System.Drawing.Size(194, 24)
        Me.拓展修复.Text = "拓展修复功能"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(191, 6)
        '
        '立即升级ToolStripMenuItem
        '
        Me.立即升级ToolStripMenuItem.Name = "立即升级ToolStripMenuItem"
        Me.立即升级ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.立即升级ToolStripMenuItem.Size = New System.Drawing.Size(194, 24)
        Me.立即升级ToolStripMenuItem.Text = "立即升级"
        '
        '恢复到升级前ToolStripMenuItem
        '
        Me.恢复到升级前ToolStripMenuItem.Name = "恢复到升级前ToolStripMenuItem"
        Me.恢复到升级前ToolStripMenuItem.Size = New System.Drawing.Size(194, 24)
        Me.恢复到升级前ToolStripMenuItem.Text = "恢复到升级前"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(191, 6)
        '
        '官方网站ToolStripMenuItem
        '
        Me.官方网站ToolStripMenuItem.Name = "官方网站ToolStripMenuItem"
        Me.官方网站ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.官方网站ToolStripMenuItem.Size = New System.Drawing.Size(194, 24)
        Me.官方网站ToolStripMenuItem.Text = "官方网站"
        '
        'copyMenu
        '
        Me.copyMenu.Name = "copyMenu"
        Me.copyMenu.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.copyMenu.Size = New System.Drawing.Size(117, 24)
        Me.copyMenu.Text = "关于注册(F12)"
        '
        '计算器ToolStripMenuItem
        '
        Me.计算器ToolStripMenuItem.Name = "计算器ToolStripMenuItem"
        Me.计算器ToolStripMenuItem.Size = New System.Drawing.Size(66, 24)
        Me.计算器ToolStripMenuItem.Text = "计算器"
        '
        'JieTuB
        '
        Me.JieTuB.Name = "JieTuB"
        Me.JieTuB.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.JieTuB.Size = New System.Drawing.Size(87, 24)
        Me.JieTuB.Text = "截图(F11)"
        Me.JieTuB.ToolTipText = "2秒后 按下鼠标左键 拖动画区域 开始屏幕截图"
        '
        'DownTitleV
        '
        Me.DownTitleV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.DownTitleV.Location = New System.Drawing.Point(0, 1033)
        Me.DownTitleV.Name = "DownTitleV"
        Me.DownTitleV.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.DownTitleV.Size = New System.Drawing.Size(1579, 22)
        Me.DownTitleV.TabIndex = 7
        Me.DownTitleV.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'sovb
        '
        Me.sovb.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.sovb.Location = New System.Drawing.Point(33, 24)
        Me.sovb.Margin = New System.Windows.Forms.Padding(4)
        Me.sovb.Name = "sovb"
        Me.sovb.Size = New System.Drawing.Size(204, 25)
        Me.sovb.TabIndex = 2
        Me.sovb.Text = "单号/单位名/日期"
        Me.title.SetToolTip(Me.sovb, "搜索货单 输入关键字后按【回车】搜索")
        '
        'showhua
        '
        Me.showhua.AutoSize = True
        Me.showhua.BackColor = System.Drawing.Color.White
        Me.showhua.BackgroundImage = My.Resources.Resources.show
        Me.showhua.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.showhua.ContextMenuStrip = Me.showHuaMenu
        Me.showhua.Cursor = System.Windows.Forms.Cursors.Hand
        Me.showhua.FlatAppearance.BorderSize = 0
        Me.showhua.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.showhua.ForeColor = System.Drawing.SystemColors.Control
        Me.showhua.Location = New System.Drawing.Point(28, 45)
        Me.showhua.Margin = New System.Windows.Forms.Padding(21, 8, 8, 8)
        Me.showhua.Name = "showhua"
        Me.showhua.Size = New System.Drawing.Size(89, 49)
        Me.showhua.TabIndex = 61
        Me.title.SetToolTip(Me.showhua, "显示货单格式效果 显示最后一张出货单")
        Me.showhua.UseVisualStyleBackColor = False
        '
        'showHuaMenu
        '
        Me.showHuaMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.新建出货单ToolStripMenuItem, Me.查看最后出货ToolStripMenuItem, Me.ToolStripMenuItem1, Me.新建入货单ToolStripMenuItem, Me.查看最后入货ToolStripMenuItem, Me.ToolStripSeparator1, Me.打开载入文件ToolStripMenuItem, Me.货单平铺显示ToolStripMenuItem, Me.ToolStripMenuItem2, Me.创建快捷到桌面ToolStripMenuItem1, Me.安全退出ToolStripMenuItem, Me.ToolStripMenuItem4})
        Me.showHuaMenu.Name = "ConMenu"
        Me.showHuaMenu.Size = New System.Drawing.Size(216, 226)
        Me.showHuaMenu.Text = "货单打印"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(212, 6)
        '
        '新建出货单ToolStripMenuItem
        '
        Me.新建出货单ToolStripMenuItem.Name = "新建出货单ToolStripMenuItem"
        Me.新建出货单ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.新建出货单ToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.新建出货单ToolStripMenuItem.Text = "新建 出货单"
        '
        '查看最后出货ToolStripMenuItem
        '
        Me.查看最后出货ToolStripMenuItem.Name = "查看最后出货ToolStripMenuItem"
        Me.查看最后出货ToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.查看最后出货ToolStripMenuItem.Text = "查看最后出货"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(212, 6)
        '
        '新建入货单ToolStripMenuItem
        '
        Me.新建入货单ToolStripMenuItem.Name = "新建入货单ToolStripMenuItem"
        Me.新建入货单ToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.新建入货单ToolStripMenuItem.Text = "新建 入货单"
        '
        '查看最后入货ToolStripMenuItem
        '
        Me.查看最后入货ToolStripMenuItem.Name = "查看最后入货ToolStripMenuItem"
        Me.查看最后入货ToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.查看最后入货ToolStripMenuItem.Text = "查看最后入货"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(212, 6)
        '
        '打开载入文件ToolStripMenuItem
        '
        Me.打开载入文件ToolStripMenuItem.Name = "打开载入文件ToolStripMenuItem"
        Me.打开载入文件ToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.打开载入文件ToolStripMenuItem.Text = "打开 载入 文件"
        '
        '货单平铺显示ToolStripMenuItem
        '
        Me.货单平铺显示ToolStripMenuItem.Name = "货单平铺显示ToolStripMenuItem"
        Me.货单平铺显示ToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.货单平铺显示ToolStripMenuItem.Text = "货单平铺显示"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(212, 6)
        '
        '创建快捷到桌面ToolStripMenuItem1
        '
        Me.创建快捷到桌面ToolStripMenuItem1.Name = "创建快捷到桌面ToolStripMenuItem1"
        Me.创建快捷到桌面ToolStripMenuItem1.Size = New System.Drawing.Size(215, 24)
        Me.创建快捷到桌面ToolStripMenuItem1.Text = "创建快捷到桌面"
        '
        '安全退出ToolStripMenuItem
        '
        Me.安全退出ToolStripMenuItem.Name = "安全退出ToolStripMenuItem"
        Me.安全退出ToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.安全退出ToolStripMenuItem.Text = "安全退出"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(212, 6)
        '
        'addhua0
        '
        Me.addhua0.BackgroundImage = My.Resources.Resources.addhua0
        Me.addhua0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.addhua0.ContextMenuStrip = Me.showHuaMenu
        Me.addhua0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.addhua0.FlatAppearance.BorderSize = 0
        Me.addhua0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.addhua0.ForeColor = System.Drawing.SystemColors.Control
        Me.addhua0.Location = New System.Drawing.Point(28, 141)
        Me.addhua0.Margin = New System.Windows.Forms.Padding(21, 8, 8, 8)
        Me.addhua0.Name = "addhua0"
        Me.addhua0.Size = New System.Drawing.Size(89, 48)
        Me.addhua0.TabIndex = 52
        Me.title.SetToolTip(Me.addhua0, "新建 出货单 销售送货")
        Me.addhua0.UseVisualStyleBackColor = True
        '
        'addhua1
        '
        Me.addhua1.BackgroundImage = My.Resources.Resources.addhuo1
        Me.addhua1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.addhua1.ContextMenuStrip = Me.showHuaMenu
        Me.addhua1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.addhua1.FlatAppearance.BorderSize = 0
        Me.addhua1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.addhua1.ForeColor = System.Drawing.SystemColors.Control
        Me.addhua1.Location = New System.Drawing.Point(28, 205)
        Me.addhua1.Margin = New System.Windows.Forms.Padding(21, 8, 8, 8)
        Me.addhua1.Name = "addhua1"
        Me.addhua1.Size = New System.Drawing.Size(89, 48)
        Me.addhua1.TabIndex = 53
        Me.title.SetToolTip(Me.addhua1, "新建 入货单 采购进货")
        Me.addhua1.UseVisualStyleBackColor = True
        '
        'HDList
        '
        Me.HDList.AutoSize = True
        Me.HDList.BackgroundImage = My.Resources.Resources.ncaiwu
        Me.HDList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.HDList.ContextMenuStrip = Me.TongJiMenu
        Me.HDList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HDList.FlatAppearance.BorderSize = 0
        Me.HDList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HDList.ForeColor = System.Drawing.SystemColors.Control
        Me.HDList.Location = New System.Drawing.Point(0, 0)
        Me.HDList.Margin = New System.Windows.Forms.Padding(0)
        Me.HDList.Name = "HDList"
        Me.HDList.Size = New System.Drawing.Size(127, 48)
        Me.HDList.TabIndex = 63
        Me.title.SetToolTip(Me.HDList, "货单管理 查找修改 财务统计 当月 今年 货单列表 ( F3 )")
        Me.HDList.UseVisualStyleBackColor = True
        '
        'TongJiMenu
        '
        Me.TongJiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.条形视图ToolStripMenuItem1, Me.ToolStripMenuItem9, Me.当天出货ToolStripMenuItem1, Me.本月出货ToolStripMenuItem1, Me.今年出货ToolStripMenuItem1, Me.全部出货ToolStripMenuItem1, Me.ToolStripMenuItem10, Me.当天入货ToolStripMenuItem1, Me.本月入货ToolStripMenuItem1, Me.今年入货ToolStripMenuItem1, Me.全部入货ToolStripMenuItem1})
        Me.TongJiMenu.Name = "ConMenu"
        Me.TongJiMenu.Size = New System.Drawing.Size(172, 232)
        Me.TongJiMenu.Tag = "可灵活弹出式菜单,快捷键非顶层"
        Me.TongJiMenu.Text = "财务账单"
        '
        '条形视图ToolStripMenuItem1
        '
        Me.条形视图ToolStripMenuItem1.Name = "条形视图ToolStripMenuItem1"
        Me.条形视图ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.条形视图ToolStripMenuItem1.Text = "条形视图"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(168, 6)
        '
        '当天出货ToolStripMenuItem1
        '
        Me.当天出货ToolStripMenuItem1.Name = "当天出货ToolStripMenuItem1"
        Me.当天出货ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.当天出货ToolStripMenuItem1.Text = "当天出货"
        '
        '本月出货ToolStripMenuItem1
        '
        Me.本月出货ToolStripMenuItem1.Name = "本月出货ToolStripMenuItem1"
        Me.本月出货ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.本月出货ToolStripMenuItem1.Text = "本月出货    F3"
        '
        '今年出货ToolStripMenuItem1
        '
        Me.今年出货ToolStripMenuItem1.Name = "今年出货ToolStripMenuItem1"
        Me.今年出货ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.今年出货ToolStripMenuItem1.Text = "今年出货"
        '
        '全部出货ToolStripMenuItem1
        '
        Me.全部出货ToolStripMenuItem1.Name = "全部出货ToolStripMenuItem1"
        Me.全部出货ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.全部出货ToolStripMenuItem1.Text = "全部出货"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(168, 6)
        '
        '当天入货ToolStripMenuItem1
        '
        Me.当天入货ToolStripMenuItem1.Name = "当天入货ToolStripMenuItem1"
        Me.当天入货ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.当天入货ToolStripMenuItem1.Text = "当天入货"
        '
        '本月入货ToolStripMenuItem1
        '
        Me.本月入货ToolStripMenuItem1.Name = "本月入货ToolStripMenuItem1"
        Me.本月入货ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.本月入货ToolStripMenuItem1.Text = "本月入货"
        '
        '今年入货ToolStripMenuItem1
        '
        Me.今年入货ToolStripMenuItem1.Name = "今年入货ToolStripMenuItem1"
        Me.今年入货ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.今年入货ToolStripMenuItem1.Text = "今年入货"
        '
        '全部入货ToolStripMenuItem1
        '
        Me.全部入货ToolStripMenuItem1.Name = "全部入货ToolStripMenuItem1"
        Me.全部入货ToolStripMenuItem1.Size = New System.Drawing.Size(171, 24)
        Me.全部入货ToolStripMenuItem1.Text = "全部入货"
        '
        'caiwu
        '
        Me.caiwu.AutoSize = True
        Me.caiwu.BackgroundImage = My.Resources.Resources.jinnian
        Me.caiwu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.caiwu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.caiwu.FlatAppearance.BorderSize = 0
        Me.caiwu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.caiwu.Location = New System.Drawing.Point(81, 4)
        Me.caiwu.Margin = New System.Windows.Forms.Padding(4)
        Me.caiwu.Name = "caiwu"
        Me.caiwu.Size = New System.Drawing.Size(41, 19)
        Me.caiwu.TabIndex = 64
        Me.title.SetToolTip(Me.caiwu, "显示财务统计 今年 货单列表")
        Me.caiwu.UseVisualStyleBackColor = True
        '
        'DMonth
        '
        Me.DMonth.AutoSize = True
        Me.DMonth.BackgroundImage = CType(resources.GetObject("DMonth.BackgroundImage"), System.Drawing.Image)
        Me.DMonth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DMonth.FlatAppearance.BorderSize = 0
        Me.DMonth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DMonth.Location = New System.Drawing.Point(81, 21)
        Me.DMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.DMonth.Name = "DMonth"
        Me.DMonth.Size = New System.Drawing.Size(41, 19)
        Me.DMonth.TabIndex = 65
        Me.title.SetToolTip(Me.DMonth, "显示财务统计 当月 货单列表")
        Me.DMonth.UseVisualStyleBackColor = True
        '
        'SPAdmin
        '
        Me.SPAdmin.BackgroundImage = My.Resources.Resources.huopin
        Me.SPAdmin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPAdmin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SPAdmin.FlatAppearance.BorderSize = 0
        Me.SPAdmin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SPAdmin.ForeColor = System.Drawing.SystemColors.Control
        Me.SPAdmin.Location = New System.Drawing.Point(28, 459)
        Me.SPAdmin.Margin = New System.Windows.Forms.Padding(21, 8, 8, 8)
        Me.SPAdmin.Name = "SPAdmin"
        Me.SPAdmin.Size = New System.Drawing.Size(89, 48)
        Me.SPAdmin.TabIndex = 89
        Me.title.SetToolTip(Me.SPAdmin, "货品仓库 货品价格 库存记录")
        Me.SPAdmin.UseVisualStyleBackColor = True
        '
        'DanWei0
        '
        Me.DanWei0.BackgroundImage = My.Resources.Resources.kehu
        Me.DanWei0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DanWei0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DanWei0.FlatAppearance.BorderSize = 0
        Me.DanWei0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DanWei0.ForeColor = System.Drawing.SystemColors.Control
        Me.DanWei0.Location = New System.Drawing.Point(28, 523)
        Me.DanWei0.Margin = New System.Windows.Forms.Padding(21, 8, 8, 8)
        Me.DanWei0.Name = "DanWei0"
        Me.DanWei0.Size = New System.Drawing.Size(89, 48)
        Me.DanWei0.TabIndex = 90
        Me.title.SetToolTip(Me.DanWei0, "客户管理 欠款记录 往来款项")
        Me.DanWei0.UseVisualStyleBackColor = True
        '
        'DanWei1
        '
        Me.DanWei1.BackgroundImage = My.Resources.Resources.gouyin
        Me.DanWei1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DanWei1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DanWei1.FlatAppearance.BorderSize = 0
        Me.DanWei1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DanWei1.ForeColor = System.Drawing.SystemColors.Control
        Me.DanWei1.Location = New System.Drawing.Point(28, 587)
        Me.DanWei1.Margin = New System.Windows.Forms.Padding(21, 8, 8, 8)
        Me.DanWei1.Name = "DanWei1"
        Me.DanWei1.Size = New System.Drawing.Size(89, 48)
        Me.DanWei1.TabIndex = 91
        Me.title.SetToolTip(Me.DanWei1, "供应商管理")
        Me.DanWei1.UseVisualStyleBackColor = True
        '
        'SetupB
        '
        Me.SetupB.BackgroundImage = My.Resources.Resources.setup
        Me.SetupB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SetupB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SetupB.FlatAppearance.BorderSize = 0
        Me.SetupB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SetupB.ForeColor = System.Drawing.SystemColors.Control
        Me.SetupB.Location = New System.Drawing.Point(28, 682)
        Me.SetupB.Margin = New System.Windows.Forms.Padding(21, 8, 8, 8)
        Me.SetupB.Name = "SetupB"
        Me.SetupB.Size = New System.Drawing.Size(89, 48)
        Me.SetupB.TabIndex = 93
        Me.title.SetToolTip(Me.SetupB, "软件所有设置 ( F2 )")
        Me.SetupB.UseVisualStyleBackColor = True
        '
        'CopyTo
        '
        Me.CopyTo.BackgroundImage = My.Resources.Resources.zc2
        Me.CopyTo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CopyTo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CopyTo.FlatAppearance.BorderSize = 0
        Me.CopyTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyTo.ForeColor = System.Drawing.SystemColors.Control
        Me.CopyTo.Location = New System.Drawing.Point(28, 777)
        Me.CopyTo.Margin = New System.Windows.Forms.Padding(21, 8, 8, 8)
        Me.CopyTo.Name = "CopyTo"
        Me.CopyTo.Size = New System.Drawing.Size(89, 48)
        Me.CopyTo.TabIndex = 99
        Me.title.SetToolTip(Me.CopyTo, "关于注册/本地设置 公司名称 注册绑定 软件工具 布局 更新 还原")
        Me.CopyTo.UseVisualStyleBackColor = True
        '
        'Pic1
        '
        Me.Pic1.BackColor = System.Drawing.Color.Transparent
        Me.Pic1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pic1.Image = My.Resources.Resources.货单icologo
        Me.Pic1.Location = New System.Drawing.Point(15, 872)
        Me.Pic1.Margin = New System.Windows.Forms.Padding(8)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(89, 84)
        Me.Pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic1.TabIndex = 101
        Me.Pic1.TabStop = False
        Me.title.SetToolTip(Me.Pic1, "联系我们 打开 官方网站 ")
        '
        'HDListImg
        '
        Me.HDListImg.BackColor = System.Drawing.Color.Transparent
        Me.HDListImg.BackgroundImage = CType(resources.GetObject("HDListImg.BackgroundImage"), System.Drawing.Image)
        Me.HDListImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.HDListImg.ContextMenuStrip = Me.TongJiMenu
        Me.HDListImg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HDListImg.ForeColor = System.Drawing.SystemColors.Control
        Me.HDListImg.Location = New System.Drawing.Point(27, 370)
        Me.HDListImg.Margin = New System.Windows.Forms.Padding(20, 6, 7, 6)
        Me.HDListImg.Name = "HDListImg"
        Me.HDListImg.Size = New System.Drawing.Size(91, 75)
        Me.HDListImg.TabIndex = 88
        Me.title.SetToolTip(Me.HDListImg, "显示 数据图表 条形视图")
        Me.HDListImg.UseVisualStyleBackColor = False
        '
        'downpic
        '
        Me.downpic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.downpic.BackColor = System.Drawing.Color.Transparent
        Me.downpic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.downpic.Image = My.Resources.Resources.sx
        Me.downpic.Location = New System.Drawing.Point(1328, 915)
        Me.downpic.Margin = New System.Windows.Forms.Padding(8)
        Me.downpic.Name = "downpic"
        Me.downpic.Size = New System.Drawing.Size(132, 110)
        Me.downpic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.downpic.TabIndex = 102
        Me.downpic.TabStop = False
        Me.title.SetToolTip(Me.downpic, "正在加载中...")
        Me.downpic.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackgroundImage = My.Resources.Resources.images3
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Controls.Add(Me.Button5)
        Me.FlowLayoutPanel1.Controls.Add(Me.showhua)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.addhua0)
        Me.FlowLayoutPanel1.Controls.Add(Me.addhua1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.HDListImg)
        Me.FlowLayoutPanel1.Controls.Add(Me.SPAdmin)
        Me.FlowLayoutPanel1.Controls.Add(Me.DanWei0)
        Me.FlowLayoutPanel1.Controls.Add(Me.DanWei1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Controls.Add(Me.SetupB)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button6)
        Me.FlowLayoutPanel1.Controls.Add(Me.CopyTo)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button7)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pic1)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 28)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(146, 1005)
        Me.FlowLayoutPanel1.TabIndex = 45
        Me.title.SetToolTip(Me.FlowLayoutPanel1, "按钮工具栏布局方式 ，软件【设置】》【本地设置】可选 竖排于【左侧】 或 横排于【顶部】")
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.ForeColor = System.Drawing.SystemColors.Control
        Me.Button5.Location = New System.Drawing.Point(14, 12)
        Me.Button5.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(33, 19)
        Me.Button5.TabIndex = 96
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(14, 108)
        Me.Button1.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 19)
        Me.Button1.TabIndex = 54
        Me.Button1.Tag = "用来做异步获取web按钮触发"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.SystemColors.Control
        Me.Button2.Location = New System.Drawing.Point(14, 267)
        Me.Button2.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(33, 19)
        Me.Button2.TabIndex = 64
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.caiwu)
        Me.Panel1.Controls.Add(Me.DMonth)
        Me.Panel1.Controls.Add(Me.HDList)
        Me.Panel1.Location = New System.Drawing.Point(8, 300)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1, 8, 8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(131, 56)
        Me.Panel1.TabIndex = 87
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.ForeColor = System.Drawing.SystemColors.Control
        Me.Button3.Location = New System.Drawing.Point(14, 649)
        Me.Button3.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(33, 19)
        Me.Button3.TabIndex = 92
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.ForeColor = System.Drawing.SystemColors.Control
        Me.Button6.Location = New System.Drawing.Point(14, 744)
        Me.Button6.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(33, 19)
        Me.Button6.TabIndex = 98
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.ForeColor = System.Drawing.SystemColors.Control
        Me.Button7.Location = New System.Drawing.Point(14, 839)
        Me.Button7.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(33, 19)
        Me.Button7.TabIndex = 100
        Me.Button7.UseVisualStyleBackColor = False
        '
        'ExitB
        '
        Me.ExitB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExitB.Location = New System.Drawing.Point(640, 24)
        Me.ExitB.Margin = New System.Windows.Forms.Padding(4)
        Me.ExitB.Name = "ExitB"
        Me.ExitB.Size = New System.Drawing.Size(92, 26)
        Me.ExitB.TabIndex = 38
        Me.ExitB.Text = "一键退出"
        Me.ExitB.UseVisualStyleBackColor = True
        '
        'ResSoftB
        '
        Me.ResSoftB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResSoftB.Location = New System.Drawing.Point(507, 24)
        Me.ResSoftB.Margin = New System.Windows.Forms.Padding(4)
        Me.ResSoftB.Name = "ResSoftB"
        Me.ResSoftB.Size = New System.Drawing.Size(92, 26)
        Me.ResSoftB.TabIndex = 40
        Me.ResSoftB.Text = "一键重启"
        Me.ResSoftB.UseVisualStyleBackColor = True
        '
        'PageActStr
        '
        Me.PageActStr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PageActStr.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.PageActStr.Location = New System.Drawing.Point(469, 1039)
        Me.PageActStr.Margin = New System.Windows.Forms.Padding(4)
        Me.PageActStr.Name = "PageActStr"
        Me.PageActStr.Size = New System.Drawing.Size(845, 25)
        Me.PageActStr.TabIndex = 18
        Me.PageActStr.Text = "地址栏或页面传参"
        Me.PageActStr.Visible = False
        '
        'soButt
        '
        Me.soButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.soButt.Location = New System.Drawing.Point(240, 24)
        Me.soButt.Margin = New System.Windows.Forms.Padding(4)
        Me.soButt.Name = "soButt"
        Me.soButt.Size = New System.Drawing.Size(63, 26)
        Me.soButt.TabIndex = 40
        Me.soButt.Text = "搜索"
        Me.soButt.UseVisualStyleBackColor = True
        '
        'frmAllShow
        '
        Me.frmAllShow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.frmAllShow.Location = New System.Drawing.Point(363, 25)
        Me.frmAllShow.Margin = New System.Windows.Forms.Padding(4)
        Me.frmAllShow.Name = "frmAllShow"
        Me.frmAllShow.Size = New System.Drawing.Size(120, 26)
        Me.frmAllShow.TabIndex = 42
        Me.frmAllShow.Text = "窗口平铺"
        Me.frmAllShow.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.frmAllShow)
        Me.GroupBox1.Controls.Add(Me.soButt)
        Me.GroupBox1.Controls.Add(Me.ResSoftB)
        Me.GroupBox1.Controls.Add(Me.ExitB)
        Me.GroupBox1.Controls.Add(Me.sovb)
        Me.GroupBox1.Location = New System.Drawing.Point(777, -21)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(763, 52)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        '
        'fileDlg
        '
        Me.fileDlg.FileName = "OpenFileDialog1"
        '
        'wwwipTimer1
        '
        Me.wwwipTimer1.Interval = 8000
        '
        'CloseTimer
        '
        Me.CloseTimer.Interval = 1800
        '
        'MDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1579, 1055)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.DownTitleV)
        Me.Controls.Add(Me.downpic)
        Me.Controls.Add(Me.PageActStr)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "451货单打印"
        Me.TransparencyKey = System.Drawing.Color.White
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.DownTitleV.ResumeLayout(False)
        Me.DownTitleV.PerformLayout()
        Me.showHuaMenu.ResumeLayout(False)
        Me.TongJiMenu.ResumeLayout(False)
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.downpic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
