<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eShangPin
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
        Me.Box1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.Box1.Controls.Add(Me.Label6)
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(815, 12)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "货品名称 *唯一，价格1到4 对应单位级别1到4：出货单选定客户后按其级别取价，入货单取进价；库存随出入货单增减。"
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
        Me.Save.Location = New System.Drawing.Point(323, 18)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(70, 35)
        Me.Save.TabIndex = 75
        Me.Save.Text = "保存所选"
        Me.Save.UseVisualStyleBackColor = True
        '
        'delselest
        '
        Me.delselest.Location = New System.Drawing.Point(899, 18)
        Me.delselest.Name = "delselest"
        Me.delselest.Size = New System.Drawing.Size(70, 35)
        Me.delselest.TabIndex = 74
        Me.delselest.Text = "删除所选"
        Me.delselest.UseVisualStyleBackColor = True
        '
        'GoToExcel
        '
        Me.GoToExcel.Location = New System.Drawing.Point(772, 18)
        Me.GoToExcel.Name = "GoToExcel"
        Me.GoToExcel.Size = New System.Drawing.Size(96, 35)
        Me.GoToExcel.TabIndex = 73
        Me.GoToExcel.Text = "另存为表格"
        Me.GoToExcel.UseVisualStyleBackColor = True
        '
        'allselest
        '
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
        'Add
        '
        Me.Add.Location = New System.Drawing.Point(323, 12)
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(70, 35)
        Me.Add.TabIndex = 78
        Me.Add.Text = "增加货品"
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
        Me.Name = "eShangPin"
        Me.Text = "eShangPin"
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
    Friend WithEvents idAllV As System.Windows.Forms.Label
    Friend WithEvents PageSizeT As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents title As System.Windows.Forms.ToolTip
End Class
