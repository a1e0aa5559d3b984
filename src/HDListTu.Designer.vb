<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HDListTu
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DayT = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.MonthT = New System.Windows.Forms.RadioButton()
        Me.DanT = New System.Windows.Forms.RadioButton()
        Me.zhiDanT = New System.Windows.Forms.RadioButton()
        Me.DanWeiT = New System.Windows.Forms.RadioButton()
        Me.OverDateV = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.so = New System.Windows.Forms.Button()
        Me.StartDateV = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ShowPageSizeS = New System.Windows.Forms.ComboBox()
        Me.HDLHuaTypeT = New System.Windows.Forms.ComboBox()
        Me.DanJinEDanWeiT = New System.Windows.Forms.TextBox()
        Me.StartDateT = New System.Windows.Forms.TextBox()
        Me.OverDateT = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GrTu = New ixvizo.myGroupBox()
        Me.GrTuTitle = New ixvizo.myGroupBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TuShowShu = New System.Windows.Forms.Label()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DayT)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.MonthT)
        Me.GroupBox1.Controls.Add(Me.DanT)
        Me.GroupBox1.Controls.Add(Me.zhiDanT)
        Me.GroupBox1.Controls.Add(Me.DanWeiT)
        Me.GroupBox1.Controls.Add(Me.OverDateV)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.so)
        Me.GroupBox1.Controls.Add(Me.StartDateV)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ShowPageSizeS)
        Me.GroupBox1.Controls.Add(Me.HDLHuaTypeT)
        Me.GroupBox1.Controls.Add(Me.DanJinEDanWeiT)
        Me.GroupBox1.Controls.Add(Me.StartDateT)
        Me.GroupBox1.Controls.Add(Me.OverDateT)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1231, 85)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "搜索条件"
        '
        'DayT
        '
        Me.DayT.AutoSize = True
        Me.DayT.Checked = True
        Me.DayT.Location = New System.Drawing.Point(294, 27)
        Me.DayT.Name = "DayT"
        Me.DayT.Size = New System.Drawing.Size(59, 16)
        Me.DayT.TabIndex = 79
        Me.DayT.TabStop = True
        Me.DayT.Text = "按每天"
        Me.DayT.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(869, 5)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton1.TabIndex = 79
        Me.RadioButton1.Text = "按年度"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'MonthT
        '
        Me.MonthT.AutoSize = True
        Me.MonthT.Location = New System.Drawing.Point(378, 27)
        Me.MonthT.Name = "MonthT"
        Me.MonthT.Size = New System.Drawing.Size(59, 16)
        Me.MonthT.TabIndex = 79
        Me.MonthT.Text = "按月份"
        Me.MonthT.UseVisualStyleBackColor = True
        '
        'DanT
        '
        Me.DanT.AutoSize = True
        Me.DanT.Location = New System.Drawing.Point(780, 5)
        Me.DanT.Name = "DanT"
        Me.DanT.Size = New System.Drawing.Size(83, 16)
        Me.DanT.TabIndex = 79
        Me.DanT.Text = "按每个货单"
        Me.DanT.UseVisualStyleBackColor = True
        Me.DanT.Visible = False
        '
        'zhiDanT
        '
        Me.zhiDanT.AutoSize = True
        Me.zhiDanT.Location = New System.Drawing.Point(581, 27)
        Me.zhiDanT.Name = "zhiDanT"
        Me.zhiDanT.Size = New System.Drawing.Size(83, 16)
        Me.zhiDanT.TabIndex = 79
        Me.zhiDanT.Text = "按制单业务"
        Me.zhiDanT.UseVisualStyleBackColor = True
        '
        'DanWeiT
        '
        Me.DanWeiT.AutoSize = True
        Me.DanWeiT.Location = New System.Drawing.Point(467, 27)
        Me.DanWeiT.Name = "DanWeiT"
        Me.DanWeiT.Size = New System.Drawing.Size(83, 16)
        Me.DanWeiT.TabIndex = 79
        Me.DanWeiT.Text = "按单位名称"
        Me.DanWeiT.UseVisualStyleBackColor = True
        '
        'OverDateV
        '
        Me.OverDateV.Checked = False
        Me.OverDateV.Location = New System.Drawing.Point(259, 53)
        Me.OverDateV.Name = "OverDateV"
        Me.OverDateV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OverDateV.Size = New System.Drawing.Size(15, 21)
        Me.OverDateV.TabIndex = 74
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(154, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "至"
        '
        'Button3
        '
        Me.Button3.BackgroundImage = My.Resources.Resources.bor4bg
        Me.Button3.Location = New System.Drawing.Point(980, 22)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 26)
        Me.Button3.TabIndex = 44
        Me.Button3.Text = "本年度"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.bor4bg
        Me.Button2.Location = New System.Drawing.Point(901, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 26)
        Me.Button2.TabIndex = 44
        Me.Button2.Text = "上个月"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'so
        '
        Me.so.BackgroundImage = My.Resources.Resources.bor4bg
        Me.so.Location = New System.Drawing.Point(747, 27)
        Me.so.Name = "so"
        Me.so.Size = New System.Drawing.Size(96, 35)
        Me.so.TabIndex = 44
        Me.so.Text = "开始 搜索"
        Me.so.UseVisualStyleBackColor = True
        '
        'StartDateV
        '
        Me.StartDateV.Checked = False
        Me.StartDateV.Location = New System.Drawing.Point(124, 53)
        Me.StartDateV.Name = "StartDateV"
        Me.StartDateV.Size = New System.Drawing.Size(15, 21)
        Me.StartDateV.TabIndex = 69
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(292, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "每一格金额单位比例"
        Me.title.SetToolTip(Me.Label1, "最小显示单位,比这个小将不显示")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "日期"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(146, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "个数"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "查找"
        '
        'ShowPageSizeS
        '
        Me.ShowPageSizeS.FormattingEnabled = True
        Me.ShowPageSizeS.Items.AddRange(New Object() {"500", "800", "1000", "1500", "2000"})
        Me.ShowPageSizeS.Location = New System.Drawing.Point(186, 23)
        Me.ShowPageSizeS.Name = "ShowPageSizeS"
        Me.ShowPageSizeS.Size = New System.Drawing.Size(88, 20)
        Me.ShowPageSizeS.TabIndex = 60
        Me.ShowPageSizeS.Text = "200"
        '
        'HDLHuaTypeT
        '
        Me.HDLHuaTypeT.FormattingEnabled = True
        Me.HDLHuaTypeT.Items.AddRange(New Object() {"出货单", "进货单"})
        Me.HDLHuaTypeT.Location = New System.Drawing.Point(50, 23)
        Me.HDLHuaTypeT.Name = "HDLHuaTypeT"
        Me.HDLHuaTypeT.Size = New System.Drawing.Size(88, 20)
        Me.HDLHuaTypeT.TabIndex = 60
        Me.HDLHuaTypeT.Text = "出货单"
        '
        'DanJinEDanWeiT
        '
        Me.DanJinEDanWeiT.Location = New System.Drawing.Point(407, 54)
        Me.DanJinEDanWeiT.Name = "DanJinEDanWeiT"
        Me.DanJinEDanWeiT.Size = New System.Drawing.Size(55, 21)
        Me.DanJinEDanWeiT.TabIndex = 71
        Me.DanJinEDanWeiT.Text = "1000"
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
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.GrTu)
        Me.GroupBox2.Controls.Add(Me.GrTuTitle)
        Me.GroupBox2.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox2.Controls.Add(Me.TuShowShu)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(13, 103)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1231, 700)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'GrTu
        '
        Me.GrTu.ActualBackColor = System.Drawing.Color.Transparent
        Me.GrTu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrTu.BackColor = System.Drawing.Color.Transparent
        Me.GrTu.Location = New System.Drawing.Point(90, 13)
        Me.GrTu.Name = "GrTu"
        Me.GrTu.Size = New System.Drawing.Size(1134, 538)
        Me.GrTu.TabIndex = 5
        Me.GrTu.TabStop = False
        Me.GrTu.Text = "GrTu"
        '
        'GrTuTitle
        '
        Me.GrTuTitle.ActualBackColor = System.Drawing.Color.Transparent
        Me.GrTuTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrTuTitle.BackColor = System.Drawing.Color.Transparent
        Me.GrTuTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GrTuTitle.Location = New System.Drawing.Point(90, 562)
        Me.GrTuTitle.Name = "GrTuTitle"
        Me.GrTuTitle.Size = New System.Drawing.Size(1134, 131)
        Me.GrTuTitle.TabIndex = 4
        Me.GrTuTitle.TabStop = False
        Me.GrTuTitle.Text = "GrTuTitle"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1225, 680)
        Me.ShapeContainer1.TabIndex = 1
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.Blue
        Me.LineShape2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 80
        Me.LineShape2.X2 = 80
        Me.LineShape2.Y1 = 7
        Me.LineShape2.Y2 = 680
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.BorderColor = System.Drawing.Color.Blue
        Me.LineShape1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 14
        Me.LineShape1.X2 = 1224
        Me.LineShape1.Y1 = 538
        Me.LineShape1.Y2 = 538
        '
        'TuShowShu
        '
        Me.TuShowShu.AutoSize = True
        Me.TuShowShu.BackColor = System.Drawing.Color.Transparent
        Me.TuShowShu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TuShowShu.Font = New System.Drawing.Font("微软雅黑", 13.75!, System.Drawing.FontStyle.Bold)
        Me.TuShowShu.ForeColor = System.Drawing.Color.Blue
        Me.TuShowShu.Location = New System.Drawing.Point(9, 24)
        Me.TuShowShu.Name = "TuShowShu"
        Me.TuShowShu.Size = New System.Drawing.Size(24, 25)
        Me.TuShowShu.TabIndex = 2
        Me.TuShowShu.Text = "1"
        Me.TuShowShu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'HDListTu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1254, 912)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "HDListTu"
        Me.Text = "窗体图表GroupBox2组合中线与组件位置不要随意改变"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OverDateV As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents so As System.Windows.Forms.Button
    Friend WithEvents StartDateV As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HDLHuaTypeT As System.Windows.Forms.ComboBox
    Friend WithEvents StartDateT As System.Windows.Forms.TextBox
    Friend WithEvents OverDateT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents TuShowShu As System.Windows.Forms.Label
    Friend WithEvents DanWeiT As System.Windows.Forms.RadioButton
    Friend WithEvents MonthT As System.Windows.Forms.RadioButton
    Friend WithEvents zhiDanT As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ShowPageSizeS As System.Windows.Forms.ComboBox
    Friend WithEvents DayT As System.Windows.Forms.RadioButton
    Friend WithEvents DanT As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DanJinEDanWeiT As System.Windows.Forms.TextBox
    Friend WithEvents GrTuTitle As ixvizo.myGroupBox
    Friend WithEvents GrTu As ixvizo.myGroupBox
End Class
