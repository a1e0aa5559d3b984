<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cHDList
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cHDList))
		Me.HDListBox = New System.Windows.Forms.GroupBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.MorePrintB = New System.Windows.Forms.Button()
		Me.PageSizeT = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.delselest = New System.Windows.Forms.Button()
		Me.GoToExcel = New System.Windows.Forms.Button()
		Me.PageT = New System.Windows.Forms.ComboBox()
		Me.allselest = New System.Windows.Forms.Button()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.ShangPinkeyT = New System.Windows.Forms.TextBox()
		Me.keyT = New System.Windows.Forms.TextBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.OverDateV = New System.Windows.Forms.DateTimePicker()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.ShowZD = New System.Windows.Forms.CheckBox()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.so = New System.Windows.Forms.Button()
		Me.StartDateV = New System.Windows.Forms.DateTimePicker()
		Me.ZhiDankeyT = New System.Windows.Forms.TextBox()
		Me.LianXiRenkeyT = New System.Windows.Forms.TextBox()
		Me.DanhaokeyT = New System.Windows.Forms.TextBox()
		Me.souHuaDanWeikeyT = New System.Windows.Forms.TextBox()
		Me.BeiZhukeyT = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.HDLHuaTypeT = New System.Windows.Forms.ComboBox()
		Me.StartDateT = New System.Windows.Forms.TextBox()
		Me.OverDateT = New System.Windows.Forms.TextBox()
		Me.title = New System.Windows.Forms.ToolTip(Me.components)
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.CaiWuLab = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.TimerShowDGV = New System.Windows.Forms.Timer(Me.components)
		Me.idAllV = New System.Windows.Forms.Label()
		Me.DGV = New ixvizo.MyDataGrid()
		Me.HDListBox.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'HDListBox
		'
		Me.HDListBox.Controls.Add(Me.idAllV)
		Me.HDListBox.Controls.Add(Me.Button1)
		Me.HDListBox.Controls.Add(Me.MorePrintB)
		Me.HDListBox.Controls.Add(Me.PageSizeT)
		Me.HDListBox.Controls.Add(Me.Label2)
		Me.HDListBox.Controls.Add(Me.delselest)
		Me.HDListBox.Controls.Add(Me.GoToExcel)
		Me.HDListBox.Controls.Add(Me.PageT)
		Me.HDListBox.Controls.Add(Me.allselest)
		Me.HDListBox.Controls.Add(Me.Label3)
		Me.HDListBox.Controls.Add(Me.DGV)
		Me.HDListBox.Controls.Add(Me.Label1)
		Me.HDListBox.Location = New System.Drawing.Point(12, 100)
		Me.HDListBox.Name = "HDListBox"
		Me.HDListBox.Size = New System.Drawing.Size(1068, 684)
		Me.HDListBox.TabIndex = 43
		Me.HDListBox.TabStop = false
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(533, 17)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(67, 30)
		Me.Button1.TabIndex = 79
		Me.Button1.Text = "Button1"
		Me.Button1.UseVisualStyleBackColor = true
		Me.Button1.Visible = false
		'
		'MorePrintB
		'
		Me.MorePrintB.BackgroundImage = CType(resources.GetObject("MorePrintB.BackgroundImage"),System.Drawing.Image)
		Me.MorePrintB.Location = New System.Drawing.Point(303, 14)
		Me.MorePrintB.Name = "MorePrintB"
		Me.MorePrintB.Size = New System.Drawing.Size(100, 35)
		Me.MorePrintB.TabIndex = 85
		Me.MorePrintB.Text = "连续打单"
		Me.title.SetToolTip(Me.MorePrintB, "将选中的多个货单用 【 默认货单格式，默认打印机 】 进行 连续打印出来")
		Me.MorePrintB.UseVisualStyleBackColor = true
		'
		'PageSizeT
		'
		Me.PageSizeT.FormattingEnabled = true
		Me.PageSizeT.Items.AddRange(New Object() {"20", "50", "100", "300", "500", "800", "1000", "2000"})
		Me.PageSizeT.Location = New System.Drawing.Point(753, 23)
		Me.PageSizeT.Name = "PageSizeT"
		Me.PageSizeT.Size = New System.Drawing.Size(53, 20)
		Me.PageSizeT.TabIndex = 83
		Me.PageSizeT.Text = "100"
		'
		'Label2
		'
		Me.Label2.AutoSize = true
		Me.Label2.Location = New System.Drawing.Point(697, 26)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(53, 12)
		Me.Label2.TabIndex = 84
		Me.Label2.Text = "页面个数"
		'
		'delselest
		'
		Me.delselest.BackgroundImage = CType(resources.GetObject("delselest.BackgroundImage"),System.Drawing.Image)
		Me.delselest.Location = New System.Drawing.Point(976, 15)
		Me.delselest.Name = "delselest"
		Me.delselest.Size = New System.Drawing.Size(70, 35)
		Me.delselest.TabIndex = 70
		Me.delselest.Text = "删除所选"
		Me.delselest.UseVisualStyleBackColor = true
		'
		'GoToExcel
		'
		Me.GoToExcel.BackgroundImage = CType(resources.GetObject("GoToExcel.BackgroundImage"),System.Drawing.Image)
		Me.GoToExcel.Location = New System.Drawing.Point(861, 15)
		Me.GoToExcel.Name = "GoToExcel"
		Me.GoToExcel.Size = New System.Drawing.Size(96, 35)
		Me.GoToExcel.TabIndex = 69
		Me.GoToExcel.Text = "另存为表格"
		Me.GoToExcel.UseVisualStyleBackColor = true
		'
		'PageT
		'
		Me.PageT.FormattingEnabled = true
		Me.PageT.Location = New System.Drawing.Point(622, 23)
		Me.PageT.Name = "PageT"
		Me.PageT.Size = New System.Drawing.Size(49, 20)
		Me.PageT.TabIndex = 64
		Me.PageT.Text = "1"
		'
		'allselest
		'
		Me.allselest.BackgroundImage = CType(resources.GetObject("allselest.BackgroundImage"),System.Drawing.Image)
		Me.allselest.Location = New System.Drawing.Point(189, 14)
		Me.allselest.Name = "allselest"
		Me.allselest.Size = New System.Drawing.Size(70, 35)
		Me.allselest.TabIndex = 62
		Me.allselest.Text = "全选"
		Me.allselest.UseVisualStyleBackColor = true
		'
		'Label3
		'
		Me.Label3.AutoSize = true
		Me.Label3.Location = New System.Drawing.Point(606, 26)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(83, 12)
		Me.Label3.TabIndex = 63
		Me.Label3.Text = "第         页"
		'
		'Label1
		'
		Me.Label1.AutoSize = true
		Me.Label1.Location = New System.Drawing.Point(6, 25)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(167, 12)
		Me.Label1.TabIndex = 56
		Me.Label1.Text = "点击[序号]按钮 进入查看修改"
		'
		'ShangPinkeyT
		'
		Me.ShangPinkeyT.Location = New System.Drawing.Point(976, 21)
		Me.ShangPinkeyT.Name = "ShangPinkeyT"
		Me.ShangPinkeyT.Size = New System.Drawing.Size(70, 21)
		Me.ShangPinkeyT.TabIndex = 54
		Me.ShangPinkeyT.Text = "货品名"
		'
		'keyT
		'
		Me.keyT.Location = New System.Drawing.Point(144, 23)
		Me.keyT.Name = "keyT"
		Me.keyT.Size = New System.Drawing.Size(130, 21)
		Me.keyT.TabIndex = 57
		Me.keyT.Text = "单号/单位名/日期"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.OverDateV)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Controls.Add(Me.ShowZD)
		Me.GroupBox1.Controls.Add(Me.Button3)
		Me.GroupBox1.Controls.Add(Me.Button2)
		Me.GroupBox1.Controls.Add(Me.so)
		Me.GroupBox1.Controls.Add(Me.StartDateV)
		Me.GroupBox1.Controls.Add(Me.ZhiDankeyT)
		Me.GroupBox1.Controls.Add(Me.LianXiRenkeyT)
		Me.GroupBox1.Controls.Add(Me.DanhaokeyT)
		Me.GroupBox1.Controls.Add(Me.souHuaDanWeikeyT)
		Me.GroupBox1.Controls.Add(Me.BeiZhukeyT)
		Me.GroupBox1.Controls.Add(Me.Label5)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.HDLHuaTypeT)
		Me.GroupBox1.Controls.Add(Me.ShangPinkeyT)
		Me.GroupBox1.Controls.Add(Me.keyT)
		Me.GroupBox1.Controls.Add(Me.StartDateT)
		Me.GroupBox1.Controls.Add(Me.OverDateT)
		Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(1059, 85)
		Me.GroupBox1.TabIndex = 58
		Me.GroupBox1.TabStop = false
		Me.GroupBox1.Text = "搜索条件"
		'
		'OverDateV
		'
		Me.OverDateV.Checked = false
		Me.OverDateV.Location = New System.Drawing.Point(259, 53)
		Me.OverDateV.Name = "OverDateV"
		Me.OverDateV.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OverDateV.Size = New System.Drawing.Size(15, 21)
		Me.OverDateV.TabIndex = 74
		'
		'Label7
		'
		Me.Label7.AutoSize = true
		Me.Label7.Location = New System.Drawing.Point(154, 57)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(17, 12)
		Me.Label7.TabIndex = 78
		Me.Label7.Text = "至"
		'
		'ShowZD
		'
		Me.ShowZD.AutoSize = true
		Me.ShowZD.Font = New System.Drawing.Font("微软雅黑", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
		Me.ShowZD.Location = New System.Drawing.Point(439, 31)
		Me.ShowZD.Name = "ShowZD"
		Me.ShowZD.Size = New System.Drawing.Size(128, 38)
		Me.ShowZD.TabIndex = 76
		Me.ShowZD.Text = "明细功能/货品明细" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "对账单/出入库量..."
		Me.title.SetToolTip(Me.ShowZD, "明细功能 数据多运行慢")
		Me.ShowZD.UseVisualStyleBackColor = true
		'
		'Button3
		'
		Me.Button3.BackgroundImage = My.Resources.Resources.bor4bg
		Me.Button3.Location = New System.Drawing.Point(606, 50)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(62, 26)
		Me.Button3.TabIndex = 44
		Me.Button3.Text = "本年度"
		Me.Button3.UseVisualStyleBackColor = true
		'
		'Button2
		'
		Me.Button2.BackgroundImage = My.Resources.Resources.bor4bg
		Me.Button2.Location = New System.Drawing.Point(606, 18)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(62, 26)
		Me.Button2.TabIndex = 44
		Me.Button2.Text = "上个月"
		Me.Button2.UseVisualStyleBackColor = true
		'
		'so
		'
		Me.so.BackgroundImage = My.Resources.Resources.bor4bg
		Me.so.Location = New System.Drawing.Point(301, 30)
		Me.so.Name = "so"
		Me.so.Size = New System.Drawing.Size(102, 35)
		Me.so.TabIndex = 44
		Me.so.Text = "开始 搜索"
		Me.so.UseVisualStyleBackColor = true
		'
		'StartDateV
		'
		Me.StartDateV.Checked = false
		Me.StartDateV.Location = New System.Drawing.Point(124, 53)
		Me.StartDateV.Name = "StartDateV"
		Me.StartDateV.Size = New System.Drawing.Size(15, 21)
		Me.StartDateV.TabIndex = 69
		'
		'ZhiDankeyT
		'
		Me.ZhiDankeyT.Location = New System.Drawing.Point(861, 21)
		Me.ZhiDankeyT.Name = "ZhiDankeyT"
		Me.ZhiDankeyT.Size = New System.Drawing.Size(96, 21)
		Me.ZhiDankeyT.TabIndex = 67
		Me.ZhiDankeyT.Text = "制单人"
		'
		'LianXiRenkeyT
		'
		Me.LianXiRenkeyT.Location = New System.Drawing.Point(861, 53)
		Me.LianXiRenkeyT.Name = "LianXiRenkeyT"
		Me.LianXiRenkeyT.Size = New System.Drawing.Size(96, 21)
		Me.LianXiRenkeyT.TabIndex = 66
		Me.LianXiRenkeyT.Text = "联系人"
		'
		'DanhaokeyT
		'
		Me.DanhaokeyT.Location = New System.Drawing.Point(689, 53)
		Me.DanhaokeyT.Name = "DanhaokeyT"
		Me.DanhaokeyT.Size = New System.Drawing.Size(153, 21)
		Me.DanhaokeyT.TabIndex = 65
		Me.DanhaokeyT.Text = "单号NO."
		'
		'souHuaDanWeikeyT
		'
		Me.souHuaDanWeikeyT.Location = New System.Drawing.Point(689, 21)
		Me.souHuaDanWeikeyT.Name = "souHuaDanWeikeyT"
		Me.souHuaDanWeikeyT.Size = New System.Drawing.Size(153, 21)
		Me.souHuaDanWeikeyT.TabIndex = 64
		Me.souHuaDanWeikeyT.Text = "单位名"
		'
		'BeiZhukeyT
		'
		Me.BeiZhukeyT.Location = New System.Drawing.Point(976, 53)
		Me.BeiZhukeyT.Name = "BeiZhukeyT"
		Me.BeiZhukeyT.Size = New System.Drawing.Size(70, 21)
		Me.BeiZhukeyT.TabIndex = 63
		Me.BeiZhukeyT.Text = "备注"
		'
		'Label5
		'
		Me.Label5.AutoSize = true
		Me.Label5.Location = New System.Drawing.Point(14, 55)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(29, 12)
		Me.Label5.TabIndex = 62
		Me.Label5.Text = "日期"
		'
		'Label4
		'
		Me.Label4.AutoSize = true
		Me.Label4.Location = New System.Drawing.Point(15, 26)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(29, 12)
		Me.Label4.TabIndex = 61
		Me.Label4.Text = "查找"
		'
		'HDLHuaTypeT
		'
		Me.HDLHuaTypeT.FormattingEnabled = true
		Me.HDLHuaTypeT.Items.AddRange(New Object() {"出货单", "入货单"})
		Me.HDLHuaTypeT.Location = New System.Drawing.Point(50, 23)
		Me.HDLHuaTypeT.Name = "HDLHuaTypeT"
		Me.HDLHuaTypeT.Size = New System.Drawing.Size(88, 20)
		Me.HDLHuaTypeT.TabIndex = 60
		Me.HDLHuaTypeT.Text = "所有货单"
		'
		'StartDateT
		'
		Me.StartDateT.Location = New System.Drawing.Point(49, 53)
		Me.StartDateT.Name = "StartDateT"
		Me.StartDateT.Size = New System.Drawing.Size(90, 21)
		Me.StartDateT.TabIndex = 71
		'
		'OverDateT
		'
		Me.OverDateT.Location = New System.Drawing.Point(184, 53)
		Me.OverDateT.Name = "OverDateT"
		Me.OverDateT.Size = New System.Drawing.Size(90, 21)
		Me.OverDateT.TabIndex = 77
		'
		'title
		'
		Me.title.AutoPopDelay = 8000
		Me.title.InitialDelay = 300
		Me.title.IsBalloon = true
		Me.title.ReshowDelay = 100
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.CaiWuLab)
		Me.GroupBox2.Controls.Add(Me.Label6)
		Me.GroupBox2.Location = New System.Drawing.Point(12, 790)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(1068, 87)
		Me.GroupBox2.TabIndex = 86
		Me.GroupBox2.TabStop = false
		'
		'CaiWuLab
		'
		Me.CaiWuLab.AutoSize = true
		Me.CaiWuLab.Location = New System.Drawing.Point(22, 41)
		Me.CaiWuLab.Name = "CaiWuLab"
		Me.CaiWuLab.Size = New System.Drawing.Size(53, 12)
		Me.CaiWuLab.TabIndex = 69
		Me.CaiWuLab.Text = "财务统计"
		'
		'Label6
		'
		Me.Label6.AccessibleDescription = ""
		Me.Label6.AutoSize = true
		Me.Label6.Location = New System.Drawing.Point(33, 13)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(1013, 12)
		Me.Label6.TabIndex = 70
		Me.Label6.Text = "说明：如果部分数字为空可能导致计算出错，【多个单位名称】时上面欠款数为历史货单欠款情况，【一个单位】时下面欠款数为现在欠款，另：删除货单不做库存回库处理，只做销掉记录。"
		'
		'Timer1
		'
		Me.Timer1.Interval = 1000
		Me.Timer1.Tag = "连续打单定时"
		'
		'TimerShowDGV
		'
		Me.TimerShowDGV.Interval = 50
		Me.TimerShowDGV.Tag = "读完数据后处理过程"
		'
		'idAllV
		'
		Me.idAllV.AutoSize = true
		Me.idAllV.Location = New System.Drawing.Point(437, 26)
		Me.idAllV.Name = "idAllV"
		Me.idAllV.Size = New System.Drawing.Size(41, 12)
		Me.idAllV.TabIndex = 86
		Me.idAllV.Text = "记录数"
		'
		'DGV
		'
		Me.DGV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DGV.Location = New System.Drawing.Point(9, 53)
		Me.DGV.Name = "DGV"
		Me.DGV.RowHeadersVisible = false
		Me.DGV.RowTemplate.Height = 23
		Me.DGV.Size = New System.Drawing.Size(1053, 625)
		Me.DGV.TabIndex = 54
		'
		'cHDList
		'
		Me.AcceptButton = Me.so
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1084, 882)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.HDListBox)
		Me.Name = "cHDList"
		Me.Text = "cHDList"
		Me.HDListBox.ResumeLayout(false)
		Me.HDListBox.PerformLayout
		Me.GroupBox1.ResumeLayout(false)
		Me.GroupBox1.PerformLayout
		Me.GroupBox2.ResumeLayout(false)
		Me.GroupBox2.PerformLayout
		CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

End Sub
    Friend WithEvents HDListBox As System.Windows.Forms.GroupBox
    Friend WithEvents DGV As MyDataGrid
    Friend WithEvents so As System.Windows.Forms.Button
    Friend WithEvents ShangPinkeyT As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents keyT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HDLHuaTypeT As System.Windows.Forms.ComboBox
    Friend WithEvents BeiZhukeyT As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ZhiDankeyT As System.Windows.Forms.TextBox
    Friend WithEvents LianXiRenkeyT As System.Windows.Forms.TextBox
    Friend WithEvents DanhaokeyT As System.Windows.Forms.TextBox
    Friend WithEvents souHuaDanWeikeyT As System.Windows.Forms.TextBox
    Friend WithEvents StartDateV As System.Windows.Forms.DateTimePicker
    Friend WithEvents OverDateV As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDateT As System.Windows.Forms.TextBox
    Friend WithEvents ShowZD As System.Windows.Forms.CheckBox
    Friend WithEvents PageT As System.Windows.Forms.ComboBox
    Friend WithEvents allselest As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GoToExcel As System.Windows.Forms.Button
    Friend WithEvents OverDateT As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents delselest As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PageSizeT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CaiWuLab As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MorePrintB As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TimerShowDGV As System.Windows.Forms.Timer
    Friend WithEvents idAllV As System.Windows.Forms.Label
End Class
