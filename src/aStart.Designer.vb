<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class aStart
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.MyGBox1 = New ixvizo.myGroupBox()
        Me.Web1 = New System.Windows.Forms.WebBrowser()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ShiNianTitleV = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.MyGBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(495, 20)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "此页因加了MyBox常显示空白,关了重新打开就可以了"
        Me.Label1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 30000
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'MyGBox1
        '
        Me.MyGBox1.ActualBackColor = System.Drawing.Color.Transparent
        Me.MyGBox1.BackColor = System.Drawing.Color.Transparent
        Me.MyGBox1.Controls.Add(Me.Web1)
        Me.MyGBox1.Controls.Add(Me.Button1)
        Me.MyGBox1.Controls.Add(Me.ShiNianTitleV)
        Me.MyGBox1.Controls.Add(Me.Label9)
        Me.MyGBox1.Controls.Add(Me.Label11)
        Me.MyGBox1.Controls.Add(Me.PictureBox3)
        Me.MyGBox1.Controls.Add(Me.Label6)
        Me.MyGBox1.Controls.Add(Me.PictureBox4)
        Me.MyGBox1.Location = New System.Drawing.Point(32, 32)
        Me.MyGBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.MyGBox1.Name = "MyGBox1"
        Me.MyGBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.MyGBox1.Size = New System.Drawing.Size(1704, 885)
        Me.MyGBox1.TabIndex = 122
        Me.MyGBox1.TabStop = False
        '
        'Web1
        '
        Me.Web1.Location = New System.Drawing.Point(1265, 1)
        Me.Web1.Margin = New System.Windows.Forms.Padding(4)
        Me.Web1.MinimumSize = New System.Drawing.Size(27, 25)
        Me.Web1.Name = "Web1"
        Me.Web1.ScrollBarsEnabled = False
        Me.Web1.Size = New System.Drawing.Size(431, 872)
        Me.Web1.TabIndex = 125
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightGray
        Me.Button1.Location = New System.Drawing.Point(1216, 1)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(36, 32)
        Me.Button1.TabIndex = 124
        Me.Button1.Text = "×"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ShiNianTitleV
        '
        Me.ShiNianTitleV.AutoSize = True
        Me.ShiNianTitleV.BackColor = System.Drawing.Color.Blue
        Me.ShiNianTitleV.Font = New System.Drawing.Font("微软雅黑", 14.0!)
        Me.ShiNianTitleV.ForeColor = System.Drawing.Color.Yellow
        Me.ShiNianTitleV.Location = New System.Drawing.Point(488, 690)
        Me.ShiNianTitleV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ShiNianTitleV.Name = "ShiNianTitleV"
        Me.ShiNianTitleV.Padding = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.ShiNianTitleV.Size = New System.Drawing.Size(251, 43)
        Me.ShiNianTitleV.TabIndex = 123
        Me.ShiNianTitleV.Text = "十年磨一剑 砥砺前行"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(392, 69)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(451, 30)
        Me.Label9.TabIndex = 120
        Me.Label9.Text = "欢迎使用！alteza ixmerix！ "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(39, 550)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1129, 20)
        Me.Label11.TabIndex = 118
        Me.Label11.Text = "● 软件按钮 可以按右键 显示菜单　　　www.alteza.com ( ixmerix )　　　● 设置：修改 货单 样式 行数 " &
    "打印 登录... "
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.liucheng
        Me.PictureBox3.Location = New System.Drawing.Point(625, 141)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(593, 374)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 117
        Me.PictureBox3.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(287, 610)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(644, 30)
        Me.Label6.TabIndex = 122
        Me.Label6.Text = "451货单打印-大众进销存    www.alteza.com"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.ixvizo
        Me.PictureBox4.Location = New System.Drawing.Point(20, 141)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(577, 374)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 116
        Me.PictureBox4.TabStop = False
        '
        'aStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1777, 922)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MyGBox1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "aStart"
        Me.Text = "欢迎使用"
        Me.MyGBox1.ResumeLayout(False)
        Me.MyGBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Web1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ShiNianTitleV As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyGBox1 As ixvizo.myGroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents title As System.Windows.Forms.ToolTip
End Class
