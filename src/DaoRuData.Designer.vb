<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DaoRuData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DaoRuData))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.selectBiaoT = New System.Windows.Forms.ComboBox()
        Me.LabelTitleV = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.FilePathT = New System.Windows.Forms.TextBox()
        Me.DataTdTitleV = New System.Windows.Forms.Label()
        Me.idAllV = New System.Windows.Forms.Label()
        Me.DaoRuBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OpenFileB = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.DaoRuB = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(251, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1.请选择导入的目标数据表"
        '
        'selectBiaoT
        '
        Me.selectBiaoT.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.selectBiaoT.FormattingEnabled = True
        Me.selectBiaoT.Items.AddRange(New Object() {"货品数据表", "客户数据表", "供应数据表"})
        Me.selectBiaoT.Location = New System.Drawing.Point(317, 56)
        Me.selectBiaoT.Name = "selectBiaoT"
        Me.selectBiaoT.Size = New System.Drawing.Size(145, 27)
        Me.selectBiaoT.TabIndex = 1
        Me.selectBiaoT.Text = "客户数据表"
        '
        'LabelTitleV
        '
        Me.LabelTitleV.AutoSize = True
        Me.LabelTitleV.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTitleV.Location = New System.Drawing.Point(6, 10)
        Me.LabelTitleV.Name = "LabelTitleV"
        Me.LabelTitleV.Size = New System.Drawing.Size(184, 19)
        Me.LabelTitleV.TabIndex = 2
        Me.LabelTitleV.Text = "导入表格Excel数据"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(383, 36)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "请浏览或输入要导入的来源Excel数据文件路径( 如 D:\Book1.xls )： " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "请核对默认Excel页面下面表名 Sheet1(并带有至少2行以上数据)"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.exl
        Me.PictureBox1.Location = New System.Drawing.Point(514, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(411, 204)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'DGV
        '
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(6, 17)
        Me.DGV.Name = "DGV"
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(948, 346)
        Me.DGV.TabIndex = 4
        '
        'FilePathT
        '
        Me.FilePathT.Location = New System.Drawing.Point(20, 169)
        Me.FilePathT.Name = "FilePathT"
        Me.FilePathT.Size = New System.Drawing.Size(291, 21)
        Me.FilePathT.TabIndex = 89
        '
        'DataTdTitleV
        '
        Me.DataTdTitleV.AutoSize = True
        Me.DataTdTitleV.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DataTdTitleV.Location = New System.Drawing.Point(13, 318)
        Me.DataTdTitleV.Name = "DataTdTitleV"
        Me.DataTdTitleV.Size = New System.Drawing.Size(35, 14)
        Me.DataTdTitleV.TabIndex = 91
        Me.DataTdTitleV.Text = "名称"
        '
        'idAllV
        '
        Me.idAllV.AutoSize = True
        Me.idAllV.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.idAllV.Location = New System.Drawing.Point(12, 269)
        Me.idAllV.Name = "idAllV"
        Me.idAllV.Size = New System.Drawing.Size(66, 19)
        Me.idAllV.TabIndex = 91
        Me.idAllV.Text = "记录数"
        '
        'DaoRuBox
        '
        Me.DaoRuBox.AutoSize = True
        Me.DaoRuBox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DaoRuBox.Location = New System.Drawing.Point(528, 260)
        Me.DaoRuBox.Name = "DaoRuBox"
        Me.DaoRuBox.Size = New System.Drawing.Size(110, 18)
        Me.DaoRuBox.TabIndex = 92
        Me.DaoRuBox.Text = "正确 打勾 >>"
        Me.DaoRuBox.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OpenFileB)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.selectBiaoT)
        Me.GroupBox1.Controls.Add(Me.LabelTitleV)
        Me.GroupBox1.Controls.Add(Me.FilePathT)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(960, 220)
        Me.GroupBox1.TabIndex = 93
        Me.GroupBox1.TabStop = False
        '
        'OpenFileB
        '
        Me.OpenFileB.BackgroundImage = CType(resources.GetObject("OpenFileB.BackgroundImage"), System.Drawing.Image)
        Me.OpenFileB.Location = New System.Drawing.Point(317, 161)
        Me.OpenFileB.Name = "OpenFileB"
        Me.OpenFileB.Size = New System.Drawing.Size(153, 35)
        Me.OpenFileB.TabIndex = 91
        Me.OpenFileB.Text = "2. 浏览 表格文件"
        Me.OpenFileB.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DGV)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 334)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(960, 379)
        Me.GroupBox2.TabIndex = 94
        Me.GroupBox2.TabStop = False
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'DaoRuB
        '
        Me.DaoRuB.BackgroundImage = CType(resources.GetObject("DaoRuB.BackgroundImage"), System.Drawing.Image)
        Me.DaoRuB.Location = New System.Drawing.Point(644, 253)
        Me.DaoRuB.Name = "DaoRuB"
        Me.DaoRuB.Size = New System.Drawing.Size(101, 35)
        Me.DaoRuB.TabIndex = 95
        Me.DaoRuB.Text = "开始导入"
        Me.DaoRuB.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DaoRuData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 747)
        Me.Controls.Add(Me.DaoRuB)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DaoRuBox)
        Me.Controls.Add(Me.idAllV)
        Me.Controls.Add(Me.DataTdTitleV)
        Me.Name = "DaoRuData"
        Me.Text = "导入表格Excel数据"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents selectBiaoT As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTitleV As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents FilePathT As System.Windows.Forms.TextBox
    Friend WithEvents DataTdTitleV As System.Windows.Forms.Label
    Friend WithEvents idAllV As System.Windows.Forms.Label
    Friend WithEvents DaoRuBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileB As System.Windows.Forms.Button
    Friend WithEvents DaoRuB As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
