<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fLaiKuan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fLaiKuan))
        Me.souHuaDanWeiT = New System.Windows.Forms.TextBox()
        Me.YuQianKuanV = New System.Windows.Forms.Label()
        Me.PageSizeT = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.idAllV = New System.Windows.Forms.Label()
        Me.PageT = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3TitleV = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DGV = New ixvizo.MyDataGrid()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SaveB = New System.Windows.Forms.Button()
        Me.YuQianKuanT = New System.Windows.Forms.TextBox()
        Me.laikuandateT = New System.Windows.Forms.TextBox()
        Me.laikuanshuT = New System.Windows.Forms.TextBox()
        Me.YuQianKuanOldT = New System.Windows.Forms.TextBox()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'souHuaDanWeiT
        '
        Me.souHuaDanWeiT.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.souHuaDanWeiT.Location = New System.Drawing.Point(137, 20)
        Me.souHuaDanWeiT.Name = "souHuaDanWeiT"
        Me.souHuaDanWeiT.Size = New System.Drawing.Size(471, 31)
        Me.souHuaDanWeiT.TabIndex = 78
        '
        'YuQianKuanV
        '
        Me.YuQianKuanV.AutoSize = True
        Me.YuQianKuanV.Location = New System.Drawing.Point(380, 573)
        Me.YuQianKuanV.Name = "YuQianKuanV"
        Me.YuQianKuanV.Size = New System.Drawing.Size(41, 12)
        Me.YuQianKuanV.TabIndex = 89
        Me.YuQianKuanV.Text = "欠款数"
        '
        'PageSizeT
        '
        Me.PageSizeT.FormattingEnabled = True
        Me.PageSizeT.Items.AddRange(New Object() {"20", "50", "100", "300", "500", "800", "1000", "2000"})
        Me.PageSizeT.Location = New System.Drawing.Point(682, 570)
        Me.PageSizeT.Name = "PageSizeT"
        Me.PageSizeT.Size = New System.Drawing.Size(53, 20)
        Me.PageSizeT.TabIndex = 87
        Me.PageSizeT.Text = "2000"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(626, 573)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "页面个数"
        '
        'idAllV
        '
        Me.idAllV.AutoSize = True
        Me.idAllV.Location = New System.Drawing.Point(241, 573)
        Me.idAllV.Name = "idAllV"
        Me.idAllV.Size = New System.Drawing.Size(41, 12)
        Me.idAllV.TabIndex = 86
        Me.idAllV.Text = "记录数"
        '
        'PageT
        '
        Me.PageT.FormattingEnabled = True
        Me.PageT.Location = New System.Drawing.Point(541, 571)
        Me.PageT.Name = "PageT"
        Me.PageT.Size = New System.Drawing.Size(50, 20)
        Me.PageT.TabIndex = 84
        Me.PageT.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(525, 574)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 12)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "第         页"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3TitleV)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.YuQianKuanV)
        Me.GroupBox1.Controls.Add(Me.DGV)
        Me.GroupBox1.Controls.Add(Me.PageSizeT)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.idAllV)
        Me.GroupBox1.Controls.Add(Me.PageT)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.SaveB)
        Me.GroupBox1.Controls.Add(Me.YuQianKuanT)
        Me.GroupBox1.Controls.Add(Me.laikuandateT)
        Me.GroupBox1.Controls.Add(Me.laikuanshuT)
        Me.GroupBox1.Controls.Add(Me.YuQianKuanOldT)
        Me.GroupBox1.Controls.Add(Me.souHuaDanWeiT)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(930, 599)
        Me.GroupBox1.TabIndex = 90
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(43, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 21)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "还 欠："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(640, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 21)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "日 期："
        '
        'Label3TitleV
        '
        Me.Label3TitleV.AutoSize = True
        Me.Label3TitleV.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3TitleV.ForeColor = System.Drawing.Color.Red
        Me.Label3TitleV.Location = New System.Drawing.Point(33, 132)
        Me.Label3TitleV.Name = "Label3TitleV"
        Me.Label3TitleV.Size = New System.Drawing.Size(98, 21)
        Me.Label3TitleV.TabIndex = 90
        Me.Label3TitleV.Text = "现还款："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(33, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 21)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "原欠款："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 21)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "对方名称："
        '
        'DGV
        '
        Me.DGV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(6, 238)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(904, 326)
        Me.DGV.TabIndex = 56
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(732, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(166, 35)
        Me.Button2.TabIndex = 79
        Me.Button2.Text = "相关货单"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(462, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(146, 35)
        Me.Button1.TabIndex = 79
        Me.Button1.Text = "还全部"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SaveB
        '
        Me.SaveB.BackgroundImage = CType(resources.GetObject("SaveB.BackgroundImage"), System.Drawing.Image)
        Me.SaveB.Location = New System.Drawing.Point(462, 181)
        Me.SaveB.Name = "SaveB"
        Me.SaveB.Size = New System.Drawing.Size(146, 35)
        Me.SaveB.TabIndex = 79
        Me.SaveB.Text = "保存 款项"
        Me.SaveB.UseVisualStyleBackColor = True
        '
        'YuQianKuanT
        '
        Me.YuQianKuanT.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.YuQianKuanT.Location = New System.Drawing.Point(137, 179)
        Me.YuQianKuanT.Name = "YuQianKuanT"
        Me.YuQianKuanT.Size = New System.Drawing.Size(264, 31)
        Me.YuQianKuanT.TabIndex = 78
        '
        'laikuandateT
        '
        Me.laikuandateT.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.laikuandateT.Location = New System.Drawing.Point(732, 129)
        Me.laikuandateT.Name = "laikuandateT"
        Me.laikuandateT.Size = New System.Drawing.Size(166, 31)
        Me.laikuandateT.TabIndex = 78
        '
        'laikuanshuT
        '
        Me.laikuanshuT.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.laikuanshuT.ForeColor = System.Drawing.Color.Red
        Me.laikuanshuT.Location = New System.Drawing.Point(137, 129)
        Me.laikuanshuT.Name = "laikuanshuT"
        Me.laikuanshuT.Size = New System.Drawing.Size(264, 31)
        Me.laikuanshuT.TabIndex = 78
        '
        'YuQianKuanOldT
        '
        Me.YuQianKuanOldT.Enabled = False
        Me.YuQianKuanOldT.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.YuQianKuanOldT.Location = New System.Drawing.Point(137, 75)
        Me.YuQianKuanOldT.Name = "YuQianKuanOldT"
        Me.YuQianKuanOldT.Size = New System.Drawing.Size(264, 31)
        Me.YuQianKuanOldT.TabIndex = 78
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'fLaiKuan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 623)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "fLaiKuan"
        Me.Text = "fLaiKuan"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As ixvizo.MyDataGrid
    Friend WithEvents souHuaDanWeiT As System.Windows.Forms.TextBox
    Friend WithEvents YuQianKuanV As System.Windows.Forms.Label
    Friend WithEvents PageSizeT As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents idAllV As System.Windows.Forms.Label
    Friend WithEvents PageT As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3TitleV As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SaveB As System.Windows.Forms.Button
    Friend WithEvents YuQianKuanT As System.Windows.Forms.TextBox
    Friend WithEvents laikuandateT As System.Windows.Forms.TextBox
    Friend WithEvents laikuanshuT As System.Windows.Forms.TextBox
    Friend WithEvents YuQianKuanOldT As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
