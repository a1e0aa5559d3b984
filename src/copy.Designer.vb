<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class copy
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，用于清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(copy))
        Me.sessBiaoSiV = New System.Windows.Forms.Label()
        Me.zhuceTitleV = New System.Windows.Forms.Label()
        Me.formsnStr = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SetupB = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.jsonShowT = New System.Windows.Forms.CheckBox()
        Me.ServerPCselectT = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.NOupSoftT = New System.Windows.Forms.CheckBox()
        Me.upSoftB = New System.Windows.Forms.Button()
        Me.HuanYuanB = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SoftColorSeT = New System.Windows.Forms.ComboBox()
        Me.ToolShowT = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBoxM = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SoftTitleV = New System.Windows.Forms.Label()
        Me.showQQV = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chasnB = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DiskSNTodateT = New System.Windows.Forms.ComboBox()
        Me.GongSiNameT = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Save = New System.Windows.Forms.Button()
        Me.zuBox = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.KtoDV = New System.Windows.Forms.Label()
        Me.XuFeiB = New System.Windows.Forms.Button()
        Me.zhuceb = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ShuaMinText = New System.Windows.Forms.TextBox()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxM.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.zuBox.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'sessBiaoSiV
        '
        Me.sessBiaoSiV.AutoSize = True
        Me.sessBiaoSiV.Font = New System.Drawing.Font("宋体", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.sessBiaoSiV.Location = New System.Drawing.Point(316, 81)
        Me.sessBiaoSiV.Name = "sessBiaoSiV"
        Me.sessBiaoSiV.Size = New System.Drawing.Size(58, 24)
        Me.sessBiaoSiV.TabIndex = 84
        Me.sessBiaoSiV.Text = "标识"
        '
        'zhuceTitleV
        '
        Me.zhuceTitleV.AutoSize = True
        Me.zhuceTitleV.BackColor = System.Drawing.Color.Blue
        Me.zhuceTitleV.Font = New System.Drawing.Font("微软雅黑", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.zhuceTitleV.ForeColor = System.Drawing.Color.Yellow
        Me.zhuceTitleV.Location = New System.Drawing.Point(197, 16)
        Me.zhuceTitleV.Name = "zhuceTitleV"
        Me.zhuceTitleV.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.zhuceTitleV.Size = New System.Drawing.Size(345, 56)
        Me.zhuceTitleV.TabIndex = 83
        Me.zhuceTitleV.Text = "恭喜您！注册成功！"
        Me.zhuceTitleV.Visible = False
        '
        'formsnStr
        '
        Me.formsnStr.Location = New System.Drawing.Point(93, 87)
        Me.formsnStr.Name = "formsnStr"
        Me.formsnStr.Size = New System.Drawing.Size(534, 21)
        Me.formsnStr.TabIndex = 81
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 11)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1002, 710)
        Me.TabControl1.TabIndex = 85
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBoxM)
        Me.TabPage1.Controls.Add(Me.ShapeContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(994, 684)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "关于注册"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SetupB)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.jsonShowT)
        Me.GroupBox3.Controls.Add(Me.ServerPCselectT)
        Me.GroupBox3.Location = New System.Drawing.Point(663, 491)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(319, 167)
        Me.GroupBox3.TabIndex = 101
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "云端在线 设置"
        '
        'SetupB
        '
        Me.SetupB.BackgroundImage = CType(resources.GetObject("SetupB.BackgroundImage"), System.Drawing.Image)
        Me.SetupB.Location = New System.Drawing.Point(97, 60)
        Me.SetupB.Name = "SetupB"
        Me.SetupB.Size = New System.Drawing.Size(194, 35)
        Me.SetupB.TabIndex = 93
        Me.SetupB.Text = "本地模板设置与生成"
        Me.SetupB.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(102, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 90
        Me.Label3.Text = "连接主机选择"
        '
        'jsonShowT
        '
        Me.jsonShowT.AutoSize = True
        Me.jsonShowT.Location = New System.Drawing.Point(97, 30)
        Me.jsonShowT.Name = "jsonShowT"
        Me.jsonShowT.Size = New System.Drawing.Size(204, 16)
        Me.jsonShowT.TabIndex = 96
        Me.jsonShowT.Text = "弹出显示货单（需配合本地模板）"
        Me.title.SetToolTip(Me.jsonShowT, "启用本地模板 弹出显示货单 须配合本地设置使用")
        Me.jsonShowT.UseVisualStyleBackColor = True
        '
        'ServerPCselectT
        '
        Me.ServerPCselectT.FormattingEnabled = True
        Me.ServerPCselectT.Items.AddRange(New Object() {"A", "B", "C"})
        Me.ServerPCselectT.Location = New System.Drawing.Point(216, 116)
        Me.ServerPCselectT.Name = "ServerPCselectT"
        Me.ServerPCselectT.Size = New System.Drawing.Size(72, 20)
        Me.ServerPCselectT.TabIndex = 97
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.NOupSoftT)
        Me.GroupBox2.Controls.Add(Me.upSoftB)
        Me.GroupBox2.Controls.Add(Me.HuanYuanB)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.SoftColorSeT)
        Me.GroupBox2.Controls.Add(Me.ToolShowT)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 491)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(637, 167)
        Me.GroupBox2.TabIndex = 100
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "本地设置 ( 重开软件生效 )"
        '
        'NOupSoftT
        '
        Me.NOupSoftT.AutoSize = True
        Me.NOupSoftT.Location = New System.Drawing.Point(311, 116)
        Me.NOupSoftT.Name = "NOupSoftT"
        Me.NOupSoftT.Size = New System.Drawing.Size(72, 16)
        Me.NOupSoftT.TabIndex = 96
        Me.NOupSoftT.Text = "从不更新"
        Me.NOupSoftT.UseVisualStyleBackColor = True
        '
        'upSoftB
        '
        Me.upSoftB.BackgroundImage = CType(resources.GetObject("upSoftB.BackgroundImage"), System.Drawing.Image)
        Me.upSoftB.Location = New System.Drawing.Point(26, 98)
        Me.upSoftB.Name = "upSoftB"
        Me.upSoftB.Size = New System.Drawing.Size(101, 35)
        Me.upSoftB.TabIndex = 97
        Me.upSoftB.Text = "立即更新"
        Me.upSoftB.UseVisualStyleBackColor = True
        '
        'HuanYuanB
        '
        Me.HuanYuanB.BackgroundImage = CType(resources.GetObject("HuanYuanB.BackgroundImage"), System.Drawing.Image)
        Me.HuanYuanB.Location = New System.Drawing.Point(149, 99)
        Me.HuanYuanB.Name = "HuanYuanB"
        Me.HuanYuanB.Size = New System.Drawing.Size(101, 35)
        Me.HuanYuanB.TabIndex = 98
        Me.HuanYuanB.Text = "恢复还原"
        Me.HuanYuanB.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(308, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(304, 16)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "可选 竖排于【左侧】 或 横排于【顶部】"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(308, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "按钮工具栏布局"
        Me.title.SetToolTip(Me.Label6, "窗口上按钮工具栏布局方式 ，可选 竖排于左侧 或 横排于顶部")
        '
        'SoftColorSeT
        '
        Me.SoftColorSeT.FormattingEnabled = True
        Me.SoftColorSeT.Items.AddRange(New Object() {"蓝色", "天蓝", "薄荷", "灰色", "黑色", "绿色", "红色", ""})
        Me.SoftColorSeT.Location = New System.Drawing.Point(149, 41)
        Me.SoftColorSeT.Name = "SoftColorSeT"
        Me.SoftColorSeT.Size = New System.Drawing.Size(101, 20)
        Me.SoftColorSeT.TabIndex = 97
        '
        'ToolShowT
        '
        Me.ToolShowT.FormattingEnabled = True
        Me.ToolShowT.Items.AddRange(New Object() {"左侧", "顶部"})
        Me.ToolShowT.Location = New System.Drawing.Point(440, 37)
        Me.ToolShowT.Name = "ToolShowT"
        Me.ToolShowT.Size = New System.Drawing.Size(92, 20)
        Me.ToolShowT.TabIndex = 97
        Me.title.SetToolTip(Me.ToolShowT, "窗口上按钮工具栏布局方式 ，可选 竖排于左侧 或 横排于顶部")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "软件主题颜色"
        '
        'GroupBoxM
        '
        Me.GroupBoxM.Controls.Add(Me.PictureBox1)
        Me.GroupBoxM.Controls.Add(Me.SoftTitleV)
        Me.GroupBoxM.Controls.Add(Me.showQQV)
        Me.GroupBoxM.Controls.Add(Me.Label4)
        Me.GroupBoxM.Controls.Add(Me.chasnB)
        Me.GroupBoxM.Controls.Add(Me.GroupBox1)
        Me.GroupBoxM.Controls.Add(Me.zuBox)
        Me.GroupBoxM.Controls.Add(Me.sessBiaoSiV)
        Me.GroupBoxM.Location = New System.Drawing.Point(9, 6)
        Me.GroupBoxM.Name = "GroupBoxM"
        Me.GroupBoxM.Size = New System.Drawing.Size(973, 465)
        Me.GroupBoxM.TabIndex = 99
        Me.GroupBoxM.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.softimg
        Me.PictureBox1.Location = New System.Drawing.Point(42, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(256, 220)
        Me.PictureBox1.TabIndex = 85
        Me.PictureBox1.TabStop = False
        '
        'SoftTitleV
        '
        Me.SoftTitleV.AutoSize = True
        Me.SoftTitleV.Font = New System.Drawing.Font("宋体", 16.0!, System.Drawing.FontStyle.Bold)
        Me.SoftTitleV.Location = New System.Drawing.Point(316, 30)
        Me.SoftTitleV.Name = "SoftTitleV"
        Me.SoftTitleV.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.SoftTitleV.Size = New System.Drawing.Size(135, 32)
        Me.SoftTitleV.TabIndex = 86
        Me.SoftTitleV.Text = "软件名版本"
        '
        'showQQV
        '
        Me.showQQV.AutoSize = True
        Me.showQQV.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.showQQV.Location = New System.Drawing.Point(86, 345)
        Me.showQQV.Name = "showQQV"
        Me.showQQV.Size = New System.Drawing.Size(608, 16)
        Me.showQQV.TabIndex = 89
        Me.showQQV.Text = "官方网 www.alteza.example  在线QQ 10000001  微信号 vdemo  电话 130 0000 0000"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(399, 311)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(376, 16)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "示例软件 版权所有 投拆服务商 service＠mail.example " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chasnB
        '
        Me.chasnB.BackgroundImage = CType(resources.GetObject("chasnB.BackgroundImage"), System.Drawing.Image)
        Me.chasnB.Location = New System.Drawing.Point(89, 258)
        Me.chasnB.Name = "chasnB"
        Me.chasnB.Size = New System.Drawing.Size(142, 35)
        Me.chasnB.TabIndex = 82
        Me.chasnB.Text = "联网获取 注册信息"
        Me.chasnB.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DiskSNTodateT)
        Me.GroupBox1.Controls.Add(Me.GongSiNameT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Save)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 379)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(944, 68)
        Me.GroupBox1.TabIndex = 96
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "注册绑定方式"
        '
        'DiskSNTodateT
        '
        Me.DiskSNTodateT.FormattingEnabled = True
        Me.DiskSNTodateT.Items.AddRange(New Object() {"1.公司名称", "2.硬盘ID", "3.CPU-ID", "4.硬盘DLL"})
        Me.DiskSNTodateT.Location = New System.Drawing.Point(11, 26)
        Me.DiskSNTodateT.Name = "DiskSNTodateT"
        Me.DiskSNTodateT.Size = New System.Drawing.Size(120, 20)
        Me.DiskSNTodateT.TabIndex = 95
        '
        'GongSiNameT
        '
        Me.GongSiNameT.Location = New System.Drawing.Point(299, 27)
        Me.GongSiNameT.Name = "GongSiNameT"
        Me.GongSiNameT.Size = New System.Drawing.Size(326, 21)
        Me.GongSiNameT.TabIndex = 94
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(198, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "公司名称"
        '
        'Save
        '
        Me.Save.BackgroundImage = CType(resources.GetObject("Save.BackgroundImage"), System.Drawing.Image)
        Me.Save.Location = New System.Drawing.Point(736, 20)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(193, 35)
        Me.Save.TabIndex = 93
        Me.Save.Text = "保存"
        Me.Save.UseVisualStyleBackColor = True
        '
        'zuBox
        '
        Me.zuBox.Controls.Add(Me.zhuceTitleV)
        Me.zuBox.Controls.Add(Me.Label2)
        Me.zuBox.Controls.Add(Me.KtoDV)
        Me.zuBox.Controls.Add(Me.formsnStr)
        Me.zuBox.Controls.Add(Me.XuFeiB)
        Me.zuBox.Controls.Add(Me.zhuceb)
        Me.zuBox.Location = New System.Drawing.Point(315, 125)
        Me.zuBox.Name = "zuBox"
        Me.zuBox.Size = New System.Drawing.Size(642, 168)
        Me.zuBox.TabIndex = 98
        Me.zuBox.TabStop = False
        Me.zuBox.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 24)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "注册码"
        '
        'KtoDV
        '
        Me.KtoDV.AutoSize = True
        Me.KtoDV.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.KtoDV.Location = New System.Drawing.Point(6, 31)
        Me.KtoDV.Name = "KtoDV"
        Me.KtoDV.Size = New System.Drawing.Size(66, 19)
        Me.KtoDV.TabIndex = 87
        Me.KtoDV.Text = "有效期"
        '
        'XuFeiB
        '
        Me.XuFeiB.BackgroundImage = CType(resources.GetObject("XuFeiB.BackgroundImage"), System.Drawing.Image)
        Me.XuFeiB.Location = New System.Drawing.Point(432, 123)
        Me.XuFeiB.Name = "XuFeiB"
        Me.XuFeiB.Size = New System.Drawing.Size(193, 35)
        Me.XuFeiB.TabIndex = 82
        Me.XuFeiB.Text = "现在 办理注册 或 续费业务"
        Me.XuFeiB.UseVisualStyleBackColor = True
        '
        'zhuceb
        '
        Me.zhuceb.BackgroundImage = CType(resources.GetObject("zhuceb.BackgroundImage"), System.Drawing.Image)
        Me.zhuceb.Location = New System.Drawing.Point(93, 123)
        Me.zhuceb.Name = "zhuceb"
        Me.zhuceb.Size = New System.Drawing.Size(185, 35)
        Me.zhuceb.TabIndex = 82
        Me.zhuceb.Text = "注 册 软 件"
        Me.zhuceb.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(988, 678)
        Me.ShapeContainer1.TabIndex = 92
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Blue
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 951
        Me.LineShape1.Y1 = 488
        Me.LineShape1.Y2 = 488
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ShuaMinText)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage2.Size = New System.Drawing.Size(994, 684)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "使用协议"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ShuaMinText
        '
        Me.ShuaMinText.Location = New System.Drawing.Point(9, 6)
        Me.ShuaMinText.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.ShuaMinText.Multiline = True
        Me.ShuaMinText.Name = "ShuaMinText"
        Me.ShuaMinText.ReadOnly = True
        Me.ShuaMinText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ShuaMinText.Size = New System.Drawing.Size(441, 321)
        Me.ShuaMinText.TabIndex = 81
        Me.ShuaMinText.TabStop = False
        Me.ShuaMinText.Text = resources.GetString("ShuaMinText.Text")
        Me.ShuaMinText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'copy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1024, 730)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "copy"
        Me.Padding = New System.Windows.Forms.Padding(9, 8, 9, 8)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "关于软件"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxM.ResumeLayout(False)
        Me.GroupBoxM.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.zuBox.ResumeLayout(False)
        Me.zuBox.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sessBiaoSiV As System.Windows.Forms.Label
    Friend WithEvents zhuceTitleV As System.Windows.Forms.Label
    Friend WithEvents zhuceb As System.Windows.Forms.Button
    Friend WithEvents formsnStr As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ShuaMinText As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SoftTitleV As System.Windows.Forms.Label
    Friend WithEvents KtoDV As System.Windows.Forms.Label
    Friend WithEvents showQQV As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents GongSiNameT As System.Windows.Forms.TextBox
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DiskSNTodateT As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NOupSoftT As System.Windows.Forms.CheckBox
    Friend WithEvents upSoftB As System.Windows.Forms.Button
    Friend WithEvents HuanYuanB As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SoftColorSeT As System.Windows.Forms.ComboBox
    Friend WithEvents zuBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolShowT As System.Windows.Forms.ComboBox
    Friend WithEvents chasnB As System.Windows.Forms.Button
    Friend WithEvents XuFeiB As System.Windows.Forms.Button
    Friend WithEvents GroupBoxM As System.Windows.Forms.GroupBox
    Friend WithEvents jsonShowT As System.Windows.Forms.CheckBox
    Friend WithEvents SetupB As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ServerPCselectT As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
