<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckData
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.msgshow = New System.Windows.Forms.TextBox()
        Me.Prss2 = New System.Windows.Forms.ProgressBar()
        Me.Prss1 = New System.Windows.Forms.ProgressBar()
        Me.dataTitleV = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.msgshow2 = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(172, 620)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(525, 32)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "开始升级修复"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'msgshow
        '
        Me.msgshow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.msgshow.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.msgshow.Location = New System.Drawing.Point(12, 63)
        Me.msgshow.Multiline = True
        Me.msgshow.Name = "msgshow"
        Me.msgshow.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.msgshow.Size = New System.Drawing.Size(960, 432)
        Me.msgshow.TabIndex = 3
        '
        'Prss2
        '
        Me.Prss2.BackColor = System.Drawing.Color.Green
        Me.Prss2.Location = New System.Drawing.Point(12, 565)
        Me.Prss2.Name = "Prss2"
        Me.Prss2.Size = New System.Drawing.Size(960, 22)
        Me.Prss2.TabIndex = 6
        '
        'Prss1
        '
        Me.Prss1.BackColor = System.Drawing.Color.Green
        Me.Prss1.Location = New System.Drawing.Point(12, 512)
        Me.Prss1.Name = "Prss1"
        Me.Prss1.Size = New System.Drawing.Size(960, 37)
        Me.Prss1.TabIndex = 5
        '
        'dataTitleV
        '
        Me.dataTitleV.AutoSize = True
        Me.dataTitleV.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.dataTitleV.Location = New System.Drawing.Point(284, 22)
        Me.dataTitleV.Name = "dataTitleV"
        Me.dataTitleV.Size = New System.Drawing.Size(82, 21)
        Me.dataTitleV.TabIndex = 7
        Me.dataTitleV.Text = "Label1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 8000
        '
        'msgshow2
        '
        Me.msgshow2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.msgshow2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.msgshow2.Location = New System.Drawing.Point(684, 63)
        Me.msgshow2.Multiline = True
        Me.msgshow2.Name = "msgshow2"
        Me.msgshow2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.msgshow2.Size = New System.Drawing.Size(288, 40)
        Me.msgshow2.TabIndex = 8
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'CheckData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 683)
        Me.Controls.Add(Me.msgshow2)
        Me.Controls.Add(Me.dataTitleV)
        Me.Controls.Add(Me.Prss2)
        Me.Controls.Add(Me.Prss1)
        Me.Controls.Add(Me.msgshow)
        Me.Controls.Add(Me.Button1)
        Me.Name = "CheckData"
        Me.Text = "升级修复数据库"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents msgshow As System.Windows.Forms.TextBox
    Friend WithEvents Prss2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Prss1 As System.Windows.Forms.ProgressBar
    Friend WithEvents dataTitleV As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents msgshow2 As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
