<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class showForm1
    Inherits System.Windows.Forms.Form

    'Form utilise Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(showForm1))
        Me.msgFrame = New System.Windows.Forms.GroupBox()
        Me.showLabel = New System.Windows.Forms.Label()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.msgFrameTimer = New System.Windows.Forms.Timer(Me.components)
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveDanB2 = New System.Windows.Forms.Button()
        Me.LocalToWeb = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SXBox = New System.Windows.Forms.Button()
        Me.SaveToImg = New System.Windows.Forms.Button()
        Me.PrintView2 = New System.Windows.Forms.Button()
        Me.GoPrint2 = New System.Windows.Forms.Button()
        Me.urlText = New System.Windows.Forms.TextBox()
        Me.tovbTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tempTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.closeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.msgFrame.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'msgFrame
        '
        Me.msgFrame.Controls.Add(Me.showLabel)
        Me.msgFrame.Controls.Add(Me.Image2)
        Me.msgFrame.Controls.Add(Me.Image1)
        Me.msgFrame.Location = New System.Drawing.Point(145, 103)
        Me.msgFrame.Margin = New System.Windows.Forms.Padding(2)
        Me.msgFrame.Name = "msgFrame"
        Me.msgFrame.Padding = New System.Windows.Forms.Padding(2)
        Me.msgFrame.Size = New System.Drawing.Size(853, 595)
        Me.msgFrame.TabIndex = 65
        Me.msgFrame.TabStop = False
        '
        'showLabel
        '
        Me.showLabel.AutoSize = True
        Me.showLabel.Font = New System.Drawing.Font("宋体", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.showLabel.Location = New System.Drawing.Point(246, 420)
        Me.showLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.showLabel.Name = "showLabel"
        Me.showLabel.Size = New System.Drawing.Size(340, 22)
        Me.showLabel.TabIndex = 2
        Me.showLabel.Text = "软件正在加载中 >>> >>> >>> >>>"
        '
        'Image2
        '
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(194, 368)
        Me.Image2.Margin = New System.Windows.Forms.Padding(2)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(434, 15)
        Me.Image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image2.TabIndex = 1
        Me.Image2.TabStop = False
        '
        'Image1
        '
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(241, 112)
        Me.Image1.Margin = New System.Windows.Forms.Padding(2)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(345, 226)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 0
        Me.Image1.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(2)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(15, 16)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(1159, 751)
        Me.WebBrowser1.TabIndex = 66
        Me.WebBrowser1.Visible = False
        '
        'msgFrameTimer
        '
        Me.msgFrameTimer.Interval = 1000
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'SaveDanB2
        '
        Me.SaveDanB2.BackColor = System.Drawing.Color.Gold
        Me.SaveDanB2.Location = New System.Drawing.Point(7, 116)
        Me.SaveDanB2.Name = "SaveDanB2"
        Me.SaveDanB2.Size = New System.Drawing.Size(91, 30)
        Me.SaveDanB2.TabIndex = 73
        Me.SaveDanB2.Text = "另存为文件"
        Me.title.SetToolTip(Me.SaveDanB2, "另保存为货单文件  全能版√")
        Me.SaveDanB2.UseVisualStyleBackColor = False
        Me.SaveDanB2.Visible = False
        '
        'LocalToWeb
        '
        Me.LocalToWeb.BackColor = System.Drawing.Color.Gold
        Me.LocalToWeb.Location = New System.Drawing.Point(6, 159)
        Me.LocalToWeb.Name = "LocalToWeb"
        Me.LocalToWeb.Size = New System.Drawing.Size(91, 30)
        Me.LocalToWeb.TabIndex = 74
        Me.LocalToWeb.Text = "从记忆粘贴"
        Me.title.SetToolTip(Me.LocalToWeb, "将从 上次最后操作时记忆中 恢复粘贴数据 到整个页面")
        Me.LocalToWeb.UseVisualStyleBackColor = False
        Me.LocalToWeb.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LocalToWeb)
        Me.GroupBox1.Controls.Add(Me.SXBox)
        Me.GroupBox1.Controls.Add(Me.SaveToImg)
        Me.GroupBox1.Controls.Add(Me.SaveDanB2)
        Me.GroupBox1.Controls.Add(Me.PrintView2)
        Me.GroupBox1.Controls.Add(Me.GoPrint2)
        Me.GroupBox1.Location = New System.Drawing.Point(1024, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(108, 200)
        Me.GroupBox1.TabIndex = 73
        Me.GroupBox1.TabStop = False
        Me.title.SetToolTip(Me.GroupBox1, "按右键隐藏按钮")
        '
        'SXBox
        '
        Me.SXBox.BackColor = System.Drawing.Color.Gold
        Me.SXBox.Location = New System.Drawing.Point(7, 74)
        Me.SXBox.Name = "SXBox"
        Me.SXBox.Size = New System.Drawing.Size(44, 30)
        Me.SXBox.TabIndex = 73
        Me.SXBox.Text = "刷新"
        Me.title.SetToolTip(Me.SXBox, "刷新此页面")
        Me.SXBox.UseVisualStyleBackColor = False
        '
        'SaveToImg
        '
        Me.SaveToImg.BackColor = System.Drawing.Color.Gold
        Me.SaveToImg.Location = New System.Drawing.Point(53, 74)
        Me.SaveToImg.Name = "SaveToImg"
        Me.SaveToImg.Size = New System.Drawing.Size(44, 30)
        Me.SaveToImg.TabIndex = 73
        Me.SaveToImg.Text = "存图"
        Me.title.SetToolTip(Me.SaveToImg, "将页面另存为图片文件")
        Me.SaveToImg.UseVisualStyleBackColor = False
        '
        'PrintView2
        '
        Me.PrintView2.BackgroundImage = CType(resources.GetObject("PrintView2.BackgroundImage"), System.Drawing.Image)
        Me.PrintView2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PrintView2.FlatAppearance.BorderSize = 0
        Me.PrintView2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintView2.Location = New System.Drawing.Point(34, 17)
        Me.PrintView2.Name = "PrintView2"
        Me.PrintView2.Size = New System.Drawing.Size(28, 37)
        Me.PrintView2.TabIndex = 72
        Me.PrintView2.UseVisualStyleBackColor = True
        '
        'GoPrint2
        '
        Me.GoPrint2.BackgroundImage = CType(resources.GetObject("GoPrint2.BackgroundImage"), System.Drawing.Image)
        Me.GoPrint2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GoPrint2.FlatAppearance.BorderSize = 0
        Me.GoPrint2.Location = New System.Drawing.Point(7, 13)
        Me.GoPrint2.Name = "GoPrint2"
        Me.GoPrint2.Size = New System.Drawing.Size(93, 50)
        Me.GoPrint2.TabIndex = 71
        Me.GoPrint2.UseVisualStyleBackColor = True
        '
        'urlText
        '
        Me.urlText.Location = New System.Drawing.Point(495, 714)
        Me.urlText.Name = "urlText"
        Me.urlText.Size = New System.Drawing.Size(627, 21)
        Me.urlText.TabIndex = 75
        Me.urlText.Text = "地址栏或页面传参"
        Me.title.SetToolTip(Me.urlText, "复制上url 后双击可连接过去")
        Me.urlText.Visible = False
        '
        'tovbTimer
        '
        Me.tovbTimer.Interval = 200
        Me.tovbTimer.Tag = "web访问url连接定时通讯"
        '
        'tempTimer
        '
        Me.tempTimer.Interval = 6000
        Me.tempTimer.Tag = "临时缓存替剪粘板定时通讯"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(1024, 320)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(108, 155)
        Me.GroupBox2.TabIndex = 74
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "页面存图片 设置"
        Me.GroupBox2.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "高度"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "宽度"
        '
        'closeTimer
        '
        Me.closeTimer.Interval = 3000
        Me.closeTimer.Tag = "稍后自动关窗"
        '
        'showForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1164, 762)
        Me.Controls.Add(Me.urlText)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.msgFrame)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "showForm1"
        Me.Text = "showForm1"
        Me.msgFrame.ResumeLayout(False)
        Me.msgFrame.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msgFrame As System.Windows.Forms.GroupBox
    Friend WithEvents showLabel As System.Windows.Forms.Label
    Friend WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents msgFrameTimer As System.Windows.Forms.Timer
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PrintView2 As System.Windows.Forms.Button
    Friend WithEvents GoPrint2 As System.Windows.Forms.Button
    Friend WithEvents tovbTimer As System.Windows.Forms.Timer
    Friend WithEvents tempTimer As System.Windows.Forms.Timer
    Friend WithEvents LocalToWeb As System.Windows.Forms.Button
    Friend WithEvents SaveDanB2 As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents SaveToImg As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents closeTimer As System.Windows.Forms.Timer
    Friend WithEvents urlText As System.Windows.Forms.TextBox
    Friend WithEvents SXBox As System.Windows.Forms.Button
End Class
