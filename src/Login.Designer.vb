<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Me.UserT = New System.Windows.Forms.TextBox()
        Me.PwdT = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckCodeT = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.savelogin = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.logTitleV = New System.Windows.Forms.Label()
        Me.CheckCodeS = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UserT
        '
        Me.UserT.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.UserT.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.UserT.Location = New System.Drawing.Point(180, 95)
        Me.UserT.Name = "UserT"
        Me.UserT.Size = New System.Drawing.Size(103, 23)
        Me.UserT.TabIndex = 1
        Me.UserT.Text = "用户名"
        Me.title.SetToolTip(Me.UserT, "用户名")
        '
        'PwdT
        '
        Me.PwdT.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.PwdT.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PwdT.Location = New System.Drawing.Point(308, 95)
        Me.PwdT.Name = "PwdT"
        Me.PwdT.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PwdT.Size = New System.Drawing.Size(95, 23)
        Me.PwdT.TabIndex = 2
        Me.title.SetToolTip(Me.PwdT, "密  码")
        '
        'OK
        '
        Me.OK.BackgroundImage = CType(resources.GetObject("OK.BackgroundImage"), System.Drawing.Image)
        Me.OK.Location = New System.Drawing.Point(176, 235)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(103, 35)
        Me.OK.TabIndex = 5
        Me.OK.Text = " 确 定 (&O)"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.BackgroundImage = CType(resources.GetObject("Cancel.BackgroundImage"), System.Drawing.Image)
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(421, 200)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(61, 35)
        Me.Cancel.TabIndex = 6
        Me.Cancel.Text = "关闭(&C)"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'CheckCodeT
        '
        Me.CheckCodeT.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.CheckCodeT.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckCodeT.Location = New System.Drawing.Point(423, 95)
        Me.CheckCodeT.Name = "CheckCodeT"
        Me.CheckCodeT.Size = New System.Drawing.Size(52, 23)
        Me.CheckCodeT.TabIndex = 3
        Me.CheckCodeT.Text = "验证码"
        Me.title.SetToolTip(Me.CheckCodeT, "验证码")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(60, 287)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(335, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "初始用户名 ( 管理员 或 admin )     初始密码  ( 123456 )"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.lock
        Me.PictureBox1.Location = New System.Drawing.Point(75, 98)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(105, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 40
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.key
        Me.PictureBox2.Location = New System.Drawing.Point(516, 184)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(102, 78)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 41
        Me.PictureBox2.TabStop = False
        '
        'savelogin
        '
        Me.savelogin.AutoSize = True
        Me.savelogin.Location = New System.Drawing.Point(180, 178)
        Me.savelogin.Name = "savelogin"
        Me.savelogin.Size = New System.Drawing.Size(72, 16)
        Me.savelogin.TabIndex = 4
        Me.savelogin.Text = "保存登录"
        Me.savelogin.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(208, 200)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 35)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "消除自动登录(&A)"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'logTitleV
        '
        Me.logTitleV.AutoSize = True
        Me.logTitleV.BackColor = System.Drawing.Color.Transparent
        Me.logTitleV.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.logTitleV.ForeColor = System.Drawing.Color.Yellow
        Me.logTitleV.Location = New System.Drawing.Point(204, 108)
        Me.logTitleV.Name = "logTitleV"
        Me.logTitleV.Size = New System.Drawing.Size(98, 21)
        Me.logTitleV.TabIndex = 43
        Me.logTitleV.Text = "自动登录"
        Me.logTitleV.Visible = False
        '
        'CheckCodeS
        '
        Me.CheckCodeS.BackColor = System.Drawing.Color.Transparent
        Me.CheckCodeS.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckCodeS.ForeColor = System.Drawing.Color.Yellow
        Me.CheckCodeS.Location = New System.Drawing.Point(476, 100)
        Me.CheckCodeS.Name = "CheckCodeS"
        Me.CheckCodeS.Size = New System.Drawing.Size(55, 18)
        Me.CheckCodeS.TabIndex = 2
        Me.CheckCodeS.Text = "验证码(&M)"
        Me.CheckCodeS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Login
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.login
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(679, 348)
        Me.ControlBox = False
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.logTitleV)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.savelogin)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.CheckCodeT)
        Me.Controls.Add(Me.PwdT)
        Me.Controls.Add(Me.CheckCodeS)
        Me.Controls.Add(Me.UserT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Login"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "       登  录"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserT As System.Windows.Forms.TextBox
    Friend WithEvents PwdT As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents savelogin As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents logTitleV As System.Windows.Forms.Label
    Friend WithEvents CheckCodeT As System.Windows.Forms.TextBox
    Friend WithEvents CheckCodeS As System.Windows.Forms.Label
End Class
