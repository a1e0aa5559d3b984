<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LBClass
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LBClass))
        Me.ClassNameT = New System.Windows.Forms.TextBox
        Me.Add = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.idAllV = New System.Windows.Forms.Label
        Me.PageSizeT = New System.Windows.Forms.ComboBox
        Me.PageT = New System.Windows.Forms.ComboBox
        Me.Save = New System.Windows.Forms.Button
        Me.delselest = New System.Windows.Forms.Button
        Me.allselest = New System.Windows.Forms.Button
        Me.DGV = New ixvizo.MyDataGrid
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClassNameT
        '
        Me.ClassNameT.Location = New System.Drawing.Point(129, 36)
        Me.ClassNameT.Name = "ClassNameT"
        Me.ClassNameT.Size = New System.Drawing.Size(134, 21)
        Me.ClassNameT.TabIndex = 82
        '
        'Add
        '
        Me.Add.BackgroundImage = CType(resources.GetObject("Add.BackgroundImage"), System.Drawing.Image)
        Me.Add.Location = New System.Drawing.Point(282, 28)
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(70, 35)
        Me.Add.TabIndex = 81
        Me.Add.Text = "增加"
        Me.Add.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ClassNameT)
        Me.GroupBox1.Controls.Add(Me.Add)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(604, 82)
        Me.GroupBox1.TabIndex = 83
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "增加类别"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(61, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "类别名称"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.idAllV)
        Me.GroupBox2.Controls.Add(Me.PageSizeT)
        Me.GroupBox2.Controls.Add(Me.PageT)
        Me.GroupBox2.Controls.Add(Me.Save)
        Me.GroupBox2.Controls.Add(Me.delselest)
        Me.GroupBox2.Controls.Add(Me.allselest)
        Me.GroupBox2.Controls.Add(Me.DGV)
        Me.GroupBox2.Location = New System.Drawing.Point(30, 131)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(604, 609)
        Me.GroupBox2.TabIndex = 83
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "类别管理 ( 名称 *唯一 )"
        '
        'idAllV
        '
        Me.idAllV.AutoSize = True
        Me.idAllV.Location = New System.Drawing.Point(103, 31)
        Me.idAllV.Name = "idAllV"
        Me.idAllV.Size = New System.Drawing.Size(41, 12)
        Me.idAllV.TabIndex = 84
        Me.idAllV.Text = "记录数"
        '
        'PageSizeT
        '
        Me.PageSizeT.FormattingEnabled = True
        Me.PageSizeT.Items.AddRange(New Object() {"20", "50", "100", "300", "500", "800", "1000", "2000"})
        Me.PageSizeT.Location = New System.Drawing.Point(445, 28)
        Me.PageSizeT.Name = "PageSizeT"
        Me.PageSizeT.Size = New System.Drawing.Size(53, 20)
        Me.PageSizeT.TabIndex = 83
        Me.PageSizeT.Text = "100"
        Me.PageSizeT.Visible = False
        '
        'PageT
        '
        Me.PageT.FormattingEnabled = True
        Me.PageT.Location = New System.Drawing.Point(373, 28)
        Me.PageT.Name = "PageT"
        Me.PageT.Size = New System.Drawing.Size(50, 20)
        Me.PageT.TabIndex = 82
        Me.PageT.Text = "1"
        Me.PageT.Visible = False
        '
        'Save
        '
        Me.Save.BackgroundImage = CType(resources.GetObject("Save.BackgroundImage"), System.Drawing.Image)
        Me.Save.Location = New System.Drawing.Point(282, 20)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(70, 35)
        Me.Save.TabIndex = 79
        Me.Save.Text = "保存所选"
        Me.Save.UseVisualStyleBackColor = True
        '
        'delselest
        '
        Me.delselest.BackgroundImage = CType(resources.GetObject("delselest.BackgroundImage"), System.Drawing.Image)
        Me.delselest.Location = New System.Drawing.Point(518, 20)
        Me.delselest.Name = "delselest"
        Me.delselest.Size = New System.Drawing.Size(70, 35)
        Me.delselest.TabIndex = 78
        Me.delselest.Text = "删除所选"
        Me.delselest.UseVisualStyleBackColor = True
        '
        'allselest
        '
        Me.allselest.BackgroundImage = CType(resources.GetObject("allselest.BackgroundImage"), System.Drawing.Image)
        Me.allselest.Location = New System.Drawing.Point(6, 20)
        Me.allselest.Name = "allselest"
        Me.allselest.Size = New System.Drawing.Size(70, 35)
        Me.allselest.TabIndex = 77
        Me.allselest.Text = "全选"
        Me.allselest.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(6, 61)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(582, 532)
        Me.DGV.TabIndex = 76
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'LBClass
        '
        Me.AcceptButton = Me.Add
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 752)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "LBClass"
        Me.Text = "类别管理-货品分类"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ClassNameT As System.Windows.Forms.TextBox
    Friend WithEvents Add As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents delselest As System.Windows.Forms.Button
    Friend WithEvents allselest As System.Windows.Forms.Button
    Friend WithEvents DGV As ixvizo.MyDataGrid
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents PageSizeT As System.Windows.Forms.ComboBox
    Friend WithEvents PageT As System.Windows.Forms.ComboBox
    Friend WithEvents idAllV As System.Windows.Forms.Label
End Class
