<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fDanWei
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fDanWei))
        Me.Box1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.YuQianKuanV = New System.Windows.Forms.Label()
        Me.PageSizeT = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.idAllV = New System.Windows.Forms.Label()
        Me.PageT = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Save = New System.Windows.Forms.Button()
        Me.delselest = New System.Windows.Forms.Button()
        Me.GoToExcel = New System.Windows.Forms.Button()
        Me.allselest = New System.Windows.Forms.Button()
        Me.DGV = New ixvizo.MyDataGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Add = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.so = New System.Windows.Forms.Button()
        Me.SouKeyT = New System.Windows.Forms.TextBox()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.Box1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Box1
        '
        Me.Box1.Controls.Add(Me.Label8)
        Me.Box1.Controls.Add(Me.Label7)
        Me.Box1.Controls.Add(Me.Label6)
        Me.Box1.Controls.Add(Me.YuQianKuanV)
        Me.Box1.Controls.Add(Me.PageSizeT)
        Me.Box1.Controls.Add(Me.Label4)
        Me.Box1.Controls.Add(Me.idAllV)
        Me.Box1.Controls.Add(Me.PageT)
        Me.Box1.Controls.Add(Me.Label5)
        Me.Box1.Controls.Add(Me.Save)
        Me.Box1.Controls.Add(Me.delselest)
        Me.Box1.Controls.Add(Me.GoToExcel)
        Me.Box1.Controls.Add(Me.allselest)
        Me.Box1.Controls.Add(Me.DGV)
        Me.Box1.Location = New System.Drawing.Point(5, 88)
        Me.Box1.Name = "Box1"
        Me.Box1.Size = New System.Drawing.Size(1191, 661)
        Me.Box1.TabIndex = 80
        Me.Box1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(167, 12)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "点击[名称]按钮 弹出相关货单"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(167, 12)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "点击[序号]按钮 弹出还款操作"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(815, 12)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "单位名称 *唯一，级别分1到4，用于在出货单时选择好客户定级别后，货品的价格自动对应选择货品库设置好的价格体系，级别为8时显示上次货单价格。"
        '
        'YuQianKuanV
        '
        Me.YuQianKuanV.AutoSize = True
        Me.YuQianKuanV.Location = New System.Drawing.Point(419, 41)
        Me.YuQianKuanV.Name = "YuQianKuanV"
        Me.YuQianKuanV.Size = New System.Drawing.Size(41, 12)
        Me.YuQianKuanV.TabIndex = 83
        Me.YuQianKuanV.Text = "欠款数"
        '
        'PageSizeT
        '
        Me.PageSizeT.FormattingEnabled = True
        Me.PageSizeT.Items.AddRange(New Object() {"20", "50", "100", "300", "500", "800", "1000", "2000"})
        Me.PageSizeT.Location = New System.Drawing.Point(680, 26)
        Me.PageSizeT.Name = "PageSizeT"
        Me.PageSizeT.Size = New System.Drawing.Size(53, 20)
        Me.PageSizeT.TabIndex = 81
        Me.PageSizeT.Text = "100"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(624, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "页面个数"
        '
        'idAllV
        '
        Me.idAllV.AutoSize = True
        Me.idAllV.Location = New System.Drawing.Point(419, 20)
        Me.idAllV.Name = "idAllV"
        Me.idAllV.Size = New System.Drawing.Size(41, 12)
        Me.idAllV.TabIndex = 80
        Me.idAllV.Text = "记录数"
        '
        'PageT
        '
        Me.PageT.FormattingEnabled = True
        Me.PageT.Location = New System.Drawing.Point(539, 26)
        Me.PageT.Name = "PageT"
        Me.PageT.Size = New System.Drawing.Size(50, 20)
        Me.PageT.TabIndex = 72
        Me.PageT.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(523, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 12)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "第         页"
        '
        'Save
        '
        Me.Save.BackgroundImage = CType(resources.GetObject("Save.BackgroundImage"), System.Drawing.Image)
        Me.Save.Location = New System.Drawing.Point(323, 18)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(70, 35)
        Me.Save.TabIndex = 75
        Me.Save.Text = "保存所选"
        Me.Save.UseVisualStyleBackColor = True
        '
        'delselest
        '
        Me.delselest.BackgroundImage = CType(resources.GetObject("delselest.BackgroundImage"), System.Drawing.Image)
        Me.delselest.Location = New System.Drawing.Point(899, 18)
        Me.delselest.Name = "delselest"
        Me.delselest.Size = New System.Drawing.Size(70, 35)
        Me.delselest.TabIndex = 74
        Me.delselest.Text = "删除所选"
        Me.delselest.UseVisualStyleBackColor = True
        '
        'GoToExcel
        '
        Me.GoToExcel.BackgroundImage = CType(resources.GetObject("GoToExcel.BackgroundImage"), System.Drawing.Image)
        Me.GoToExcel.Location = New System.Drawing.Point(772, 18)
        Me.GoToExcel.Name = "GoToExcel"
        Me.GoToExcel.Size = New System.Drawing.Size(96, 35)
        Me.GoToExcel.TabIndex = 73
        Me.GoToExcel.Text = "另存为表格"
        Me.GoToExcel.UseVisualStyleBackColor = True
        '
        'allselest
        '
        Me.allselest.BackgroundImage = CType(resources.GetObject("allselest.BackgroundImage"), System.Drawing.Image)
        Me.allselest.Location = New System.Drawing.Point(238, 18)
        Me.allselest.Name = "allselest"
        Me.allselest.Size = New System.Drawing.Size(70, 35)
        Me.allselest.TabIndex = 71
        Me.allselest.Text = "全选"
        Me.allselest.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(6, 83)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(1179, 572)
        Me.DGV.TabIndex = 55
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "查找"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Add)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.so)
        Me.GroupBox1.Controls.Add(Me.SouKeyT)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1191, 80)
        Me.GroupBox1.TabIndex = 81
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(419, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(563, 12)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "【特别声明：软件作为辅助工具，用户须定期核算各款项，备份打印相关数据，如有出入，概不负责！】 "
        '
        'Add
        '
        Me.Add.BackgroundImage = CType(resources.GetObject("Add.BackgroundImage"), System.Drawing.Image)
        Me.Add.Location = New System.Drawing.Point(323, 12)
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(70, 35)
        Me.Add.TabIndex = 78
        Me.Add.Text = "增加单位"
        Me.Add.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(971, 12)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "名称输入首写拼音或关键字自动搜索显示（如：货品，搜索时按 hp 就行），特殊字符/*#"",?'&%等请用全角符号，名称最要含这些字符且不要超过25个" & _
    "汉字(50个字母数字)，以免出错!"
        '
        'so
        '
        Me.so.BackgroundImage = CType(resources.GetObject("so.BackgroundImage"), System.Drawing.Image)
        Me.so.Location = New System.Drawing.Point(238, 12)
        Me.so.Name = "so"
        Me.so.Size = New System.Drawing.Size(70, 35)
        Me.so.TabIndex = 77
        Me.so.Text = "搜索"
        Me.so.UseVisualStyleBackColor = True
        '
        'SouKeyT
        '
        Me.SouKeyT.Location = New System.Drawing.Point(49, 20)
        Me.SouKeyT.Name = "SouKeyT"
        Me.SouKeyT.Size = New System.Drawing.Size(166, 21)
        Me.SouKeyT.TabIndex = 0
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'fDanWei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1208, 761)
        Me.Controls.Add(Me.Box1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "fDanWei"
        Me.Text = "fDanWeiAdmin"
        Me.Box1.ResumeLayout(False)
        Me.Box1.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Box1 As System.Windows.Forms.GroupBox
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents delselest As System.Windows.Forms.Button
    Friend WithEvents GoToExcel As System.Windows.Forms.Button
    Friend WithEvents PageT As System.Windows.Forms.ComboBox
    Friend WithEvents allselest As System.Windows.Forms.Button
    Friend WithEvents DGV As ixvizo.MyDataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Add As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents so As System.Windows.Forms.Button
    Friend WithEvents SouKeyT As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents idAllV As System.Windows.Forms.Label
    Friend WithEvents PageSizeT As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents YuQianKuanV As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
