Partial Class gSetup
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(gSetup))
        Me.SetupTab = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PaperNameT = New System.Windows.Forms.ComboBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.FontBoldT = New System.Windows.Forms.CheckBox()
        Me.NeiRongTitleFontT = New System.Windows.Forms.ComboBox()
        Me.NeiRongFontT = New System.Windows.Forms.ComboBox()
        Me.DanTitleFontT = New System.Windows.Forms.ComboBox()
        Me.NeiRongFSizeT = New System.Windows.Forms.TextBox()
        Me.NeiRongTitleFSizeT = New System.Windows.Forms.TextBox()
        Me.DanTitleFSizeT = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.PrintTopBianJuT = New System.Windows.Forms.TextBox()
        Me.PrintPageHeightT = New System.Windows.Forms.TextBox()
        Me.PrintPageWidthT = New System.Windows.Forms.TextBox()
        Me.PrintLeftBianJuT = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BackImgesT = New System.Windows.Forms.TextBox()
        Me.ShowDanNameText1T = New System.Windows.Forms.TextBox()
        Me.GongSiName3T = New System.Windows.Forms.TextBox()
        Me.GongSiName2T = New System.Windows.Forms.TextBox()
        Me.ImgB = New System.Windows.Forms.Button()
        Me.GongSiNameT = New System.Windows.Forms.TextBox()
        Me.DanTitleStrT = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GSiNameLeftT = New System.Windows.Forms.CheckBox()
        Me.YiFuKuanTo0T = New System.Windows.Forms.CheckBox()
        Me.KeFuTelT = New System.Windows.Forms.TextBox()
        Me.songHuaRenT = New System.Windows.Forms.TextBox()
        Me.zhiDanT = New System.Windows.Forms.TextBox()
        Me.seDanWeiTypeT = New System.Windows.Forms.TextBox()
        Me.souHuaRenTitleT = New System.Windows.Forms.TextBox()
        Me.souHuaDiZiTitleT = New System.Windows.Forms.TextBox()
        Me.souHuaDanWeiTitleT = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape13 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Setup = New System.Windows.Forms.GroupBox()
        Me.ShowDanRightText2T = New System.Windows.Forms.TextBox()
        Me.XianMuBox = New System.Windows.Forms.GroupBox()
        Me.XianMuShow = New System.Windows.Forms.GroupBox()
        Me.BeiZhuXHT = New System.Windows.Forms.TextBox()
        Me.BeiZhuWidthT = New System.Windows.Forms.TextBox()
        Me.ZongEXHT = New System.Windows.Forms.TextBox()
        Me.ZongEWidthT = New System.Windows.Forms.TextBox()
        Me.BeiZhuNameT = New System.Windows.Forms.TextBox()
        Me.DanJiaXHT = New System.Windows.Forms.TextBox()
        Me.DanJiaWidthT = New System.Windows.Forms.TextBox()
        Me.ZongENameT = New System.Windows.Forms.TextBox()
        Me.ShuLiangXHT = New System.Windows.Forms.TextBox()
        Me.ShuLiangWidthT = New System.Windows.Forms.TextBox()
        Me.DanJiaName2T = New System.Windows.Forms.TextBox()
        Me.XianMuXH10T = New System.Windows.Forms.TextBox()
        Me.DanJiaNameT = New System.Windows.Forms.TextBox()
        Me.XianMuWidth10T = New System.Windows.Forms.TextBox()
        Me.XianMuXH9T = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label43TitleV = New System.Windows.Forms.Label()
        Me.XianMuXH8T = New System.Windows.Forms.TextBox()
        Me.Label40TitleV = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label39TitleV = New System.Windows.Forms.Label()
        Me.XianMuWidth9T = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.XianMuWidth8T = New System.Windows.Forms.TextBox()
        Me.Label41TitleV = New System.Windows.Forms.Label()
        Me.XianMuXH7T = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ShuLiangNameT = New System.Windows.Forms.TextBox()
        Me.XianMuWidth7T = New System.Windows.Forms.TextBox()
        Me.XianMuXH6T = New System.Windows.Forms.TextBox()
        Me.XianMuName10T = New System.Windows.Forms.TextBox()
        Me.XianMuName9T = New System.Windows.Forms.TextBox()
        Me.XianMuXH5T = New System.Windows.Forms.TextBox()
        Me.XianMuName8T = New System.Windows.Forms.TextBox()
        Me.XianMuWidth6T = New System.Windows.Forms.TextBox()
        Me.XianMuXH4T = New System.Windows.Forms.TextBox()
        Me.XianMuName7T = New System.Windows.Forms.TextBox()
        Me.XianMuWidth5T = New System.Windows.Forms.TextBox()
        Me.XianMuXH3T = New System.Windows.Forms.TextBox()
        Me.XianMuName6T = New System.Windows.Forms.TextBox()
        Me.XianMuWidth4T = New System.Windows.Forms.TextBox()
        Me.XianMuXH2T = New System.Windows.Forms.TextBox()
        Me.XianMuName5T = New System.Windows.Forms.TextBox()
        Me.XianMuWidth3T = New System.Windows.Forms.TextBox()
        Me.XianMuXH1T = New System.Windows.Forms.TextBox()
        Me.XianMuName4T = New System.Windows.Forms.TextBox()
        Me.XianMuWidth2T = New System.Windows.Forms.TextBox()
        Me.ShowPinXHT = New System.Windows.Forms.TextBox()
        Me.XianMuName3T = New System.Windows.Forms.TextBox()
        Me.XianMuWidth1T = New System.Windows.Forms.TextBox()
        Me.XianMuName2T = New System.Windows.Forms.TextBox()
        Me.ShowPinWidthT = New System.Windows.Forms.TextBox()
        Me.XianMuName1T = New System.Windows.Forms.TextBox()
        Me.ShowPinNameT = New System.Windows.Forms.TextBox()
        Me.TiaoMaSetNameT = New System.Windows.Forms.ComboBox()
        Me.BorderStyleT = New System.Windows.Forms.ComboBox()
        Me.showNullTRT = New System.Windows.Forms.CheckBox()
        Me.XiaoShuWS2T = New System.Windows.Forms.TextBox()
        Me.DanHangShuRuKuT = New System.Windows.Forms.TextBox()
        Me.XiaoShuWST = New System.Windows.Forms.TextBox()
        Me.DanHangShuT = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NeiRongTRHeightT = New System.Windows.Forms.TextBox()
        Me.HeJiTRT = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DanXvHaoShowT = New System.Windows.Forms.CheckBox()
        Me.DateHuaDanHaoT = New System.Windows.Forms.CheckBox()
        Me.ShowDanTypeText3T = New System.Windows.Forms.TextBox()
        Me.ShowDanTypeText2T = New System.Windows.Forms.TextBox()
        Me.ShowDanTypeTextT = New System.Windows.Forms.TextBox()
        Me.showTextUP2T = New System.Windows.Forms.TextBox()
        Me.showTextDown1T = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.showTextUP1T = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PrintPageHeight2T = New System.Windows.Forms.TextBox()
        Me.PrintPageWidth2T = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.XiaoShouBeiShuT = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ShowDanTypeText2RuKuT = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ShowDanRightText2RuKuT = New System.Windows.Forms.TextBox()
        Me.showTextRuKuUP1T = New System.Windows.Forms.TextBox()
        Me.ShowDanTypeText3RuKuT = New System.Windows.Forms.TextBox()
        Me.showTextRuKuDown1T = New System.Windows.Forms.TextBox()
        Me.ShowDanTypeTextRuKuT = New System.Windows.Forms.TextBox()
        Me.showTextRuKuUP2T = New System.Windows.Forms.TextBox()
        Me.KeFuTelRuKuT = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.songHuaRenRuKuT = New System.Windows.Forms.TextBox()
        Me.zhiDanRuKuT = New System.Windows.Forms.TextBox()
        Me.souHuaRenTitleRuKuT = New System.Windows.Forms.TextBox()
        Me.souHuaDiZiTitleRuKuT = New System.Windows.Forms.TextBox()
        Me.souHuaDanWeiTitleRuKuT = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DanTitleStrRuKuT = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ShuLiangJST = New System.Windows.Forms.TextBox()
        Me.TableStyle88 = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DanWeiJiShuT = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TableStyle5 = New System.Windows.Forms.RadioButton()
        Me.TableStyle2 = New System.Windows.Forms.RadioButton()
        Me.TableStyle8 = New System.Windows.Forms.RadioButton()
        Me.TableStyle7 = New System.Windows.Forms.RadioButton()
        Me.TableStyle3 = New System.Windows.Forms.RadioButton()
        Me.TableStyle62 = New System.Windows.Forms.RadioButton()
        Me.TableStyle6 = New System.Windows.Forms.RadioButton()
        Me.TableStyle4 = New System.Windows.Forms.RadioButton()
        Me.TableStyle1 = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape11 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape10 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.box1 = New System.Windows.Forms.GroupBox()
        Me.showloginYEST = New System.Windows.Forms.CheckBox()
        Me.pwdnewT = New System.Windows.Forms.TextBox()
        Me.unabcdV = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.helpBox = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.LoadSeBox = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.seMFileBox = New System.Windows.Forms.ComboBox()
        Me.Save = New System.Windows.Forms.Button()
        Me.RopFileSe = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.SetupTab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Setup.SuspendLayout()
        Me.XianMuBox.SuspendLayout()
        Me.XianMuShow.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.box1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.helpBox.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.SuspendLayout()
        '
        'SetupTab
        '
        Me.SetupTab.Controls.Add(Me.TabPage1)
        Me.SetupTab.Controls.Add(Me.TabPage2)
        Me.SetupTab.Controls.Add(Me.TabPage4)
        Me.SetupTab.Controls.Add(Me.TabPage3)
        Me.SetupTab.Controls.Add(Me.TabPage5)
        Me.SetupTab.Controls.Add(Me.TabPage6)
        Me.SetupTab.Location = New System.Drawing.Point(12, 12)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.SelectedIndex = 0
        Me.SetupTab.Size = New System.Drawing.Size(972, 755)
        Me.SetupTab.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(935, 729)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "【基本/纸张/字体】"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PaperNameT)
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(928, 573)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'PaperNameT
        '
        Me.PaperNameT.FormattingEnabled = True
        Me.PaperNameT.Items.AddRange(New Object() {"21*14", "21*9.3", "21*28", "其它"})
        Me.PaperNameT.Location = New System.Drawing.Point(230, 361)
        Me.PaperNameT.Name = "PaperNameT"
        Me.PaperNameT.Size = New System.Drawing.Size(70, 20)
        Me.PaperNameT.TabIndex = 101
        Me.title.SetToolTip(Me.PaperNameT, "纸张快捷选择")
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.FontBoldT)
        Me.GroupBox8.Controls.Add(Me.NeiRongTitleFontT)
        Me.GroupBox8.Controls.Add(Me.NeiRongFontT)
        Me.GroupBox8.Controls.Add(Me.DanTitleFontT)
        Me.GroupBox8.Controls.Add(Me.NeiRongFSizeT)
        Me.GroupBox8.Controls.Add(Me.NeiRongTitleFSizeT)
        Me.GroupBox8.Controls.Add(Me.DanTitleFSizeT)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Location = New System.Drawing.Point(351, 365)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(366, 83)
        Me.GroupBox8.TabIndex = 97
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "字体 字号 大小  单位 ( pt )　 "
        '
        'FontBoldT
        '
        Me.FontBoldT.AutoSize = True
        Me.FontBoldT.Location = New System.Drawing.Point(217, 52)
        Me.FontBoldT.Name = "FontBoldT"
        Me.FontBoldT.Size = New System.Drawing.Size(144, 16)
        Me.FontBoldT.TabIndex = 104
        Me.FontBoldT.Text = "项目 标题 内容 加粗 "
        Me.FontBoldT.UseVisualStyleBackColor = True
        '
        'NeiRongTitleFontT
        '
        Me.NeiRongTitleFontT.FormattingEnabled = True
        Me.NeiRongTitleFontT.Location = New System.Drawing.Point(80, 48)
        Me.NeiRongTitleFontT.Name = "NeiRongTitleFontT"
        Me.NeiRongTitleFontT.Size = New System.Drawing.Size(70, 20)
        Me.NeiRongTitleFontT.TabIndex = 102
        '
        'NeiRongFontT
        '
        Me.NeiRongFontT.FormattingEnabled = True
        Me.NeiRongFontT.Location = New System.Drawing.Point(246, 21)
        Me.NeiRongFontT.Name = "NeiRongFontT"
        Me.NeiRongFontT.Size = New System.Drawing.Size(70, 20)
        Me.NeiRongFontT.TabIndex = 103
        '
        'DanTitleFontT
        '
        Me.DanTitleFontT.FormattingEnabled = True
        Me.DanTitleFontT.Location = New System.Drawing.Point(80, 21)
        Me.DanTitleFontT.Name = "DanTitleFontT"
        Me.DanTitleFontT.Size = New System.Drawing.Size(70, 20)
        Me.DanTitleFontT.TabIndex = 101
        '
        'NeiRongFSizeT
        '
        Me.NeiRongFSizeT.Location = New System.Drawing.Point(320, 20)
        Me.NeiRongFSizeT.Name = "NeiRongFSizeT"
        Me.NeiRongFSizeT.Size = New System.Drawing.Size(33, 21)
        Me.NeiRongFSizeT.TabIndex = 96
        '
        'NeiRongTitleFSizeT
        '
        Me.NeiRongTitleFSizeT.Location = New System.Drawing.Point(155, 47)
        Me.NeiRongTitleFSizeT.Name = "NeiRongTitleFSizeT"
        Me.NeiRongTitleFSizeT.Size = New System.Drawing.Size(36, 21)
        Me.NeiRongTitleFSizeT.TabIndex = 97
        '
        'DanTitleFSizeT
        '
        Me.DanTitleFSizeT.Location = New System.Drawing.Point(155, 21)
        Me.DanTitleFSizeT.Name = "DanTitleFSizeT"
        Me.DanTitleFSizeT.Size = New System.Drawing.Size(36, 21)
        Me.DanTitleFSizeT.TabIndex = 98
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(214, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 12)
        Me.Label34.TabIndex = 100
        Me.Label34.Text = "内容"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 36)
        Me.Label30.TabIndex = 99
        Me.Label30.Text = "抬头 公司名" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "栏目 标　题"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PrintTopBianJuT)
        Me.GroupBox7.Controls.Add(Me.PrintPageHeightT)
        Me.GroupBox7.Controls.Add(Me.PrintPageWidthT)
        Me.GroupBox7.Controls.Add(Me.PrintLeftBianJuT)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 365)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(326, 83)
        Me.GroupBox7.TabIndex = 18
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "打印设置   单位 ( 毫米 )  纸张选择"
        '
        'PrintTopBianJuT
        '
        Me.PrintTopBianJuT.Location = New System.Drawing.Point(269, 47)
        Me.PrintTopBianJuT.Name = "PrintTopBianJuT"
        Me.PrintTopBianJuT.Size = New System.Drawing.Size(39, 21)
        Me.PrintTopBianJuT.TabIndex = 2
        '
        'PrintPageHeightT
        '
        Me.PrintPageHeightT.Location = New System.Drawing.Point(106, 46)
        Me.PrintPageHeightT.Name = "PrintPageHeightT"
        Me.PrintPageHeightT.Size = New System.Drawing.Size(41, 21)
        Me.PrintPageHeightT.TabIndex = 2
        '
        'PrintPageWidthT
        '
        Me.PrintPageWidthT.Location = New System.Drawing.Point(106, 20)
        Me.PrintPageWidthT.Name = "PrintPageWidthT"
        Me.PrintPageWidthT.Size = New System.Drawing.Size(41, 21)
        Me.PrintPageWidthT.TabIndex = 2
        '
        'PrintLeftBianJuT
        '
        Me.PrintLeftBianJuT.Location = New System.Drawing.Point(269, 20)
        Me.PrintLeftBianJuT.Name = "PrintLeftBianJuT"
        Me.PrintLeftBianJuT.Size = New System.Drawing.Size(39, 21)
        Me.PrintLeftBianJuT.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(168, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(95, 36)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "距离页面 左边距" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "距离页面 上边距"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 36)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "纸张大小   宽度" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "纸张大小   高度"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.BackImgesT)
        Me.GroupBox1.Controls.Add(Me.ShowDanNameText1T)
        Me.GroupBox1.Controls.Add(Me.GongSiName3T)
        Me.GroupBox1.Controls.Add(Me.GongSiName2T)
        Me.GroupBox1.Controls.Add(Me.ImgB)
        Me.GroupBox1.Controls.Add(Me.GongSiNameT)
        Me.GroupBox1.Controls.Add(Me.DanTitleStrT)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.GSiNameLeftT)
        Me.GroupBox1.Controls.Add(Me.YiFuKuanTo0T)
        Me.GroupBox1.Controls.Add(Me.KeFuTelT)
        Me.GroupBox1.Controls.Add(Me.songHuaRenT)
        Me.GroupBox1.Controls.Add(Me.zhiDanT)
        Me.GroupBox1.Controls.Add(Me.seDanWeiTypeT)
        Me.GroupBox1.Controls.Add(Me.souHuaRenTitleT)
        Me.GroupBox1.Controls.Add(Me.souHuaDiZiTitleT)
        Me.GroupBox1.Controls.Add(Me.souHuaDanWeiTitleT)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.ShapeContainer3)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(903, 314)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "公司基本资料设置"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(9, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(89, 12)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "背景 图片 LOGO"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(11, 107)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 98
        Me.PictureBox1.TabStop = False
        Me.title.SetToolTip(Me.PictureBox1, "图片 Logo 二维码")
        Me.PictureBox1.Visible = False
        '
        'BackImgesT
        '
        Me.BackImgesT.Location = New System.Drawing.Point(10, 49)
        Me.BackImgesT.Name = "BackImgesT"
        Me.BackImgesT.Size = New System.Drawing.Size(87, 21)
        Me.BackImgesT.TabIndex = 17
        Me.title.SetToolTip(Me.BackImgesT, "图片文件路径")
        '
        'ShowDanNameText1T
        '
        Me.ShowDanNameText1T.Location = New System.Drawing.Point(257, 95)
        Me.ShowDanNameText1T.Name = "ShowDanNameText1T"
        Me.ShowDanNameText1T.Size = New System.Drawing.Size(425, 21)
        Me.ShowDanNameText1T.TabIndex = 17
        '
        'GongSiName3T
        '
        Me.GongSiName3T.Location = New System.Drawing.Point(812, 131)
        Me.GongSiName3T.Name = "GongSiName3T"
        Me.GongSiName3T.Size = New System.Drawing.Size(79, 21)
        Me.GongSiName3T.TabIndex = 17
        Me.GongSiName3T.Visible = False
        '
        'GongSiName2T
        '
        Me.GongSiName2T.Location = New System.Drawing.Point(257, 49)
        Me.GongSiName2T.Name = "GongSiName2T"
        Me.GongSiName2T.Size = New System.Drawing.Size(425, 21)
        Me.GongSiName2T.TabIndex = 17
        '
        'ImgB
        '
        Me.ImgB.BackgroundImage = CType(resources.GetObject("ImgB.BackgroundImage"), System.Drawing.Image)
        Me.ImgB.Location = New System.Drawing.Point(7, 79)
        Me.ImgB.Name = "ImgB"
        Me.ImgB.Size = New System.Drawing.Size(91, 22)
        Me.ImgB.TabIndex = 92
        Me.ImgB.Text = "浏览文件"
        Me.title.SetToolTip(Me.ImgB, "注意,图片文件不能正在使用或占用中")
        Me.ImgB.UseVisualStyleBackColor = True
        '
        'GongSiNameT
        '
        Me.GongSiNameT.Location = New System.Drawing.Point(257, 21)
        Me.GongSiNameT.Name = "GongSiNameT"
        Me.GongSiNameT.Size = New System.Drawing.Size(425, 21)
        Me.GongSiNameT.TabIndex = 17
        '
        'DanTitleStrT
        '
        Me.DanTitleStrT.Location = New System.Drawing.Point(754, 21)
        Me.DanTitleStrT.Name = "DanTitleStrT"
        Me.DanTitleStrT.Size = New System.Drawing.Size(137, 21)
        Me.DanTitleStrT.TabIndex = 18
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(169, 292)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(83, 12)
        Me.Label32.TabIndex = 16
        Me.Label32.Text = " 默认客户级别"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(150, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 36)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "公司名称 下一行字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "公司地址 联系方式"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(693, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = " 后面文字"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(150, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 36)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "货单抬头 公司名称" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   备用 切换 名称"
        '
        'GSiNameLeftT
        '
        Me.GSiNameLeftT.AutoSize = True
        Me.GSiNameLeftT.Location = New System.Drawing.Point(754, 51)
        Me.GSiNameLeftT.Name = "GSiNameLeftT"
        Me.GSiNameLeftT.Size = New System.Drawing.Size(84, 16)
        Me.GSiNameLeftT.TabIndex = 15
        Me.GSiNameLeftT.Text = "公司名居左"
        Me.GSiNameLeftT.UseVisualStyleBackColor = True
        '
        'YiFuKuanTo0T
        '
        Me.YiFuKuanTo0T.AutoSize = True
        Me.YiFuKuanTo0T.Location = New System.Drawing.Point(27, 290)
        Me.YiFuKuanTo0T.Name = "YiFuKuanTo0T"
        Me.YiFuKuanTo0T.Size = New System.Drawing.Size(96, 16)
        Me.YiFuKuanTo0T.TabIndex = 15
        Me.YiFuKuanTo0T.Text = "默认已付款零"
        Me.YiFuKuanTo0T.UseVisualStyleBackColor = True
        '
        'KeFuTelT
        '
        Me.KeFuTelT.Location = New System.Drawing.Point(258, 258)
        Me.KeFuTelT.Name = "KeFuTelT"
        Me.KeFuTelT.Size = New System.Drawing.Size(425, 21)
        Me.KeFuTelT.TabIndex = 14
        '
        'songHuaRenT
        '
        Me.songHuaRenT.Location = New System.Drawing.Point(258, 231)
        Me.songHuaRenT.Name = "songHuaRenT"
        Me.songHuaRenT.Size = New System.Drawing.Size(425, 21)
        Me.songHuaRenT.TabIndex = 13
        '
        'zhiDanT
        '
        Me.zhiDanT.Location = New System.Drawing.Point(258, 204)
        Me.zhiDanT.Name = "zhiDanT"
        Me.zhiDanT.Size = New System.Drawing.Size(425, 21)
        Me.zhiDanT.TabIndex = 12
        '
        'seDanWeiTypeT
        '
        Me.seDanWeiTypeT.Location = New System.Drawing.Point(258, 287)
        Me.seDanWeiTypeT.Name = "seDanWeiTypeT"
        Me.seDanWeiTypeT.Size = New System.Drawing.Size(36, 21)
        Me.seDanWeiTypeT.TabIndex = 9
        '
        'souHuaRenTitleT
        '
        Me.souHuaRenTitleT.Location = New System.Drawing.Point(812, 237)
        Me.souHuaRenTitleT.Name = "souHuaRenTitleT"
        Me.souHuaRenTitleT.Size = New System.Drawing.Size(79, 21)
        Me.souHuaRenTitleT.TabIndex = 8
        Me.souHuaRenTitleT.Visible = False
        '
        'souHuaDiZiTitleT
        '
        Me.souHuaDiZiTitleT.Location = New System.Drawing.Point(812, 183)
        Me.souHuaDiZiTitleT.Name = "souHuaDiZiTitleT"
        Me.souHuaDiZiTitleT.Size = New System.Drawing.Size(79, 21)
        Me.souHuaDiZiTitleT.TabIndex = 7
        Me.souHuaDiZiTitleT.Visible = False
        '
        'souHuaDanWeiTitleT
        '
        Me.souHuaDanWeiTitleT.Location = New System.Drawing.Point(812, 210)
        Me.souHuaDanWeiTitleT.Name = "souHuaDanWeiTitleT"
        Me.souHuaDanWeiTitleT.Size = New System.Drawing.Size(79, 21)
        Me.souHuaDanWeiTitleT.TabIndex = 10
        Me.souHuaDanWeiTitleT.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(26, 183)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(701, 84)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "新建货单 初始文字 标签 ( 常用于表格下面 用 ※ 隔开多个可启用选择功能，如 选择项一※选择项二※项三【＃日期时间" & _
            "】※  )" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "标签【＃制单】( 制单" & _
            " / 业务 / 车号 )  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "标签【＃送货人】( 送货人 / 联系人" & _
            " )  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "标签【＃客服】( 联系电话 客服人员 ) "
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 17)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape13})
        Me.ShapeContainer3.Size = New System.Drawing.Size(897, 294)
        Me.ShapeContainer3.TabIndex = 99
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape13
        '
        Me.LineShape13.BorderColor = System.Drawing.Color.Blue
        Me.LineShape13.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape13.Name = "LineShape1"
        Me.LineShape13.X1 = 5
        Me.LineShape13.X2 = 891
        Me.LineShape13.Y1 = 156
        Me.LineShape13.Y2 = 156
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(922, 553)
        Me.ShapeContainer1.TabIndex = 19
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.Blue
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 13
        Me.LineShape2.X2 = 899
        Me.LineShape2.Y1 = 453
        Me.LineShape2.Y2 = 453
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Blue
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 13
        Me.LineShape1.X2 = 899
        Me.LineShape1.Y1 = 334
        Me.LineShape1.Y2 = 334
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Setup)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage2.Size = New System.Drawing.Size(964, 729)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "【货品表格栏目】"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Setup
        '
        Me.Setup.Controls.Add(Me.ShowDanRightText2T)
        Me.Setup.Controls.Add(Me.XianMuBox)
        Me.Setup.Controls.Add(Me.DanXvHaoShowT)
        Me.Setup.Controls.Add(Me.DateHuaDanHaoT)
        Me.Setup.Controls.Add(Me.ShowDanTypeText3T)
        Me.Setup.Controls.Add(Me.ShowDanTypeText2T)
        Me.Setup.Controls.Add(Me.ShowDanTypeTextT)
        Me.Setup.Controls.Add(Me.showTextUP2T)
        Me.Setup.Controls.Add(Me.showTextDown1T)
        Me.Setup.Controls.Add(Me.Label2)
        Me.Setup.Controls.Add(Me.showTextUP1T)
        Me.Setup.Controls.Add(Me.Label12)
        Me.Setup.Controls.Add(Me.Label9)
        Me.Setup.Controls.Add(Me.Label1)
        Me.Setup.Location = New System.Drawing.Point(6, 6)
        Me.Setup.Name = "Setup"
        Me.Setup.Size = New System.Drawing.Size(954, 603)
        Me.Setup.TabIndex = 2
        Me.Setup.TabStop = False
        '
        'ShowDanRightText2T
        '
        Me.ShowDanRightText2T.Location = New System.Drawing.Point(916, 44)
        Me.ShowDanRightText2T.Multiline = True
        Me.ShowDanRightText2T.Name = "ShowDanRightText2T"
        Me.ShowDanRightText2T.Size = New System.Drawing.Size(23, 465)
        Me.ShowDanRightText2T.TabIndex = 13
        '
        'XianMuBox
        '
        Me.XianMuBox.Controls.Add(Me.XianMuShow)
        Me.XianMuBox.Controls.Add(Me.TiaoMaSetNameT)
        Me.XianMuBox.Controls.Add(Me.BorderStyleT)
        Me.XianMuBox.Controls.Add(Me.showNullTRT)
        Me.XianMuBox.Controls.Add(Me.XiaoShuWS2T)
        Me.XianMuBox.Controls.Add(Me.DanHangShuRuKuT)
        Me.XianMuBox.Controls.Add(Me.XiaoShuWST)
        Me.XianMuBox.Controls.Add(Me.DanHangShuT)
        Me.XianMuBox.Controls.Add(Me.Label36)
        Me.XianMuBox.Controls.Add(Me.Label37)
        Me.XianMuBox.Controls.Add(Me.NeiRongTRHeightT)
        Me.XianMuBox.Controls.Add(Me.HeJiTRT)
        Me.XianMuBox.Controls.Add(Me.Label33)
        Me.XianMuBox.Controls.Add(Me.Label38)
        Me.XianMuBox.Controls.Add(Me.Label8)
        Me.XianMuBox.Location = New System.Drawing.Point(10, 140)
        Me.XianMuBox.Name = "XianMuBox"
        Me.XianMuBox.Size = New System.Drawing.Size(880, 305)
        Me.XianMuBox.TabIndex = 3
        Me.XianMuBox.TabStop = False
        Me.XianMuBox.Text = "货品表格栏目 名称设置 宽度设置 ( 单位 毫米 , 名称空为不启用,价格出项空时不检验价格统计)"
        '
        'XianMuShow
        '
        Me.XianMuShow.Controls.Add(Me.BeiZhuXHT)
        Me.XianMuShow.Controls.Add(Me.BeiZhuWidthT)
        Me.XianMuShow.Controls.Add(Me.ZongEXHT)
        Me.XianMuShow.Controls.Add(Me.ZongEWidthT)
        Me.XianMuShow.Controls.Add(Me.BeiZhuNameT)
        Me.XianMuShow.Controls.Add(Me.DanJiaXHT)
        Me.XianMuShow.Controls.Add(Me.DanJiaWidthT)
        Me.XianMuShow.Controls.Add(Me.ZongENameT)
        Me.XianMuShow.Controls.Add(Me.ShuLiangXHT)
        Me.XianMuShow.Controls.Add(Me.ShuLiangWidthT)
        Me.XianMuShow.Controls.Add(Me.DanJiaName2T)
        Me.XianMuShow.Controls.Add(Me.XianMuXH10T)
        Me.XianMuShow.Controls.Add(Me.DanJiaNameT)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth10T)
        Me.XianMuShow.Controls.Add(Me.XianMuXH9T)
        Me.XianMuShow.Controls.Add(Me.Label45)
        Me.XianMuShow.Controls.Add(Me.Label44)
        Me.XianMuShow.Controls.Add(Me.Label47)
        Me.XianMuShow.Controls.Add(Me.Label43TitleV)
        Me.XianMuShow.Controls.Add(Me.XianMuXH8T)
        Me.XianMuShow.Controls.Add(Me.Label40TitleV)
        Me.XianMuShow.Controls.Add(Me.Label46)
        Me.XianMuShow.Controls.Add(Me.Label39TitleV)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth9T)
        Me.XianMuShow.Controls.Add(Me.Label35)
        Me.XianMuShow.Controls.Add(Me.Label43)
        Me.XianMuShow.Controls.Add(Me.Label42)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth8T)
        Me.XianMuShow.Controls.Add(Me.Label41TitleV)
        Me.XianMuShow.Controls.Add(Me.XianMuXH7T)
        Me.XianMuShow.Controls.Add(Me.Label7)
        Me.XianMuShow.Controls.Add(Me.ShuLiangNameT)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth7T)
        Me.XianMuShow.Controls.Add(Me.XianMuXH6T)
        Me.XianMuShow.Controls.Add(Me.XianMuName10T)
        Me.XianMuShow.Controls.Add(Me.XianMuName9T)
        Me.XianMuShow.Controls.Add(Me.XianMuXH5T)
        Me.XianMuShow.Controls.Add(Me.XianMuName8T)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth6T)
        Me.XianMuShow.Controls.Add(Me.XianMuXH4T)
        Me.XianMuShow.Controls.Add(Me.XianMuName7T)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth5T)
        Me.XianMuShow.Controls.Add(Me.XianMuXH3T)
        Me.XianMuShow.Controls.Add(Me.XianMuName6T)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth4T)
        Me.XianMuShow.Controls.Add(Me.XianMuXH2T)
        Me.XianMuShow.Controls.Add(Me.XianMuName5T)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth3T)
        Me.XianMuShow.Controls.Add(Me.XianMuXH1T)
        Me.XianMuShow.Controls.Add(Me.XianMuName4T)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth2T)
        Me.XianMuShow.Controls.Add(Me.ShowPinXHT)
        Me.XianMuShow.Controls.Add(Me.XianMuName3T)
        Me.XianMuShow.Controls.Add(Me.XianMuWidth1T)
        Me.XianMuShow.Controls.Add(Me.XianMuName2T)
        Me.XianMuShow.Controls.Add(Me.ShowPinWidthT)
        Me.XianMuShow.Controls.Add(Me.XianMuName1T)
        Me.XianMuShow.Controls.Add(Me.ShowPinNameT)
        Me.XianMuShow.Location = New System.Drawing.Point(9, 14)
        Me.XianMuShow.Margin = New System.Windows.Forms.Padding(1)
        Me.XianMuShow.Name = "XianMuShow"
        Me.XianMuShow.Padding = New System.Windows.Forms.Padding(1)
        Me.XianMuShow.Size = New System.Drawing.Size(862, 123)
        Me.XianMuShow.TabIndex = 105
        Me.XianMuShow.TabStop = False
        '
        'BeiZhuXHT
        '
        Me.BeiZhuXHT.Location = New System.Drawing.Point(817, 93)
        Me.BeiZhuXHT.Name = "BeiZhuXHT"
        Me.BeiZhuXHT.Size = New System.Drawing.Size(36, 21)
        Me.BeiZhuXHT.TabIndex = 12
        '
        'BeiZhuWidthT
        '
        Me.BeiZhuWidthT.Location = New System.Drawing.Point(817, 65)
        Me.BeiZhuWidthT.Name = "BeiZhuWidthT"
        Me.BeiZhuWidthT.Size = New System.Drawing.Size(36, 21)
        Me.BeiZhuWidthT.TabIndex = 12
        '
        'ZongEXHT
        '
        Me.ZongEXHT.Location = New System.Drawing.Point(769, 93)
        Me.ZongEXHT.Name = "ZongEXHT"
        Me.ZongEXHT.Size = New System.Drawing.Size(40, 21)
        Me.ZongEXHT.TabIndex = 19
        '
        'ZongEWidthT
        '
        Me.ZongEWidthT.Location = New System.Drawing.Point(769, 65)
        Me.ZongEWidthT.Name = "ZongEWidthT"
        Me.ZongEWidthT.Size = New System.Drawing.Size(40, 21)
        Me.ZongEWidthT.TabIndex = 19
        '
        'BeiZhuNameT
        '
        Me.BeiZhuNameT.Location = New System.Drawing.Point(817, 36)
        Me.BeiZhuNameT.Name = "BeiZhuNameT"
        Me.BeiZhuNameT.Size = New System.Drawing.Size(36, 21)
        Me.BeiZhuNameT.TabIndex = 20
        '
        'DanJiaXHT
        '
        Me.DanJiaXHT.Location = New System.Drawing.Point(638, 93)
        Me.DanJiaXHT.Name = "DanJiaXHT"
        Me.DanJiaXHT.Size = New System.Drawing.Size(76, 21)
        Me.DanJiaXHT.TabIndex = 21
        '
        'DanJiaWidthT
        '
        Me.DanJiaWidthT.Location = New System.Drawing.Point(638, 65)
        Me.DanJiaWidthT.Name = "DanJiaWidthT"
        Me.DanJiaWidthT.Size = New System.Drawing.Size(76, 21)
        Me.DanJiaWidthT.TabIndex = 21
        '
        'ZongENameT
        '
        Me.ZongENameT.Location = New System.Drawing.Point(769, 36)
        Me.ZongENameT.Name = "ZongENameT"
        Me.ZongENameT.Size = New System.Drawing.Size(40, 21)
        Me.ZongENameT.TabIndex = 16
        '
        'ShuLiangXHT
        '
        Me.ShuLiangXHT.Location = New System.Drawing.Point(477, 93)
        Me.ShuLiangXHT.Name = "ShuLiangXHT"
        Me.ShuLiangXHT.Size = New System.Drawing.Size(53, 21)
        Me.ShuLiangXHT.TabIndex = 17
        '
        'ShuLiangWidthT
        '
        Me.ShuLiangWidthT.Location = New System.Drawing.Point(477, 65)
        Me.ShuLiangWidthT.Name = "ShuLiangWidthT"
        Me.ShuLiangWidthT.Size = New System.Drawing.Size(53, 21)
        Me.ShuLiangWidthT.TabIndex = 17
        '
        'DanJiaName2T
        '
        Me.DanJiaName2T.Location = New System.Drawing.Point(678, 36)
        Me.DanJiaName2T.Name = "DanJiaName2T"
        Me.DanJiaName2T.Size = New System.Drawing.Size(35, 21)
        Me.DanJiaName2T.TabIndex = 18
        '
        'XianMuXH10T
        '
        Me.XianMuXH10T.Location = New System.Drawing.Point(112, 93)
        Me.XianMuXH10T.Name = "XianMuXH10T"
        Me.XianMuXH10T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH10T.TabIndex = 22
        '
        'DanJiaNameT
        '
        Me.DanJiaNameT.Location = New System.Drawing.Point(639, 36)
        Me.DanJiaNameT.Name = "DanJiaNameT"
        Me.DanJiaNameT.Size = New System.Drawing.Size(37, 21)
        Me.DanJiaNameT.TabIndex = 18
        '
        'XianMuWidth10T
        '
        Me.XianMuWidth10T.Location = New System.Drawing.Point(112, 65)
        Me.XianMuWidth10T.Name = "XianMuWidth10T"
        Me.XianMuWidth10T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth10T.TabIndex = 22
        '
        'XianMuXH9T
        '
        Me.XianMuXH9T.Location = New System.Drawing.Point(66, 93)
        Me.XianMuXH9T.Name = "XianMuXH9T"
        Me.XianMuXH9T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH9T.TabIndex = 22
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(822, 17)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "备注"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(728, 17)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 12)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "栏目8"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 96)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 12)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "重排序号："
        Me.title.SetToolTip(Me.Label47, "重排序号(全能版√): 设置 货品表格中 所有栏目 从左到右 排序顺序,输入数字 1 2 3 ... ")
        '
        'Label43TitleV
        '
        Me.Label43TitleV.AutoSize = True
        Me.Label43TitleV.Location = New System.Drawing.Point(776, 17)
        Me.Label43TitleV.Name = "Label43TitleV"
        Me.Label43TitleV.Size = New System.Drawing.Size(29, 12)
        Me.Label43TitleV.TabIndex = 2
        Me.Label43TitleV.Text = "金额"
        '
        'XianMuXH8T
        '
        Me.XianMuXH8T.Location = New System.Drawing.Point(722, 93)
        Me.XianMuXH8T.Name = "XianMuXH8T"
        Me.XianMuXH8T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH8T.TabIndex = 22
        '
        'Label40TitleV
        '
        Me.Label40TitleV.AutoSize = True
        Me.Label40TitleV.Location = New System.Drawing.Point(637, 17)
        Me.Label40TitleV.Name = "Label40TitleV"
        Me.Label40TitleV.Size = New System.Drawing.Size(83, 12)
        Me.Label40TitleV.TabIndex = 2
        Me.Label40TitleV.Text = "价格出货/进货"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(3, 68)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 12)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "宽度(mm)："
        '
        'Label39TitleV
        '
        Me.Label39TitleV.AutoSize = True
        Me.Label39TitleV.Location = New System.Drawing.Point(477, 17)
        Me.Label39TitleV.Name = "Label39TitleV"
        Me.Label39TitleV.Size = New System.Drawing.Size(59, 12)
        Me.Label39TitleV.TabIndex = 2
        Me.Label39TitleV.Text = "数量/重量"
        '
        'XianMuWidth9T
        '
        Me.XianMuWidth9T.Location = New System.Drawing.Point(66, 65)
        Me.XianMuWidth9T.Name = "XianMuWidth9T"
        Me.XianMuWidth9T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth9T.TabIndex = 22
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(542, 17)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(89, 12)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "栏目6　 栏目7 "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 39)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(65, 12)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "显示名称："
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(238, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(233, 12)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "栏目1 　栏目2　 栏目3　 栏目4 　栏目5 "
        '
        'XianMuWidth8T
        '
        Me.XianMuWidth8T.Location = New System.Drawing.Point(722, 65)
        Me.XianMuWidth8T.Name = "XianMuWidth8T"
        Me.XianMuWidth8T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth8T.TabIndex = 22
        '
        'Label41TitleV
        '
        Me.Label41TitleV.AutoSize = True
        Me.Label41TitleV.Location = New System.Drawing.Point(169, 17)
        Me.Label41TitleV.Name = "Label41TitleV"
        Me.Label41TitleV.Size = New System.Drawing.Size(53, 12)
        Me.Label41TitleV.TabIndex = 2
        Me.Label41TitleV.Text = "货品标识"
        '
        'XianMuXH7T
        '
        Me.XianMuXH7T.Location = New System.Drawing.Point(588, 93)
        Me.XianMuXH7T.Name = "XianMuXH7T"
        Me.XianMuXH7T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH7T.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(72, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "前项1 　前项2"
        '
        'ShuLiangNameT
        '
        Me.ShuLiangNameT.Location = New System.Drawing.Point(477, 36)
        Me.ShuLiangNameT.Name = "ShuLiangNameT"
        Me.ShuLiangNameT.Size = New System.Drawing.Size(53, 21)
        Me.ShuLiangNameT.TabIndex = 26
        '
        'XianMuWidth7T
        '
        Me.XianMuWidth7T.Location = New System.Drawing.Point(588, 65)
        Me.XianMuWidth7T.Name = "XianMuWidth7T"
        Me.XianMuWidth7T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth7T.TabIndex = 27
        '
        'XianMuXH6T
        '
        Me.XianMuXH6T.Location = New System.Drawing.Point(541, 93)
        Me.XianMuXH6T.Name = "XianMuXH6T"
        Me.XianMuXH6T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH6T.TabIndex = 23
        '
        'XianMuName10T
        '
        Me.XianMuName10T.Location = New System.Drawing.Point(112, 36)
        Me.XianMuName10T.Name = "XianMuName10T"
        Me.XianMuName10T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName10T.TabIndex = 28
        '
        'XianMuName9T
        '
        Me.XianMuName9T.Location = New System.Drawing.Point(66, 36)
        Me.XianMuName9T.Name = "XianMuName9T"
        Me.XianMuName9T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName9T.TabIndex = 28
        '
        'XianMuXH5T
        '
        Me.XianMuXH5T.Location = New System.Drawing.Point(426, 93)
        Me.XianMuXH5T.Name = "XianMuXH5T"
        Me.XianMuXH5T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH5T.TabIndex = 25
        '
        'XianMuName8T
        '
        Me.XianMuName8T.Location = New System.Drawing.Point(722, 36)
        Me.XianMuName8T.Name = "XianMuName8T"
        Me.XianMuName8T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName8T.TabIndex = 28
        '
        'XianMuWidth6T
        '
        Me.XianMuWidth6T.Location = New System.Drawing.Point(541, 65)
        Me.XianMuWidth6T.Name = "XianMuWidth6T"
        Me.XianMuWidth6T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth6T.TabIndex = 23
        '
        'XianMuXH4T
        '
        Me.XianMuXH4T.Location = New System.Drawing.Point(376, 93)
        Me.XianMuXH4T.Name = "XianMuXH4T"
        Me.XianMuXH4T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH4T.TabIndex = 7
        '
        'XianMuName7T
        '
        Me.XianMuName7T.Location = New System.Drawing.Point(588, 36)
        Me.XianMuName7T.Name = "XianMuName7T"
        Me.XianMuName7T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName7T.TabIndex = 24
        '
        'XianMuWidth5T
        '
        Me.XianMuWidth5T.Location = New System.Drawing.Point(426, 65)
        Me.XianMuWidth5T.Name = "XianMuWidth5T"
        Me.XianMuWidth5T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth5T.TabIndex = 25
        '
        'XianMuXH3T
        '
        Me.XianMuXH3T.Location = New System.Drawing.Point(325, 93)
        Me.XianMuXH3T.Name = "XianMuXH3T"
        Me.XianMuXH3T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH3T.TabIndex = 3
        '
        'XianMuName6T
        '
        Me.XianMuName6T.Location = New System.Drawing.Point(541, 36)
        Me.XianMuName6T.Name = "XianMuName6T"
        Me.XianMuName6T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName6T.TabIndex = 6
        '
        'XianMuWidth4T
        '
        Me.XianMuWidth4T.Location = New System.Drawing.Point(376, 65)
        Me.XianMuWidth4T.Name = "XianMuWidth4T"
        Me.XianMuWidth4T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth4T.TabIndex = 7
        '
        'XianMuXH2T
        '
        Me.XianMuXH2T.Location = New System.Drawing.Point(278, 93)
        Me.XianMuXH2T.Name = "XianMuXH2T"
        Me.XianMuXH2T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH2T.TabIndex = 5
        '
        'XianMuName5T
        '
        Me.XianMuName5T.Location = New System.Drawing.Point(426, 36)
        Me.XianMuName5T.Name = "XianMuName5T"
        Me.XianMuName5T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName5T.TabIndex = 8
        '
        'XianMuWidth3T
        '
        Me.XianMuWidth3T.Location = New System.Drawing.Point(325, 65)
        Me.XianMuWidth3T.Name = "XianMuWidth3T"
        Me.XianMuWidth3T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth3T.TabIndex = 3
        '
        'XianMuXH1T
        '
        Me.XianMuXH1T.Location = New System.Drawing.Point(231, 93)
        Me.XianMuXH1T.Name = "XianMuXH1T"
        Me.XianMuXH1T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuXH1T.TabIndex = 13
        '
        'XianMuName4T
        '
        Me.XianMuName4T.Location = New System.Drawing.Point(376, 36)
        Me.XianMuName4T.Name = "XianMuName4T"
        Me.XianMuName4T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName4T.TabIndex = 4
        '
        'XianMuWidth2T
        '
        Me.XianMuWidth2T.Location = New System.Drawing.Point(278, 65)
        Me.XianMuWidth2T.Name = "XianMuWidth2T"
        Me.XianMuWidth2T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth2T.TabIndex = 5
        '
        'ShowPinXHT
        '
        Me.ShowPinXHT.Location = New System.Drawing.Point(166, 93)
        Me.ShowPinXHT.Name = "ShowPinXHT"
        Me.ShowPinXHT.Size = New System.Drawing.Size(52, 21)
        Me.ShowPinXHT.TabIndex = 15
        '
        'XianMuName3T
        '
        Me.XianMuName3T.Location = New System.Drawing.Point(325, 36)
        Me.XianMuName3T.Name = "XianMuName3T"
        Me.XianMuName3T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName3T.TabIndex = 9
        '
        'XianMuWidth1T
        '
        Me.XianMuWidth1T.Location = New System.Drawing.Point(231, 65)
        Me.XianMuWidth1T.Name = "XianMuWidth1T"
        Me.XianMuWidth1T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuWidth1T.TabIndex = 13
        '
        'XianMuName2T
        '
        Me.XianMuName2T.Location = New System.Drawing.Point(278, 36)
        Me.XianMuName2T.Name = "XianMuName2T"
        Me.XianMuName2T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName2T.TabIndex = 14
        '
        'ShowPinWidthT
        '
        Me.ShowPinWidthT.Location = New System.Drawing.Point(166, 65)
        Me.ShowPinWidthT.Name = "ShowPinWidthT"
        Me.ShowPinWidthT.Size = New System.Drawing.Size(52, 21)
        Me.ShowPinWidthT.TabIndex = 15
        '
        'XianMuName1T
        '
        Me.XianMuName1T.Location = New System.Drawing.Point(231, 36)
        Me.XianMuName1T.Name = "XianMuName1T"
        Me.XianMuName1T.Size = New System.Drawing.Size(41, 21)
        Me.XianMuName1T.TabIndex = 10
        '
        'ShowPinNameT
        '
        Me.ShowPinNameT.Location = New System.Drawing.Point(166, 36)
        Me.ShowPinNameT.Name = "ShowPinNameT"
        Me.ShowPinNameT.Size = New System.Drawing.Size(52, 21)
        Me.ShowPinNameT.TabIndex = 11
        '
        'TiaoMaSetNameT
        '
        Me.TiaoMaSetNameT.FormattingEnabled = True
        Me.TiaoMaSetNameT.Items.AddRange(New Object() {"默认条码"})
        Me.TiaoMaSetNameT.Location = New System.Drawing.Point(728, 233)
        Me.TiaoMaSetNameT.Name = "TiaoMaSetNameT"
        Me.TiaoMaSetNameT.Size = New System.Drawing.Size(99, 20)
        Me.TiaoMaSetNameT.TabIndex = 104
        '
        'BorderStyleT
        '
        Me.BorderStyleT.FormattingEnabled = True
        Me.BorderStyleT.Items.AddRange(New Object() {"实线", "粗线", "虚线", "无线"})
        Me.BorderStyleT.Location = New System.Drawing.Point(237, 233)
        Me.BorderStyleT.Name = "BorderStyleT"
        Me.BorderStyleT.Size = New System.Drawing.Size(70, 20)
        Me.BorderStyleT.TabIndex = 104
        '
        'showNullTRT
        '
        Me.showNullTRT.AutoSize = True
        Me.showNullTRT.Location = New System.Drawing.Point(12, 208)
        Me.showNullTRT.Name = "showNullTRT"
        Me.showNullTRT.Size = New System.Drawing.Size(120, 16)
        Me.showNullTRT.TabIndex = 2
        Me.showNullTRT.Text = "打印不显示空白行"
        Me.showNullTRT.UseVisualStyleBackColor = True
        '
        'XiaoShuWS2T
        '
        Me.XiaoShuWS2T.Location = New System.Drawing.Point(534, 233)
        Me.XiaoShuWS2T.Name = "XiaoShuWS2T"
        Me.XiaoShuWS2T.Size = New System.Drawing.Size(27, 21)
        Me.XiaoShuWS2T.TabIndex = 1
        '
        'DanHangShuRuKuT
        '
        Me.DanHangShuRuKuT.Location = New System.Drawing.Point(409, 233)
        Me.DanHangShuRuKuT.Name = "DanHangShuRuKuT"
        Me.DanHangShuRuKuT.Size = New System.Drawing.Size(27, 21)
        Me.DanHangShuRuKuT.TabIndex = 1
        '
        'XiaoShuWST
        '
        Me.XiaoShuWST.Location = New System.Drawing.Point(534, 204)
        Me.XiaoShuWST.Name = "XiaoShuWST"
        Me.XiaoShuWST.Size = New System.Drawing.Size(27, 21)
        Me.XiaoShuWST.TabIndex = 1
        '
        'DanHangShuT
        '
        Me.DanHangShuT.Location = New System.Drawing.Point(409, 204)
        Me.DanHangShuT.Name = "DanHangShuT"
        Me.DanHangShuT.Size = New System.Drawing.Size(27, 21)
        Me.DanHangShuT.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(728, 210)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(101, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "指定条码功能栏目"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(463, 210)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 36)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "金额小数位" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数量小数位"
        '
        'NeiRongTRHeightT
        '
        Me.NeiRongTRHeightT.Location = New System.Drawing.Point(238, 202)
        Me.NeiRongTRHeightT.Name = "NeiRongTRHeightT"
        Me.NeiRongTRHeightT.Size = New System.Drawing.Size(68, 21)
        Me.NeiRongTRHeightT.TabIndex = 1
        '
        'HeJiTRT
        '
        Me.HeJiTRT.Location = New System.Drawing.Point(75, 154)
        Me.HeJiTRT.Name = "HeJiTRT"
        Me.HeJiTRT.Size = New System.Drawing.Size(798, 21)
        Me.HeJiTRT.TabIndex = 1
        Me.title.SetToolTip(Me.HeJiTRT, "可使用 合计行 标签 ，双击 恢复默认格式")
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 157)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 12)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "合计行设置"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(172, 237)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(233, 12)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "表格边框 　    　    　     进货单行数"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(172, 207)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(233, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "表格行高　　　　     　     出货单行数"
        '
        'DanXvHaoShowT
        '
        Me.DanXvHaoShowT.AutoSize = True
        Me.DanXvHaoShowT.Location = New System.Drawing.Point(670, 489)
        Me.DanXvHaoShowT.Name = "DanXvHaoShowT"
        Me.DanXvHaoShowT.Size = New System.Drawing.Size(192, 16)
        Me.DanXvHaoShowT.TabIndex = 2
        Me.DanXvHaoShowT.Text = "显示货单每行排序号(企业版√)"
        Me.DanXvHaoShowT.UseVisualStyleBackColor = True
        Me.DanXvHaoShowT.Visible = False
        '
        'DateHuaDanHaoT
        '
        Me.DateHuaDanHaoT.AutoSize = True
        Me.DateHuaDanHaoT.Location = New System.Drawing.Point(598, 46)
        Me.DateHuaDanHaoT.Name = "DateHuaDanHaoT"
        Me.DateHuaDanHaoT.Size = New System.Drawing.Size(234, 16)
        Me.DateHuaDanHaoT.TabIndex = 2
        Me.DateHuaDanHaoT.Text = "单号№：流水号 或打勾启用日期货单号"
        Me.DateHuaDanHaoT.UseVisualStyleBackColor = True
        '
        'ShowDanTypeText3T
        '
        Me.ShowDanTypeText3T.Location = New System.Drawing.Point(9, 541)
        Me.ShowDanTypeText3T.Name = "ShowDanTypeText3T"
        Me.ShowDanTypeText3T.Size = New System.Drawing.Size(568, 21)
        Me.ShowDanTypeText3T.TabIndex = 1
        '
        'ShowDanTypeText2T
        '
        Me.ShowDanTypeText2T.Location = New System.Drawing.Point(10, 104)
        Me.ShowDanTypeText2T.Name = "ShowDanTypeText2T"
        Me.ShowDanTypeText2T.Size = New System.Drawing.Size(568, 21)
        Me.ShowDanTypeText2T.TabIndex = 1
        '
        'ShowDanTypeTextT
        '
        Me.ShowDanTypeTextT.Location = New System.Drawing.Point(9, 514)
        Me.ShowDanTypeTextT.Name = "ShowDanTypeTextT"
        Me.ShowDanTypeTextT.Size = New System.Drawing.Size(568, 21)
        Me.ShowDanTypeTextT.TabIndex = 1
        Me.title.SetToolTip(Me.ShowDanTypeTextT, "双击 恢复默认格式")
        '
        'showTextUP2T
        '
        Me.showTextUP2T.Location = New System.Drawing.Point(10, 77)
        Me.showTextUP2T.Name = "showTextUP2T"
        Me.showTextUP2T.Size = New System.Drawing.Size(568, 21)
        Me.showTextUP2T.TabIndex = 1
        Me.title.SetToolTip(Me.showTextUP2T, "双击 恢复默认格式")
        '
        'showTextDown1T
        '
        Me.showTextDown1T.Location = New System.Drawing.Point(9, 486)
        Me.showTextDown1T.Name = "showTextDown1T"
        Me.showTextDown1T.Size = New System.Drawing.Size(568, 21)
        Me.showTextDown1T.TabIndex = 1
        Me.title.SetToolTip(Me.showTextDown1T, "双击 恢复默认格式")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(596, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "日期：2000年01月01日"
        '
        'showTextUP1T
        '
        Me.showTextUP1T.Location = New System.Drawing.Point(10, 50)
        Me.showTextUP1T.Name = "showTextUP1T"
        Me.showTextUP1T.Size = New System.Drawing.Size(568, 21)
        Me.showTextUP1T.TabIndex = 1
        Me.title.SetToolTip(Me.showTextUP1T, "双击 恢复默认格式")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(900, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 234)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "表格右文字 空隐藏，显示时竖的文字"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 464)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(257, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "表格下文字(空隐藏，可使用带数据内容的标签)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(389, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "表格上文字(空隐藏，可使用带数据内容的标签 ,具体查看【标签说明】)"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(935, 729)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "【进货单】"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.DanTitleStrRuKuT)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Location = New System.Drawing.Point(18, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(901, 629)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PrintPageHeight2T)
        Me.GroupBox6.Controls.Add(Me.PrintPageWidth2T)
        Me.GroupBox6.Controls.Add(Me.GroupBox5)
        Me.GroupBox6.Controls.Add(Me.KeFuTelRuKuT)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Controls.Add(Me.songHuaRenRuKuT)
        Me.GroupBox6.Controls.Add(Me.zhiDanRuKuT)
        Me.GroupBox6.Controls.Add(Me.souHuaRenTitleRuKuT)
        Me.GroupBox6.Controls.Add(Me.souHuaDiZiTitleRuKuT)
        Me.GroupBox6.Controls.Add(Me.souHuaDanWeiTitleRuKuT)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 55)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(854, 556)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        '
        'PrintPageHeight2T
        '
        Me.PrintPageHeight2T.Location = New System.Drawing.Point(777, 21)
        Me.PrintPageHeight2T.Name = "PrintPageHeight2T"
        Me.PrintPageHeight2T.Size = New System.Drawing.Size(27, 21)
        Me.PrintPageHeight2T.TabIndex = 39
        Me.PrintPageHeight2T.Visible = False
        '
        'PrintPageWidth2T
        '
        Me.PrintPageWidth2T.Location = New System.Drawing.Point(673, 21)
        Me.PrintPageWidth2T.Name = "PrintPageWidth2T"
        Me.PrintPageWidth2T.Size = New System.Drawing.Size(27, 21)
        Me.PrintPageWidth2T.TabIndex = 38
        Me.PrintPageWidth2T.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.XiaoShouBeiShuT)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.ShowDanTypeText2RuKuT)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.ShowDanRightText2RuKuT)
        Me.GroupBox5.Controls.Add(Me.showTextRuKuUP1T)
        Me.GroupBox5.Controls.Add(Me.ShowDanTypeText3RuKuT)
        Me.GroupBox5.Controls.Add(Me.showTextRuKuDown1T)
        Me.GroupBox5.Controls.Add(Me.ShowDanTypeTextRuKuT)
        Me.GroupBox5.Controls.Add(Me.showTextRuKuUP2T)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 201)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(675, 344)
        Me.GroupBox5.TabIndex = 37
        Me.GroupBox5.TabStop = False
        '
        'XiaoShouBeiShuT
        '
        Me.XiaoShouBeiShuT.Location = New System.Drawing.Point(474, 216)
        Me.XiaoShouBeiShuT.Name = "XiaoShouBeiShuT"
        Me.XiaoShouBeiShuT.Size = New System.Drawing.Size(27, 21)
        Me.XiaoShouBeiShuT.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(22, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(257, 12)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "表格上文字(空隐藏，可使用带数据内容的标签)"
        '
        'ShowDanTypeText2RuKuT
        '
        Me.ShowDanTypeText2RuKuT.Location = New System.Drawing.Point(23, 108)
        Me.ShowDanTypeText2RuKuT.Name = "ShowDanTypeText2RuKuT"
        Me.ShowDanTypeText2RuKuT.Size = New System.Drawing.Size(557, 21)
        Me.ShowDanTypeText2RuKuT.TabIndex = 36
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(391, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "默认售价倍数"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(23, 229)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(257, 12)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "表格下文字(空隐藏，可使用带数据内容的标签)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label23.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.Location = New System.Drawing.Point(25, 145)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(567, 56)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "货品 表格 栏目 明细"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(610, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 300)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "表格右文字 空隐藏，显示时竖的文字"
        '
        'ShowDanRightText2RuKuT
        '
        Me.ShowDanRightText2RuKuT.Location = New System.Drawing.Point(632, 19)
        Me.ShowDanRightText2RuKuT.Multiline = True
        Me.ShowDanRightText2RuKuT.Name = "ShowDanRightText2RuKuT"
        Me.ShowDanRightText2RuKuT.Size = New System.Drawing.Size(20, 308)
        Me.ShowDanRightText2RuKuT.TabIndex = 34
        '
        'showTextRuKuUP1T
        '
        Me.showTextRuKuUP1T.Location = New System.Drawing.Point(23, 54)
        Me.showTextRuKuUP1T.Name = "showTextRuKuUP1T"
        Me.showTextRuKuUP1T.Size = New System.Drawing.Size(556, 21)
        Me.showTextRuKuUP1T.TabIndex = 29
        '
        'ShowDanTypeText3RuKuT
        '
        Me.ShowDanTypeText3RuKuT.Location = New System.Drawing.Point(23, 306)
        Me.ShowDanTypeText3RuKuT.Name = "ShowDanTypeText3RuKuT"
        Me.ShowDanTypeText3RuKuT.Size = New System.Drawing.Size(556, 21)
        Me.ShowDanTypeText3RuKuT.TabIndex = 31
        '
        'showTextRuKuDown1T
        '
        Me.showTextRuKuDown1T.Location = New System.Drawing.Point(23, 252)
        Me.showTextRuKuDown1T.Name = "showTextRuKuDown1T"
        Me.showTextRuKuDown1T.Size = New System.Drawing.Size(556, 21)
        Me.showTextRuKuDown1T.TabIndex = 28
        '
        'ShowDanTypeTextRuKuT
        '
        Me.ShowDanTypeTextRuKuT.Location = New System.Drawing.Point(23, 279)
        Me.ShowDanTypeTextRuKuT.Name = "ShowDanTypeTextRuKuT"
        Me.ShowDanTypeTextRuKuT.Size = New System.Drawing.Size(556, 21)
        Me.ShowDanTypeTextRuKuT.TabIndex = 33
        '
        'showTextRuKuUP2T
        '
        Me.showTextRuKuUP2T.Location = New System.Drawing.Point(23, 81)
        Me.showTextRuKuUP2T.Name = "showTextRuKuUP2T"
        Me.showTextRuKuUP2T.Size = New System.Drawing.Size(556, 21)
        Me.showTextRuKuUP2T.TabIndex = 32
        '
        'KeFuTelRuKuT
        '
        Me.KeFuTelRuKuT.Location = New System.Drawing.Point(258, 170)
        Me.KeFuTelRuKuT.Name = "KeFuTelRuKuT"
        Me.KeFuTelRuKuT.Size = New System.Drawing.Size(425, 21)
        Me.KeFuTelRuKuT.TabIndex = 14
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(568, 30)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(263, 12)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "入货打印纸张 宽度      毫米　 高度     毫米"
        Me.Label28.Visible = False
        '
        'songHuaRenRuKuT
        '
        Me.songHuaRenRuKuT.Location = New System.Drawing.Point(258, 146)
        Me.songHuaRenRuKuT.Name = "songHuaRenRuKuT"
        Me.songHuaRenRuKuT.Size = New System.Drawing.Size(425, 21)
        Me.songHuaRenRuKuT.TabIndex = 13
        '
        'zhiDanRuKuT
        '
        Me.zhiDanRuKuT.Location = New System.Drawing.Point(258, 119)
        Me.zhiDanRuKuT.Name = "zhiDanRuKuT"
        Me.zhiDanRuKuT.Size = New System.Drawing.Size(425, 21)
        Me.zhiDanRuKuT.TabIndex = 12
        '
        'souHuaRenTitleRuKuT
        '
        Me.souHuaRenTitleRuKuT.Location = New System.Drawing.Point(549, 63)
        Me.souHuaRenTitleRuKuT.Name = "souHuaRenTitleRuKuT"
        Me.souHuaRenTitleRuKuT.Size = New System.Drawing.Size(124, 21)
        Me.souHuaRenTitleRuKuT.TabIndex = 8
        '
        'souHuaDiZiTitleRuKuT
        '
        Me.souHuaDiZiTitleRuKuT.Location = New System.Drawing.Point(333, 63)
        Me.souHuaDiZiTitleRuKuT.Name = "souHuaDiZiTitleRuKuT"
        Me.souHuaDiZiTitleRuKuT.Size = New System.Drawing.Size(79, 21)
        Me.souHuaDiZiTitleRuKuT.TabIndex = 7
        '
        'souHuaDanWeiTitleRuKuT
        '
        Me.souHuaDanWeiTitleRuKuT.Location = New System.Drawing.Point(193, 63)
        Me.souHuaDanWeiTitleRuKuT.Name = "souHuaDanWeiTitleRuKuT"
        Me.souHuaDanWeiTitleRuKuT.Size = New System.Drawing.Size(79, 21)
        Me.souHuaDanWeiTitleRuKuT.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(677, 156)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'DanTitleStrRuKuT
        '
        Me.DanTitleStrRuKuT.Location = New System.Drawing.Point(555, 28)
        Me.DanTitleStrRuKuT.Name = "DanTitleStrRuKuT"
        Me.DanTitleStrRuKuT.Size = New System.Drawing.Size(196, 21)
        Me.DanTitleStrRuKuT.TabIndex = 2
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(181, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(353, 12)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "公司名称                                  同一行 后面 文字"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage3.Size = New System.Drawing.Size(935, 729)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "【计算公式】"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.ShuLiangJST)
        Me.GroupBox3.Controls.Add(Me.TableStyle88)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.DanWeiJiShuT)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.TableStyle5)
        Me.GroupBox3.Controls.Add(Me.TableStyle2)
        Me.GroupBox3.Controls.Add(Me.TableStyle8)
        Me.GroupBox3.Controls.Add(Me.TableStyle7)
        Me.GroupBox3.Controls.Add(Me.TableStyle3)
        Me.GroupBox3.Controls.Add(Me.TableStyle62)
        Me.GroupBox3.Controls.Add(Me.TableStyle6)
        Me.GroupBox3.Controls.Add(Me.TableStyle4)
        Me.GroupBox3.Controls.Add(Me.TableStyle1)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(922, 700)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "货单运算计算公式(如需修改计算公式请联系软件服务商)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label40.Location = New System.Drawing.Point(809, 662)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(95, 17)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "( 加+ 减 - 乘 * )"
        '
        'ShuLiangJST
        '
        Me.ShuLiangJST.Location = New System.Drawing.Point(257, 661)
        Me.ShuLiangJST.Name = "ShuLiangJST"
        Me.ShuLiangJST.Size = New System.Drawing.Size(546, 21)
        Me.ShuLiangJST.TabIndex = 19
        Me.title.SetToolTip(Me.ShuLiangJST, "如   栏目2 * 栏目3")
        '
        'TableStyle88
        '
        Me.TableStyle88.AutoSize = True
        Me.TableStyle88.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle88.Location = New System.Drawing.Point(25, 662)
        Me.TableStyle88.Name = "TableStyle88"
        Me.TableStyle88.Size = New System.Drawing.Size(245, 16)
        Me.TableStyle88.TabIndex = 2
        Me.TableStyle88.TabStop = True
        Me.TableStyle88.Text = "自定公式88 (全能版√)　每行数量　=　 "
        Me.TableStyle88.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(26, 196)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(563, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "再加计算　　金额 = 单价 x 数量 + 加工费(项目8)　　　只须将""货品项目8""名称" & _
            "填上含""加""字就会启用"
        '
        'DanWeiJiShuT
        '
        Me.DanWeiJiShuT.Location = New System.Drawing.Point(126, 117)
        Me.DanWeiJiShuT.Name = "DanWeiJiShuT"
        Me.DanWeiJiShuT.Size = New System.Drawing.Size(87, 21)
        Me.DanWeiJiShuT.TabIndex = 19
        Me.title.SetToolTip(Me.DanWeiJiShuT, "数量单位换算 除以 此数，如平方毫米换算平方米，输入 1000000 ，单位变小则输入小数如0.001")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(695, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "数量单位换算除数　 　　　　　  ( 用于 公式1 以外，" & _
            "如平方毫米换算平方米，输入 1000000 ，单位变小则输入小数如 0.001 )"
        '
        'TableStyle5
        '
        Me.TableStyle5.AutoSize = True
        Me.TableStyle5.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle5.Location = New System.Drawing.Point(26, 616)
        Me.TableStyle5.Name = "TableStyle5"
        Me.TableStyle5.Size = New System.Drawing.Size(785, 16)
        Me.TableStyle5.TabIndex = 2
        Me.TableStyle5.TabStop = True
        Me.TableStyle5.Text = "公式5 计算　立方数 = 长(项目2) x 宽(项目3) x 高(项目4) x 根数(项目5)　　" & _
            "金额 = 立方单价 x 立方数　（４数 相乘 得总数 再乘单价）"
        Me.TableStyle5.UseVisualStyleBackColor = True
        '
        'TableStyle2
        '
        Me.TableStyle2.AutoSize = True
        Me.TableStyle2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle2.Location = New System.Drawing.Point(26, 553)
        Me.TableStyle2.Name = "TableStyle2"
        Me.TableStyle2.Size = New System.Drawing.Size(737, 40)
        Me.TableStyle2.TabIndex = 2
        Me.TableStyle2.TabStop = True
        Me.TableStyle2.Text = "公式2 计算　面积数 = 长(项目2) x 宽(项目1)　　总体积(项目5) = 体积(项目4) x 箱数(项目1)　　　　金额 = 平方单价 x 面积数" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "　　　　　　总数量 = 包装(项目2) x 箱数(项目1)　　总体积(项目5) = 体积(项目4) x 箱数(项目1)　　金额 = 单价 x 总数量"
        Me.TableStyle2.UseVisualStyleBackColor = True
        '
        'TableStyle8
        '
        Me.TableStyle8.AutoSize = True
        Me.TableStyle8.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle8.Location = New System.Drawing.Point(26, 492)
        Me.TableStyle8.Name = "TableStyle8"
        Me.TableStyle8.Size = New System.Drawing.Size(749, 40)
        Me.TableStyle8.TabIndex = 2
        Me.TableStyle8.TabStop = True
        Me.TableStyle8.Text = "公式8 计算　体积数 = 长(项目3) x 宽(项目4) x 高(项目5)　　　　　　金额 = 立方单价 x 体积数　（３数 相乘 得总数 再乘单价）" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "　　　　　　总数量 = 根重量(项目3) x 根数(项目4) x 箱数(项目5)　　金额 = 单价 x 总数量"
        Me.TableStyle8.UseVisualStyleBackColor = True
        '
        'TableStyle7
        '
        Me.TableStyle7.AutoSize = True
        Me.TableStyle7.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle7.Location = New System.Drawing.Point(26, 433)
        Me.TableStyle7.Name = "TableStyle7"
        Me.TableStyle7.Size = New System.Drawing.Size(749, 40)
        Me.TableStyle7.TabIndex = 2
        Me.TableStyle7.TabStop = True
        Me.TableStyle7.Text = "公式7 计算　体积数 = 长(项目2) x 宽(项目3) x 高(项目4)　　　　　　金额 = 立方单价 x 体积数　（３数 相乘 得总数 再乘单价）" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "　　　　　　总数量 = 根重量(项目2) x 根数(项目3) x 箱数(项目4)　　金额 = 单价 x 总数量"
        Me.TableStyle7.UseVisualStyleBackColor = True
        '
        'TableStyle3
        '
        Me.TableStyle3.AutoSize = True
        Me.TableStyle3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle3.Location = New System.Drawing.Point(26, 374)
        Me.TableStyle3.Name = "TableStyle3"
        Me.TableStyle3.Size = New System.Drawing.Size(749, 40)
        Me.TableStyle3.TabIndex = 2
        Me.TableStyle3.TabStop = True
        Me.TableStyle3.Text = "公式3 计算　体积数 = 长(项目1) x 宽(项目2) x 高(项目3)　　　　　　金额 = 立方单价 x 体积数　（３数 相乘 得总数 再乘单价）" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "　　　　　　总数量 = 根重量(项目1) x 根数(项目2) x 箱数(项目3)　　金额 = 单价 x 总数量"
        Me.TableStyle3.UseVisualStyleBackColor = True
        '
        'TableStyle62
        '
        Me.TableStyle62.AutoSize = True
        Me.TableStyle62.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle62.Location = New System.Drawing.Point(26, 338)
        Me.TableStyle62.Name = "TableStyle62"
        Me.TableStyle62.Size = New System.Drawing.Size(707, 16)
        Me.TableStyle62.TabIndex = 2
        Me.TableStyle62.TabStop = True
        Me.TableStyle62.Text = "公式62 计算　净重总数 = 毛重(项目3) - 皮重(项目4)　　　　　　" & _
            "金额 = 单价 x 净重总数　（２数 相减 得总数 再乘单价）"
        Me.TableStyle62.UseVisualStyleBackColor = True
        '
        'TableStyle6
        '
        Me.TableStyle6.AutoSize = True
        Me.TableStyle6.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle6.Location = New System.Drawing.Point(26, 282)
        Me.TableStyle6.Name = "TableStyle6"
        Me.TableStyle6.Size = New System.Drawing.Size(677, 40)
        Me.TableStyle6.TabIndex = 2
        Me.TableStyle6.TabStop = True
        Me.TableStyle6.Text = "公式6 计算　面积数 = 长(项目3) x 宽(项目4)　　　　　　金额 = 平方单价 x 面积数　（２数 相乘 得总数 再乘单价）" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "　　　　　　总数量 = 件数(项目3) x 每件数量(项目4)　　金额 = 单价 x 总数量"
        Me.TableStyle6.UseVisualStyleBackColor = True
        '
        'TableStyle4
        '
        Me.TableStyle4.AutoSize = True
        Me.TableStyle4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle4.Location = New System.Drawing.Point(26, 229)
        Me.TableStyle4.Name = "TableStyle4"
        Me.TableStyle4.Size = New System.Drawing.Size(677, 40)
        Me.TableStyle4.TabIndex = 2
        Me.TableStyle4.TabStop = True
        Me.TableStyle4.Text = "公式4 计算　面积数 = 长(项目2) x 宽(项目3)　　　　　　金额 = 平方单价 x 面积数　（２数 相乘 得总数 再乘单价）" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "　　　　　　总数量 = 件数(项目2) x 每件数量(项目3)　　金额 = 单价 x 总数量"
        Me.TableStyle4.UseVisualStyleBackColor = True
        '
        'TableStyle1
        '
        Me.TableStyle1.AutoSize = True
        Me.TableStyle1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TableStyle1.Location = New System.Drawing.Point(26, 86)
        Me.TableStyle1.Name = "TableStyle1"
        Me.TableStyle1.Size = New System.Drawing.Size(203, 16)
        Me.TableStyle1.TabIndex = 1
        Me.TableStyle1.TabStop = True
        Me.TableStyle1.Text = "默认 公式1　金额 = 单价 x 数量"
        Me.TableStyle1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(26, 150)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(653, 36)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "折扣计算　　金额 = 单价 x 数量 x 折扣(项目8) / 10　" & _
            " 折扣默认为10，即不打折扣； 如打9折，输入9　　95折，输入9.5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　　　　只须将设置中""货品项目8" & _
            """填上含""折""字的名称就会启用。"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(23, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(845, 36)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "普通数量计算用默认公式1【 如：日用品|食品|药业|五金|配件|商店 】　按重量【 如：机械部" & _
            "件 】可用公式【 3、7、8、62 】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "按面积【 如：广告|印刷|玻璃|铝合金|通风设备|" & _
            "暖通设备|空调配件 】可用公式【 4、6、62 】　按体积【 如：木材|建材 】可用公式【 2、3、5、7、8 " & _
            "】"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 17)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape12, Me.LineShape11, Me.LineShape10, Me.LineShape9, Me.LineShape8, Me.LineShape7, Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3})
        Me.ShapeContainer2.Size = New System.Drawing.Size(916, 680)
        Me.ShapeContainer2.TabIndex = 3
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape12
        '
        Me.LineShape12.BorderColor = System.Drawing.Color.Blue
        Me.LineShape12.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape12.Name = "LineShape3"
        Me.LineShape12.X1 = 14
        Me.LineShape12.X2 = 900
        Me.LineShape12.Y1 = 587
        Me.LineShape12.Y2 = 587
        '
        'LineShape11
        '
        Me.LineShape11.BorderColor = System.Drawing.Color.Blue
        Me.LineShape11.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape11.Name = "LineShape3"
        Me.LineShape11.X1 = 14
        Me.LineShape11.X2 = 900
        Me.LineShape11.Y1 = 525
        Me.LineShape11.Y2 = 525
        '
        'LineShape10
        '
        Me.LineShape10.BorderColor = System.Drawing.Color.Blue
        Me.LineShape10.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape10.Name = "LineShape3"
        Me.LineShape10.X1 = 14
        Me.LineShape10.X2 = 900
        Me.LineShape10.Y1 = 465
        Me.LineShape10.Y2 = 465
        '
        'LineShape9
        '
        Me.LineShape9.BorderColor = System.Drawing.Color.Blue
        Me.LineShape9.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape9.Name = "LineShape3"
        Me.LineShape9.X1 = 14
        Me.LineShape9.X2 = 900
        Me.LineShape9.Y1 = 405
        Me.LineShape9.Y2 = 405
        '
        'LineShape8
        '
        Me.LineShape8.BorderColor = System.Drawing.Color.Blue
        Me.LineShape8.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape8.Name = "LineShape3"
        Me.LineShape8.X1 = 14
        Me.LineShape8.X2 = 900
        Me.LineShape8.Y1 = 347
        Me.LineShape8.Y2 = 347
        '
        'LineShape7
        '
        Me.LineShape7.BorderColor = System.Drawing.Color.Blue
        Me.LineShape7.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape7.Name = "LineShape3"
        Me.LineShape7.X1 = 14
        Me.LineShape7.X2 = 900
        Me.LineShape7.Y1 = 311
        Me.LineShape7.Y2 = 311
        '
        'LineShape6
        '
        Me.LineShape6.BorderColor = System.Drawing.Color.Blue
        Me.LineShape6.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape6.Name = "LineShape3"
        Me.LineShape6.X1 = 14
        Me.LineShape6.X2 = 900
        Me.LineShape6.Y1 = 92
        Me.LineShape6.Y2 = 92
        '
        'LineShape5
        '
        Me.LineShape5.BorderColor = System.Drawing.Color.Blue
        Me.LineShape5.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape5.Name = "LineShape3"
        Me.LineShape5.X1 = 14
        Me.LineShape5.X2 = 900
        Me.LineShape5.Y1 = 258
        Me.LineShape5.Y2 = 258
        '
        'LineShape4
        '
        Me.LineShape4.BorderColor = System.Drawing.Color.Blue
        Me.LineShape4.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape4.Name = "LineShape3"
        Me.LineShape4.X1 = 14
        Me.LineShape4.X2 = 900
        Me.LineShape4.Y1 = 202
        Me.LineShape4.Y2 = 202
        '
        'LineShape3
        '
        Me.LineShape3.BorderColor = System.Drawing.Color.Blue
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 12
        Me.LineShape3.X2 = 898
        Me.LineShape3.Y1 = 625
        Me.LineShape3.Y2 = 625
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.box1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage5.Size = New System.Drawing.Size(935, 729)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "【密码登录】"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'box1
        '
        Me.box1.BackColor = System.Drawing.Color.White
        Me.box1.Controls.Add(Me.showloginYEST)
        Me.box1.Controls.Add(Me.pwdnewT)
        Me.box1.Controls.Add(Me.unabcdV)
        Me.box1.Controls.Add(Me.Label16)
        Me.box1.Controls.Add(Me.Label15)
        Me.box1.Location = New System.Drawing.Point(31, 28)
        Me.box1.Name = "box1"
        Me.box1.Size = New System.Drawing.Size(281, 190)
        Me.box1.TabIndex = 18
        Me.box1.TabStop = False
        Me.box1.Text = "登录验证 修改密码"
        '
        'showloginYEST
        '
        Me.showloginYEST.AutoSize = True
        Me.showloginYEST.Location = New System.Drawing.Point(18, 31)
        Me.showloginYEST.Name = "showloginYEST"
        Me.showloginYEST.Size = New System.Drawing.Size(126, 16)
        Me.showloginYEST.TabIndex = 16
        Me.showloginYEST.Text = "启用密码 登录验证"
        Me.showloginYEST.UseVisualStyleBackColor = True
        '
        'pwdnewT
        '
        Me.pwdnewT.Location = New System.Drawing.Point(82, 87)
        Me.pwdnewT.Name = "pwdnewT"
        Me.pwdnewT.Size = New System.Drawing.Size(104, 21)
        Me.pwdnewT.TabIndex = 0
        '
        'unabcdV
        '
        Me.unabcdV.AutoSize = True
        Me.unabcdV.Location = New System.Drawing.Point(81, 59)
        Me.unabcdV.Name = "unabcdV"
        Me.unabcdV.Size = New System.Drawing.Size(41, 12)
        Me.unabcdV.TabIndex = 3
        Me.unabcdV.Text = "用户名"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "当前用户名"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 12)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = " 输入新密码"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.helpBox)
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Controls.Add(Me.GroupBox9)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage6.Size = New System.Drawing.Size(935, 729)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "【标签说明 设置说明】"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'helpBox
        '
        Me.helpBox.Controls.Add(Me.Label41)
        Me.helpBox.Location = New System.Drawing.Point(687, 19)
        Me.helpBox.Name = "helpBox"
        Me.helpBox.Size = New System.Drawing.Size(190, 556)
        Me.helpBox.TabIndex = 355
        Me.helpBox.TabStop = False
        Me.helpBox.Text = " 出货单 进货单 页面"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label41.Location = New System.Drawing.Point(5, 17)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(178, 510)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = resources.GetString("Label41.Text")
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label13)
        Me.GroupBox13.Location = New System.Drawing.Point(17, 19)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(639, 247)
        Me.GroupBox13.TabIndex = 19
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "设置说明"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(575, 180)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.GroupBox14)
        Me.GroupBox9.Controls.Add(Me.GroupBox12)
        Me.GroupBox9.Controls.Add(Me.GroupBox11)
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Location = New System.Drawing.Point(17, 290)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(639, 394)
        Me.GroupBox9.TabIndex = 18
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "说明： 数据 标签 格式：【＃标签名称】　输入法按钮 【 .,中文标点 + ●全角 】"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.TextBox1)
        Me.GroupBox14.Location = New System.Drawing.Point(12, 294)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(609, 76)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "④ 位置标签："
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox1.Location = New System.Drawing.Point(6, 20)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(589, 47)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "下划线""__〓─＝≈""或小点号"".""或输入法全角●的空格""　""隔开" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "特" & _
            "殊符号：№ ￥ ㎡ m3 ℃ ※ ★ ☆ ‰ ◎ ①②③④⑤"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TextBox4)
        Me.GroupBox12.Location = New System.Drawing.Point(12, 234)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(609, 47)
        Me.GroupBox12.TabIndex = 3
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "③ 样式标签："
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox4.Location = New System.Drawing.Point(6, 20)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(589, 21)
        Me.TextBox4.TabIndex = 2
        Me.TextBox4.Text = "【＃粗体开始】 【＃粗体结束】        如： 【＃粗体开始】粗体文字【" & _
            "＃粗体结束】"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TextBox5)
        Me.GroupBox11.Location = New System.Drawing.Point(12, 137)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(609, 75)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "② 合计行标签："
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox5.Location = New System.Drawing.Point(6, 20)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(589, 46)
        Me.TextBox5.TabIndex = 2
        Me.TextBox5.Text = "【＃合计数量】 【＃合计栏目1-5】 【＃金额字开始】 【＃合计金额】 【＃金" & _
            "额大写】 【＃金额字结束】 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "【＃粗体开始】 【＃粗体结束】 "
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox3)
        Me.GroupBox10.Location = New System.Drawing.Point(12, 31)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(609, 97)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "① 数据标签："
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox3.Location = New System.Drawing.Point(7, 20)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(588, 67)
        Me.TextBox3.TabIndex = 2
        Me.TextBox3.Text = "【＃收货名称】 【＃收货地址】 【＃收货人】 【＃收货人电话】 【＃送货人" & _
            "】 【＃制单】 【＃客服】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "【＃金额字开始】 【＃已付款】 【＃现总欠】 【＃" & _
            "金额字结束】 【＃自定编号】 【＃日期时间】 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "【＃上次还款】 【＃上" & _
            "次结欠】 【＃本单欠款】 【＃结合本单欠】 【＃现总欠】"
        '
        'LoadSeBox
        '
        Me.LoadSeBox.FormattingEnabled = True
        Me.LoadSeBox.Items.AddRange(New Object() {"格式1", "格式2", "格式3"})
        Me.LoadSeBox.Location = New System.Drawing.Point(10, 44)
        Me.LoadSeBox.Name = "LoadSeBox"
        Me.LoadSeBox.Size = New System.Drawing.Size(83, 20)
        Me.LoadSeBox.TabIndex = 96
        Me.LoadSeBox.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 24)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "模板源文件 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "载入到此设置"
        Me.Label25.Visible = False
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'seMFileBox
        '
        Me.seMFileBox.FormattingEnabled = True
        Me.seMFileBox.Items.AddRange(New Object() {"格式1", "格式2", "格式3", "格式4", "POS小票"})
        Me.seMFileBox.Location = New System.Drawing.Point(10, 106)
        Me.seMFileBox.Name = "seMFileBox"
        Me.seMFileBox.Size = New System.Drawing.Size(83, 20)
        Me.seMFileBox.TabIndex = 105
        Me.title.SetToolTip(Me.seMFileBox, "将模板文件放于文件夹［数据备份］下面，在此项填上 文件名(含扩展名)")
        '
        'Save
        '
        Me.Save.BackgroundImage = CType(resources.GetObject("Save.BackgroundImage"), System.Drawing.Image)
        Me.Save.Location = New System.Drawing.Point(5, 239)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(94, 35)
        Me.Save.TabIndex = 92
        Me.Save.Text = "保 存 "
        Me.Save.UseVisualStyleBackColor = True
        '
        'RopFileSe
        '
        Me.RopFileSe.FormattingEnabled = True
        Me.RopFileSe.Items.AddRange(New Object() {"格式1", "格式2"})
        Me.RopFileSe.Location = New System.Drawing.Point(10, 174)
        Me.RopFileSe.Name = "RopFileSe"
        Me.RopFileSe.Size = New System.Drawing.Size(83, 20)
        Me.RopFileSe.TabIndex = 93
        Me.RopFileSe.Text = "格式1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 159)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(89, 12)
        Me.Label27.TabIndex = 95
        Me.Label27.Text = "选择生成到模板"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 92)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 106
        Me.Label26.Text = "默认模板"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.LoadSeBox)
        Me.GroupBox15.Controls.Add(Me.Label25)
        Me.GroupBox15.Controls.Add(Me.RopFileSe)
        Me.GroupBox15.Controls.Add(Me.seMFileBox)
        Me.GroupBox15.Controls.Add(Me.Label26)
        Me.GroupBox15.Controls.Add(Me.Label27)
        Me.GroupBox15.Controls.Add(Me.Save)
        Me.GroupBox15.Location = New System.Drawing.Point(1001, 29)
        Me.GroupBox15.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox15.Size = New System.Drawing.Size(108, 370)
        Me.GroupBox15.TabIndex = 107
        Me.GroupBox15.TabStop = False
        '
        'gSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1136, 776)
        Me.Controls.Add(Me.GroupBox15)
        Me.Controls.Add(Me.SetupTab)
        Me.Name = "gSetup"
        Me.Text = "软件设置"
        Me.SetupTab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Setup.ResumeLayout(False)
        Me.Setup.PerformLayout()
        Me.XianMuBox.ResumeLayout(False)
        Me.XianMuBox.PerformLayout()
        Me.XianMuShow.ResumeLayout(False)
        Me.XianMuShow.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.box1.ResumeLayout(False)
        Me.box1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.helpBox.ResumeLayout(False)
        Me.helpBox.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
