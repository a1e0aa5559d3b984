Partial Class bEdit
    Inherits System.Windows.Forms.Form

    'NOTE: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(bEdit))
        Me.HuaDanHaoV = New System.Windows.Forms.Label()
        Me.souHuaDiZiT = New System.Windows.Forms.TextBox()
        Me.SoPBox = New System.Windows.Forms.GroupBox()
        Me.PageT = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SoPListTitleV = New System.Windows.Forms.Label()
        Me.SoPList = New System.Windows.Forms.ListBox()
        Me.songHuaDateV = New System.Windows.Forms.Label()
        Me.SoDBox = New System.Windows.Forms.GroupBox()
        Me.Page2T = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SoDListTitleV = New System.Windows.Forms.Label()
        Me.SoDList = New System.Windows.Forms.ListBox()
        Me.souHuaDanWeiV = New System.Windows.Forms.Label()
        Me.HuaDanHaoT = New System.Windows.Forms.TextBox()
        Me.souHuaDanWeiT = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DWB = New System.Windows.Forms.Button()
        Me.souHuaTelT = New System.Windows.Forms.TextBox()
        Me.souHuaDanWeiTypeT = New System.Windows.Forms.TextBox()
        Me.souHuaTelV = New System.Windows.Forms.Label()
        Me.souHuaRenT = New System.Windows.Forms.TextBox()
        Me.souHuaRenV = New System.Windows.Forms.Label()
        Me.souHuaDanWeiTypeV = New System.Windows.Forms.Label()
        Me.souHuaDiZiV = New System.Windows.Forms.Label()
        Me.songHuaDateT = New System.Windows.Forms.TextBox()
        Me.huadanhao2T = New System.Windows.Forms.TextBox()
        Me.songHuaRenV = New System.Windows.Forms.Label()
        Me.KeFuTelV = New System.Windows.Forms.Label()
        Me.zhiDanV = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.songHuaRenT = New System.Windows.Forms.ComboBox()
        Me.zhiDanT = New System.Windows.Forms.ComboBox()
        Me.KeFuTelT = New System.Windows.Forms.ComboBox()
        Me.GongSiNameTitleV = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SaveAndAdd = New System.Windows.Forms.Button()
        Me.PuTongBox1 = New System.Windows.Forms.CheckBox()
        Me.updatePin = New System.Windows.Forms.CheckBox()
        Me.SaveAndPrint = New System.Windows.Forms.Button()
        Me.DelB = New System.Windows.Forms.Button()
        Me.Save = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.JiSuan = New System.Windows.Forms.Button()
        Me.start = New System.Windows.Forms.Button()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.souHuaDanWeiOldT = New System.Windows.Forms.TextBox()
        Me.GroupBoxOld = New System.Windows.Forms.GroupBox()
        Me.YuQianKuanT2 = New System.Windows.Forms.TextBox()
        Me.YuQianKuanOldT2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DanStrTitleV = New System.Windows.Forms.Label()
        Me.TableBox = New System.Windows.Forms.GroupBox()
        Me.Table0 = New System.Windows.Forms.TableLayoutPanel()
        Me.Table = New System.Windows.Forms.TableLayoutPanel()
        Me.YuQianKuanT = New System.Windows.Forms.TextBox()
        Me.YuQianKuanOldT = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.HeJiDaXieT = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6TitleV = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5TitleV = New System.Windows.Forms.Label()
        Me.Label1TitleV = New System.Windows.Forms.Label()
        Me.DanQianKuanT = New System.Windows.Forms.TextBox()
        Me.YiFuKuanT = New System.Windows.Forms.TextBox()
        Me.HeJiJinET = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.msgshow = New System.Windows.Forms.Label()
        Me.SoPBox.SuspendLayout()
        Me.SoDBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBoxOld.SuspendLayout()
        Me.TableBox.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'HuaDanHaoV
        '
        Me.HuaDanHaoV.AutoSize = True
        Me.HuaDanHaoV.Location = New System.Drawing.Point(10, 159)
        Me.HuaDanHaoV.Name = "HuaDanHaoV"
        Me.HuaDanHaoV.Size = New System.Drawing.Size(41, 12)
        Me.HuaDanHaoV.TabIndex = 87
        Me.HuaDanHaoV.Text = "单号№"
        '
        'souHuaDiZiT
        '
        Me.souHuaDiZiT.Location = New System.Drawing.Point(77, 47)
        Me.souHuaDiZiT.Name = "souHuaDiZiT"
        Me.souHuaDiZiT.Size = New System.Drawing.Size(373, 21)
        Me.souHuaDiZiT.TabIndex = 12
        Me.title.SetToolTip(Me.souHuaDiZiT, "收货地址")
        '
        'SoPBox
        '
        Me.SoPBox.Controls.Add(Me.PageT)
        Me.SoPBox.Controls.Add(Me.Label3)
        Me.SoPBox.Controls.Add(Me.Button1)
        Me.SoPBox.Controls.Add(Me.Label4)
        Me.SoPBox.Controls.Add(Me.SoPListTitleV)
        Me.SoPBox.Controls.Add(Me.SoPList)
        Me.SoPBox.Location = New System.Drawing.Point(1021, 269)
        Me.SoPBox.Name = "SoPBox"
        Me.SoPBox.Size = New System.Drawing.Size(465, 280)
        Me.SoPBox.TabIndex = 102
        Me.SoPBox.TabStop = False
        Me.SoPBox.Visible = False
        '
        'PageT
        '
        Me.PageT.FormattingEnabled = True
        Me.PageT.Location = New System.Drawing.Point(342, 11)
        Me.PageT.Name = "PageT"
        Me.PageT.Size = New System.Drawing.Size(37, 20)
        Me.PageT.TabIndex = 81
        Me.PageT.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(326, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "第       页"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(405, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 24)
        Me.Button1.TabIndex = 79
        Me.Button1.Text = "关闭×"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 260)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(413, 12)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "按回车键选第1项 按2次↑键 焦点将移到菜单项 按上下键选择 按回车键确定"
        '
        'SoPListTitleV
        '
        Me.SoPListTitleV.AutoSize = True
        Me.SoPListTitleV.Location = New System.Drawing.Point(6, 14)
        Me.SoPListTitleV.Name = "SoPListTitleV"
        Me.SoPListTitleV.Size = New System.Drawing.Size(269, 12)
        Me.SoPListTitleV.TabIndex = 78
        Me.SoPListTitleV.Text = "货品名称--价格--其它栏目  按回车键 选择第1项"
        '
        'SoPList
        '
        Me.SoPList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SoPList.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SoPList.FormattingEnabled = True
        Me.SoPList.ItemHeight = 17
        Me.SoPList.Location = New System.Drawing.Point(7, 32)
        Me.SoPList.Name = "SoPList"
        Me.SoPList.ScrollAlwaysVisible = True
        Me.SoPList.Size = New System.Drawing.Size(452, 223)
        Me.SoPList.TabIndex = 49
        '
        'songHuaDateV
        '
        Me.songHuaDateV.AutoSize = True
        Me.songHuaDateV.Location = New System.Drawing.Point(10, 122)
        Me.songHuaDateV.Name = "songHuaDateV"
        Me.songHuaDateV.Size = New System.Drawing.Size(35, 12)
        Me.songHuaDateV.TabIndex = 88
        Me.songHuaDateV.Text = "日 期"
        '
        'SoDBox
        '
        Me.SoDBox.Controls.Add(Me.Page2T)
        Me.SoDBox.Controls.Add(Me.Label10)
        Me.SoDBox.Controls.Add(Me.Button3)
        Me.SoDBox.Controls.Add(Me.SoDListTitleV)
        Me.SoDBox.Controls.Add(Me.SoDList)
        Me.SoDBox.Location = New System.Drawing.Point(1021, 53)
        Me.SoDBox.Name = "SoDBox"
        Me.SoDBox.Size = New System.Drawing.Size(465, 180)
        Me.SoDBox.TabIndex = 106
        Me.SoDBox.TabStop = False
        Me.SoDBox.Visible = False
        '
        'Page2T
        '
        Me.Page2T.FormattingEnabled = True
        Me.Page2T.Location = New System.Drawing.Point(361, 12)
        Me.Page2T.Name = "Page2T"
        Me.Page2T.Size = New System.Drawing.Size(38, 20)
        Me.Page2T.TabIndex = 83
        Me.Page2T.Text = "1"
        Me.title.SetToolTip(Me.Page2T, "选择第几页")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(345, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 12)
        Me.Label10.TabIndex = 80
        Me.Label10.Text = "第       页"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(431, 10)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 24)
        Me.Button3.TabIndex = 79
        Me.Button3.Text = "×"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'SoDListTitleV
        '
        Me.SoDListTitleV.AutoSize = True
        Me.SoDListTitleV.Location = New System.Drawing.Point(6, 13)
        Me.SoDListTitleV.Name = "SoDListTitleV"
        Me.SoDListTitleV.Size = New System.Drawing.Size(125, 12)
        Me.SoDListTitleV.TabIndex = 78
        Me.SoDListTitleV.Text = "对方名称--地址--其它"
        '
        'SoDList
        '
        Me.SoDList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SoDList.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SoDList.FormattingEnabled = True
        Me.SoDList.ItemHeight = 17
        Me.SoDList.Location = New System.Drawing.Point(7, 33)
        Me.SoDList.Name = "SoDList"
        Me.SoDList.ScrollAlwaysVisible = True
        Me.SoDList.Size = New System.Drawing.Size(452, 138)
        Me.SoDList.TabIndex = 10
        '
        'souHuaDanWeiV
        '
        Me.souHuaDanWeiV.AutoSize = True
        Me.souHuaDanWeiV.Location = New System.Drawing.Point(6, 20)
        Me.souHuaDanWeiV.Name = "souHuaDanWeiV"
        Me.souHuaDanWeiV.Size = New System.Drawing.Size(57, 12)
        Me.souHuaDanWeiV.TabIndex = 37
        Me.souHuaDanWeiV.Text = "收货单位"
        '
        'HuaDanHaoT
        '
        Me.HuaDanHaoT.Location = New System.Drawing.Point(54, 154)
        Me.HuaDanHaoT.Name = "HuaDanHaoT"
        Me.HuaDanHaoT.Size = New System.Drawing.Size(91, 21)
        Me.HuaDanHaoT.TabIndex = 352
        Me.title.SetToolTip(Me.HuaDanHaoT, "设置中可改日期或顺序单号,建议纯数字,含字母不会累加")
        '
        'souHuaDanWeiT
        '
        Me.souHuaDanWeiT.Location = New System.Drawing.Point(77, 18)
        Me.souHuaDanWeiT.Name = "souHuaDanWeiT"
        Me.souHuaDanWeiT.Size = New System.Drawing.Size(270, 21)
        Me.souHuaDanWeiT.TabIndex = 4
        Me.title.SetToolTip(Me.souHuaDanWeiT, "输入关键字 自动搜索显示 如 客户 输入 kh")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DWB)
        Me.GroupBox1.Controls.Add(Me.souHuaTelT)
        Me.GroupBox1.Controls.Add(Me.souHuaDanWeiTypeT)
        Me.GroupBox1.Controls.Add(Me.souHuaTelV)
        Me.GroupBox1.Controls.Add(Me.souHuaRenT)
        Me.GroupBox1.Controls.Add(Me.souHuaRenV)
        Me.GroupBox1.Controls.Add(Me.souHuaDanWeiTypeV)
        Me.GroupBox1.Controls.Add(Me.souHuaDiZiV)
        Me.GroupBox1.Controls.Add(Me.souHuaDiZiT)
        Me.GroupBox1.Controls.Add(Me.souHuaDanWeiT)
        Me.GroupBox1.Controls.Add(Me.souHuaDanWeiV)
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 161)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(465, 105)
        Me.GroupBox1.TabIndex = 99
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "对方信息"
        '
        'DWB
        '
        Me.DWB.BackgroundImage = CType(resources.GetObject("DWB.BackgroundImage"), System.Drawing.Image)
        Me.DWB.FlatAppearance.BorderSize = 0
        Me.DWB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DWB.Location = New System.Drawing.Point(349, 18)
        Me.DWB.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.DWB.Name = "DWB"
        Me.DWB.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.DWB.Size = New System.Drawing.Size(20, 20)
        Me.DWB.TabIndex = 5
        Me.DWB.Text = "◆"
        Me.title.SetToolTip(Me.DWB, "点击 显示 单位名称 可选择")
        Me.DWB.UseVisualStyleBackColor = True
        '
        'souHuaTelT
        '
        Me.souHuaTelT.Location = New System.Drawing.Point(77, 77)
        Me.souHuaTelT.Name = "souHuaTelT"
        Me.souHuaTelT.Size = New System.Drawing.Size(148, 21)
        Me.souHuaTelT.TabIndex = 13
        Me.title.SetToolTip(Me.souHuaTelT, "电话")
        '
        'souHuaDanWeiTypeT
        '
        Me.souHuaDanWeiTypeT.Location = New System.Drawing.Point(412, 17)
        Me.souHuaDanWeiTypeT.Name = "souHuaDanWeiTypeT"
        Me.souHuaDanWeiTypeT.Size = New System.Drawing.Size(38, 21)
        Me.souHuaDanWeiTypeT.TabIndex = 11
        Me.souHuaDanWeiTypeT.Text = "1"
        '
        'souHuaTelV
        '
        Me.souHuaTelV.AutoSize = True
        Me.souHuaTelV.Location = New System.Drawing.Point(9, 81)
        Me.souHuaTelV.Name = "souHuaTelV"
        Me.souHuaTelV.Size = New System.Drawing.Size(31, 12)
        Me.souHuaTelV.TabIndex = 50
        Me.souHuaTelV.Text = "电话"
        '
        'souHuaRenT
        '
        Me.souHuaRenT.Location = New System.Drawing.Point(349, 77)
        Me.souHuaRenT.Name = "souHuaRenT"
        Me.souHuaRenT.Size = New System.Drawing.Size(101, 21)
        Me.souHuaRenT.TabIndex = 14
        Me.title.SetToolTip(Me.souHuaRenT, "联系人")
        '
        'souHuaRenV
        '
        Me.souHuaRenV.AutoSize = True
        Me.souHuaRenV.Location = New System.Drawing.Point(256, 81)
        Me.souHuaRenV.Name = "souHuaRenV"
        Me.souHuaRenV.Size = New System.Drawing.Size(44, 12)
        Me.souHuaRenV.TabIndex = 46
        Me.souHuaRenV.Text = "联系人"
        '
        'souHuaDanWeiTypeV
        '
        Me.souHuaDanWeiTypeV.AutoSize = True
        Me.souHuaDanWeiTypeV.Location = New System.Drawing.Point(377, 20)
        Me.souHuaDanWeiTypeV.Name = "souHuaDanWeiTypeV"
        Me.souHuaDanWeiTypeV.Size = New System.Drawing.Size(31, 12)
        Me.souHuaDanWeiTypeV.TabIndex = 45
        Me.souHuaDanWeiTypeV.Text = "级别"
        '
        'souHuaDiZiV
        '
        Me.souHuaDiZiV.AutoSize = True
        Me.souHuaDiZiV.Location = New System.Drawing.Point(6, 50)
        Me.souHuaDiZiV.Name = "souHuaDiZiV"
        Me.souHuaDiZiV.Size = New System.Drawing.Size(57, 12)
        Me.souHuaDiZiV.TabIndex = 44
        Me.souHuaDiZiV.Text = "收货地址"
        '
        'songHuaDateT
        '
        Me.songHuaDateT.Location = New System.Drawing.Point(54, 119)
        Me.songHuaDateT.Name = "songHuaDateT"
        Me.songHuaDateT.Size = New System.Drawing.Size(91, 21)
        Me.songHuaDateT.TabIndex = 351
        Me.title.SetToolTip(Me.songHuaDateT, "注意日期录入时格式为 2000-01-01 打印页时自动为 2000年01月01日")
        '
        'huadanhao2T
        '
        Me.huadanhao2T.Location = New System.Drawing.Point(12, 212)
        Me.huadanhao2T.Name = "huadanhao2T"
        Me.huadanhao2T.Size = New System.Drawing.Size(133, 21)
        Me.huadanhao2T.TabIndex = 353
        Me.title.SetToolTip(Me.huadanhao2T, "标签【＃自定编号】备注 或 合同编号 或 内部记号")
        '
        'songHuaRenV
        '
        Me.songHuaRenV.AutoSize = True
        Me.songHuaRenV.Location = New System.Drawing.Point(7, 22)
        Me.songHuaRenV.Name = "songHuaRenV"
        Me.songHuaRenV.Size = New System.Drawing.Size(41, 12)
        Me.songHuaRenV.TabIndex = 62
        Me.songHuaRenV.Text = "联系人"
        '
        'KeFuTelV
        '
        Me.KeFuTelV.AutoSize = True
        Me.KeFuTelV.Location = New System.Drawing.Point(8, 79)
        Me.KeFuTelV.Name = "KeFuTelV"
        Me.KeFuTelV.Size = New System.Drawing.Size(29, 12)
        Me.KeFuTelV.TabIndex = 61
        Me.KeFuTelV.Text = "客服"
        '
        'zhiDanV
        '
        Me.zhiDanV.AutoSize = True
        Me.zhiDanV.Location = New System.Drawing.Point(7, 50)
        Me.zhiDanV.Name = "zhiDanV"
        Me.zhiDanV.Size = New System.Drawing.Size(89, 12)
        Me.zhiDanV.TabIndex = 60
        Me.zhiDanV.Text = "制单/业务/车号"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.songHuaRenT)
        Me.GroupBox2.Controls.Add(Me.zhiDanT)
        Me.GroupBox2.Controls.Add(Me.KeFuTelT)
        Me.GroupBox2.Controls.Add(Me.songHuaRenV)
        Me.GroupBox2.Controls.Add(Me.KeFuTelV)
        Me.GroupBox2.Controls.Add(Me.zhiDanV)
        Me.GroupBox2.Location = New System.Drawing.Point(507, 161)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(313, 105)
        Me.GroupBox2.TabIndex = 101
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "我方信息"
        '
        'songHuaRenT
        '
        Me.songHuaRenT.FormattingEnabled = True
        Me.songHuaRenT.Location = New System.Drawing.Point(121, 17)
        Me.songHuaRenT.Name = "songHuaRenT"
        Me.songHuaRenT.Size = New System.Drawing.Size(177, 20)
        Me.songHuaRenT.TabIndex = 15
        Me.title.SetToolTip(Me.songHuaRenT, "联系人")
        '
        'zhiDanT
        '
        Me.zhiDanT.FormattingEnabled = True
        Me.zhiDanT.Location = New System.Drawing.Point(121, 46)
        Me.zhiDanT.Name = "zhiDanT"
        Me.zhiDanT.Size = New System.Drawing.Size(177, 20)
        Me.zhiDanT.TabIndex = 16
        Me.title.SetToolTip(Me.zhiDanT, "制单/业务/车号")
        '
        'KeFuTelT
        '
        Me.KeFuTelT.FormattingEnabled = True
        Me.KeFuTelT.Location = New System.Drawing.Point(121, 76)
        Me.KeFuTelT.Name = "KeFuTelT"
        Me.KeFuTelT.Size = New System.Drawing.Size(177, 20)
        Me.KeFuTelT.TabIndex = 17
        Me.title.SetToolTip(Me.KeFuTelT, "客服 电话")
        '
        'GongSiNameTitleV
        '
        Me.GongSiNameTitleV.AutoSize = True
        Me.GongSiNameTitleV.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GongSiNameTitleV.Location = New System.Drawing.Point(3, 22)
        Me.GongSiNameTitleV.Name = "GongSiNameTitleV"
        Me.GongSiNameTitleV.Size = New System.Drawing.Size(89, 20)
        Me.GongSiNameTitleV.TabIndex = 100
        Me.GongSiNameTitleV.Text = "公司名称"
        Me.GongSiNameTitleV.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SaveAndAdd)
        Me.GroupBox3.Controls.Add(Me.PuTongBox1)
        Me.GroupBox3.Controls.Add(Me.updatePin)
        Me.GroupBox3.Controls.Add(Me.SaveAndPrint)
        Me.GroupBox3.Controls.Add(Me.DelB)
        Me.GroupBox3.Controls.Add(Me.Save)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.JiSuan)
        Me.GroupBox3.Location = New System.Drawing.Point(843, 278)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(157, 510)
        Me.GroupBox3.TabIndex = 115
        Me.GroupBox3.TabStop = False
        '
        'SaveAndAdd
        '
        Me.SaveAndAdd.BackgroundImage = CType(resources.GetObject("SaveAndAdd.BackgroundImage"), System.Drawing.Image)
        Me.SaveAndAdd.Location = New System.Drawing.Point(35, 242)
        Me.SaveAndAdd.Name = "SaveAndAdd"
        Me.SaveAndAdd.Size = New System.Drawing.Size(88, 35)
        Me.SaveAndAdd.TabIndex = 108
        Me.SaveAndAdd.Text = "保存继续添加"
        Me.SaveAndAdd.UseVisualStyleBackColor = True
        '
        'PuTongBox1
        '
        Me.PuTongBox1.AutoSize = True
        Me.PuTongBox1.Location = New System.Drawing.Point(33, 27)
        Me.PuTongBox1.Name = "PuTongBox1"
        Me.PuTongBox1.Size = New System.Drawing.Size(96, 16)
        Me.PuTongBox1.TabIndex = 90
        Me.PuTongBox1.Text = "普通计算公式"
        Me.title.SetToolTip(Me.PuTongBox1, "数量自由输入，临时 切换到 普通 计算公式 数量 X 单价")
        Me.PuTongBox1.UseVisualStyleBackColor = True
        Me.PuTongBox1.Visible = False
        '
        'updatePin
        '
        Me.updatePin.AutoSize = True
        Me.updatePin.Location = New System.Drawing.Point(33, 64)
        Me.updatePin.Name = "updatePin"
        Me.updatePin.Size = New System.Drawing.Size(96, 16)
        Me.updatePin.TabIndex = 90
        Me.updatePin.Text = "更新货品数据"
        Me.updatePin.UseVisualStyleBackColor = True
        '
        'SaveAndPrint
        '
        Me.SaveAndPrint.BackgroundImage = CType(resources.GetObject("SaveAndPrint.BackgroundImage"), System.Drawing.Image)
        Me.SaveAndPrint.Location = New System.Drawing.Point(35, 176)
        Me.SaveAndPrint.Name = "SaveAndPrint"
        Me.SaveAndPrint.Size = New System.Drawing.Size(88, 35)
        Me.SaveAndPrint.TabIndex = 107
        Me.SaveAndPrint.Text = "保存并打印"
        Me.SaveAndPrint.UseVisualStyleBackColor = True
        '
        'DelB
        '
        Me.DelB.BackgroundImage = My.Resources.Resources.bor4bg
        Me.DelB.Location = New System.Drawing.Point(35, 314)
        Me.DelB.Name = "DelB"
        Me.DelB.Size = New System.Drawing.Size(88, 35)
        Me.DelB.TabIndex = 106
        Me.DelB.Text = "删  除"
        Me.DelB.UseVisualStyleBackColor = True
        '
        'Save
        '
        Me.Save.BackgroundImage = CType(resources.GetObject("Save.BackgroundImage"), System.Drawing.Image)
        Me.Save.Location = New System.Drawing.Point(35, 108)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(88, 35)
        Me.Save.TabIndex = 91
        Me.Save.Text = "保  存"
        Me.Save.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(35, 386)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(88, 35)
        Me.Button4.TabIndex = 104
        Me.Button4.Text = "显示说明"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'JiSuan
        '
        Me.JiSuan.BackgroundImage = CType(resources.GetObject("JiSuan.BackgroundImage"), System.Drawing.Image)
        Me.JiSuan.Location = New System.Drawing.Point(35, 443)
        Me.JiSuan.Name = "JiSuan"
        Me.JiSuan.Size = New System.Drawing.Size(88, 35)
        Me.JiSuan.TabIndex = 104
        Me.JiSuan.Text = "计算结果"
        Me.JiSuan.UseVisualStyleBackColor = True
        '
        'start
        '
        Me.start.BackgroundImage = CType(resources.GetObject("start.BackgroundImage"), System.Drawing.Image)
        Me.start.Location = New System.Drawing.Point(1033, 12)
        Me.start.Name = "start"
        Me.start.Size = New System.Drawing.Size(70, 35)
        Me.start.TabIndex = 150
        Me.start.Text = "启动"
        Me.start.UseVisualStyleBackColor = True
        Me.start.Visible = False
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'souHuaDanWeiOldT
        '
        Me.souHuaDanWeiOldT.BackColor = System.Drawing.SystemColors.ControlLight
        Me.souHuaDanWeiOldT.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.souHuaDanWeiOldT.Location = New System.Drawing.Point(93, 17)
        Me.souHuaDanWeiOldT.Name = "souHuaDanWeiOldT"
        Me.souHuaDanWeiOldT.Size = New System.Drawing.Size(140, 21)
        Me.souHuaDanWeiOldT.TabIndex = 127
        Me.title.SetToolTip(Me.souHuaDanWeiOldT, "原来 对方 公司名称")
        '
        'GroupBoxOld
        '
        Me.GroupBoxOld.Controls.Add(Me.YuQianKuanT2)
        Me.GroupBoxOld.Controls.Add(Me.YuQianKuanOldT2)
        Me.GroupBoxOld.Controls.Add(Me.souHuaDanWeiOldT)
        Me.GroupBoxOld.Controls.Add(Me.Label5)
        Me.GroupBoxOld.Controls.Add(Me.Label6)
        Me.GroupBoxOld.Controls.Add(Me.Label8)
        Me.GroupBoxOld.Location = New System.Drawing.Point(6, 99)
        Me.GroupBoxOld.Name = "GroupBoxOld"
        Me.GroupBoxOld.Size = New System.Drawing.Size(714, 47)
        Me.GroupBoxOld.TabIndex = 130
        Me.GroupBoxOld.TabStop = False
        Me.title.SetToolTip(Me.GroupBoxOld, "原来 对方 公司名称 欠款")
        Me.GroupBoxOld.Visible = False
        '
        'YuQianKuanT2
        '
        Me.YuQianKuanT2.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.YuQianKuanT2.Location = New System.Drawing.Point(592, 17)
        Me.YuQianKuanT2.Name = "YuQianKuanT2"
        Me.YuQianKuanT2.Size = New System.Drawing.Size(110, 21)
        Me.YuQianKuanT2.TabIndex = 129
        Me.YuQianKuanT2.Text = "0"
        '
        'YuQianKuanOldT2
        '
        Me.YuQianKuanOldT2.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.YuQianKuanOldT2.Location = New System.Drawing.Point(356, 17)
        Me.YuQianKuanOldT2.Name = "YuQianKuanOldT2"
        Me.YuQianKuanOldT2.Size = New System.Drawing.Size(112, 21)
        Me.YuQianKuanOldT2.TabIndex = 128
        Me.YuQianKuanOldT2.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(25, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 14)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "原来对方"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label6.Location = New System.Drawing.Point(287, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 14)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "上次结欠"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label8.Location = New System.Drawing.Point(525, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 14)
        Me.Label8.TabIndex = 122
        Me.Label8.Text = "现总欠款"
        '
        'DanStrTitleV
        '
        Me.DanStrTitleV.AutoSize = True
        Me.DanStrTitleV.Font = New System.Drawing.Font("宋体", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DanStrTitleV.Location = New System.Drawing.Point(4, 47)
        Me.DanStrTitleV.Name = "DanStrTitleV"
        Me.DanStrTitleV.Size = New System.Drawing.Size(149, 24)
        Me.DanStrTitleV.TabIndex = 116
        Me.DanStrTitleV.Text = "【 出 货 】"
        '
        'TableBox
        '
        Me.TableBox.AutoSize = True
        Me.TableBox.Controls.Add(Me.Table0)
        Me.TableBox.Controls.Add(Me.Table)
        Me.TableBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TableBox.Location = New System.Drawing.Point(11, 278)
        Me.TableBox.Name = "TableBox"
        Me.TableBox.Size = New System.Drawing.Size(809, 271)
        Me.TableBox.TabIndex = 117
        Me.TableBox.TabStop = False
        Me.TableBox.Text = "货品清单 明细表格"
        Me.TableBox.Visible = False
        '
        'Table0
        '
        Me.Table0.AutoScroll = True
        Me.Table0.AutoSize = True
        Me.Table0.BackColor = System.Drawing.Color.White
        Me.Table0.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Table0.ColumnCount = 3
        Me.Table0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table0.ForeColor = System.Drawing.Color.Black
        Me.Table0.Location = New System.Drawing.Point(10, 19)
        Me.Table0.Margin = New System.Windows.Forms.Padding(0)
        Me.Table0.Name = "Table0"
        Me.Table0.RowCount = 1
        Me.Table0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table0.Size = New System.Drawing.Size(740, 24)
        Me.Table0.TabIndex = 31
        '
        'Table
        '
        Me.Table.AutoScroll = True
        Me.Table.AutoSize = True
        Me.Table.BackColor = System.Drawing.Color.LightYellow
        Me.Table.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Table.ColumnCount = 3
        Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table.ForeColor = System.Drawing.Color.Black
        Me.Table.Location = New System.Drawing.Point(10, 41)
        Me.Table.Margin = New System.Windows.Forms.Padding(0)
        Me.Table.Name = "Table"
        Me.Table.RowCount = 2
        Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table.Size = New System.Drawing.Size(740, 205)
        Me.Table.TabIndex = 30
        Me.Table.Visible = False
        '
        'YuQianKuanT
        '
        Me.YuQianKuanT.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.YuQianKuanT.Location = New System.Drawing.Point(598, 62)
        Me.YuQianKuanT.Name = "YuQianKuanT"
        Me.YuQianKuanT.Size = New System.Drawing.Size(110, 29)
        Me.YuQianKuanT.TabIndex = 24
        Me.YuQianKuanT.Text = "0"
        '
        'YuQianKuanOldT
        '
        Me.YuQianKuanOldT.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.YuQianKuanOldT.Location = New System.Drawing.Point(363, 62)
        Me.YuQianKuanOldT.Name = "YuQianKuanOldT"
        Me.YuQianKuanOldT.Size = New System.Drawing.Size(110, 29)
        Me.YuQianKuanOldT.TabIndex = 23
        Me.YuQianKuanOldT.Text = "0"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.HeJiDaXieT)
        Me.GroupBox6.Controls.Add(Me.GroupBoxOld)
        Me.GroupBox6.Controls.Add(Me.YuQianKuanT)
        Me.GroupBox6.Controls.Add(Me.YuQianKuanOldT)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Label6TitleV)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.Label5TitleV)
        Me.GroupBox6.Controls.Add(Me.Label1TitleV)
        Me.GroupBox6.Controls.Add(Me.DanQianKuanT)
        Me.GroupBox6.Controls.Add(Me.YiFuKuanT)
        Me.GroupBox6.Controls.Add(Me.HeJiJinET)
        Me.GroupBox6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(7, 551)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(732, 152)
        Me.GroupBox6.TabIndex = 130
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "金额款项"
        '
        'HeJiDaXieT
        '
        Me.HeJiDaXieT.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.HeJiDaXieT.Location = New System.Drawing.Point(99, 64)
        Me.HeJiDaXieT.Multiline = True
        Me.HeJiDaXieT.Name = "HeJiDaXieT"
        Me.HeJiDaXieT.Size = New System.Drawing.Size(140, 33)
        Me.HeJiDaXieT.TabIndex = 300
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(273, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 19)
        Me.Label7.TabIndex = 125
        Me.Label7.Text = "上次结欠"
        '
        'Label6TitleV
        '
        Me.Label6TitleV.AutoSize = True
        Me.Label6TitleV.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6TitleV.Location = New System.Drawing.Point(510, 67)
        Me.Label6TitleV.Name = "Label6TitleV"
        Me.Label6TitleV.Size = New System.Drawing.Size(85, 19)
        Me.Label6TitleV.TabIndex = 122
        Me.Label6TitleV.Text = "现总欠款"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 14.25!)
        Me.Label2.Location = New System.Drawing.Point(11, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 19)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "金额大写"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(510, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 19)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "本单欠款"
        '
        'Label5TitleV
        '
        Me.Label5TitleV.AutoSize = True
        Me.Label5TitleV.Font = New System.Drawing.Font("宋体", 14.25!)
        Me.Label5TitleV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5TitleV.Location = New System.Drawing.Point(294, 25)
        Me.Label5TitleV.Name = "Label5TitleV"
        Me.Label5TitleV.Size = New System.Drawing.Size(66, 19)
        Me.Label5TitleV.TabIndex = 120
        Me.Label5TitleV.Text = "已付款"
        '
        'Label1TitleV
        '
        Me.Label1TitleV.AutoSize = True
        Me.Label1TitleV.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1TitleV.Location = New System.Drawing.Point(11, 25)
        Me.Label1TitleV.Name = "Label1TitleV"
        Me.Label1TitleV.Size = New System.Drawing.Size(85, 19)
        Me.Label1TitleV.TabIndex = 115
        Me.Label1TitleV.Text = "本单金额"
        '
        'DanQianKuanT
        '
        Me.DanQianKuanT.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DanQianKuanT.Location = New System.Drawing.Point(598, 20)
        Me.DanQianKuanT.Name = "DanQianKuanT"
        Me.DanQianKuanT.Size = New System.Drawing.Size(110, 29)
        Me.DanQianKuanT.TabIndex = 22
        Me.DanQianKuanT.Text = "0"
        '
        'YiFuKuanT
        '
        Me.YiFuKuanT.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.YiFuKuanT.Location = New System.Drawing.Point(363, 20)
        Me.YiFuKuanT.Name = "YiFuKuanT"
        Me.YiFuKuanT.Size = New System.Drawing.Size(110, 29)
        Me.YiFuKuanT.TabIndex = 21
        Me.YiFuKuanT.Text = "0"
        '
        'HeJiJinET
        '
        Me.HeJiJinET.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.HeJiJinET.Location = New System.Drawing.Point(99, 20)
        Me.HeJiJinET.Name = "HeJiJinET"
        Me.HeJiJinET.Size = New System.Drawing.Size(140, 29)
        Me.HeJiJinET.TabIndex = 20
        Me.HeJiJinET.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 12)
        Me.Label9.TabIndex = 87
        Me.Label9.Text = "自编号/合同号/其它备注"
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.HuaDanHaoV)
        Me.GroupBox4.Controls.Add(Me.songHuaDateV)
        Me.GroupBox4.Controls.Add(Me.HuaDanHaoT)
        Me.GroupBox4.Controls.Add(Me.songHuaDateT)
        Me.GroupBox4.Controls.Add(Me.DanStrTitleV)
        Me.GroupBox4.Controls.Add(Me.huadanhao2T)
        Me.GroupBox4.Location = New System.Drawing.Point(843, 22)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(157, 244)
        Me.GroupBox4.TabIndex = 354
        Me.GroupBox4.TabStop = False
        '
        'msgshow
        '
        Me.msgshow.AutoSize = True
        Me.msgshow.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.msgshow.Location = New System.Drawing.Point(499, 71)
        Me.msgshow.Name = "msgshow"
        Me.msgshow.Size = New System.Drawing.Size(115, 20)
        Me.msgshow.TabIndex = 116
        Me.msgshow.Text = "【 提示 】"
        Me.msgshow.Visible = False
        '
        'bEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1494, 844)
        Me.Controls.Add(Me.SoPBox)
        Me.Controls.Add(Me.SoDBox)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.start)
        Me.Controls.Add(Me.msgshow)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GongSiNameTitleV)
        Me.Controls.Add(Me.TableBox)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Name = "bEdit"
        Me.Text = "此页各控件与框架布局有重要相观,不可轻易调动,具体见代码 DanHangShu"
        Me.SoPBox.ResumeLayout(False)
        Me.SoPBox.PerformLayout()
        Me.SoDBox.ResumeLayout(False)
        Me.SoDBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBoxOld.ResumeLayout(False)
        Me.GroupBoxOld.PerformLayout()
        Me.TableBox.ResumeLayout(False)
        Me.TableBox.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
