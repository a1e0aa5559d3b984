<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.MenuBox = New System.Windows.Forms.GroupBox()
        Me.Web1 = New System.Windows.Forms.WebBrowser()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GetTOAll = New System.Windows.Forms.Button()
        Me.start = New System.Windows.Forms.Button()
        Me.PSetup = New System.Windows.Forms.Button()
        Me.PViewA = New System.Windows.Forms.Button()
        Me.DelB = New System.Windows.Forms.Button()
        Me.EditB = New System.Windows.Forms.Button()
        Me.PrintA = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.title = New System.Windows.Forms.ToolTip(Me.components)
        Me.loadFrm = New System.Windows.Forms.Timer(Me.components)
        Me.HuaDanPage = New myGroupBox()
        Me.HeJiTR = New System.Windows.Forms.TableLayoutPanel()
        Me.ShowDanRightText2V = New System.Windows.Forms.Label()
        Me.Table = New System.Windows.Forms.TableLayoutPanel()
        Me.FTextDown1 = New myGroupBox()
        Me.TextDown1V = New System.Windows.Forms.Label()
        Me.FTextUP1 = New myGroupBox()
        Me.CopyV = New System.Windows.Forms.Label()
        Me.songHuaDateV = New System.Windows.Forms.Label()
        Me.HuaDanHaoV = New System.Windows.Forms.Label()
        Me.FTextUP1V = New System.Windows.Forms.Label()
        Me.GongSiNameV = New System.Windows.Forms.Label()
        Me.MyPageBox = New myGroupBox()
        Me.MenuBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.HuaDanPage.SuspendLayout()
        Me.FTextDown1.SuspendLayout()
        Me.FTextUP1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'MenuBox
        '
        Me.MenuBox.Controls.Add(Me.Web1)
        Me.MenuBox.Controls.Add(Me.GroupBox1)
        Me.MenuBox.Controls.Add(Me.PSetup)
        Me.MenuBox.Controls.Add(Me.PViewA)
        Me.MenuBox.Controls.Add(Me.DelB)
        Me.MenuBox.Controls.Add(Me.EditB)
        Me.MenuBox.Controls.Add(Me.PrintA)
        Me.MenuBox.Controls.Add(Me.ShapeContainer1)
        Me.MenuBox.Location = New System.Drawing.Point(800, 0)
        Me.MenuBox.Name = "MenuBox"
        Me.MenuBox.Size = New System.Drawing.Size(339, 649)
        Me.MenuBox.TabIndex = 31
        Me.MenuBox.TabStop = False
        '
        'Web1
        '
        Me.Web1.Location = New System.Drawing.Point(12, 144)
        Me.Web1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web1.Name = "Web1"
        Me.Web1.ScrollBarsEnabled = False
        Me.Web1.Size = New System.Drawing.Size(317, 308)
        Me.Web1.TabIndex = 42
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.GetTOAll)
        Me.GroupBox1.Controls.Add(Me.start)
        Me.GroupBox1.Location = New System.Drawing.Point(39, 463)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 168)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 61)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(249, 100)
        Me.TextBox1.TabIndex = 29
        '
        'GetTOAll
        '
        Me.GetTOAll.BackgroundImage = My.Resources.Resources.bor4bg
        Me.GetTOAll.Location = New System.Drawing.Point(6, 20)
        Me.GetTOAll.Name = "GetTOAll"
        Me.GetTOAll.Size = New System.Drawing.Size(70, 35)
        Me.GetTOAll.TabIndex = 28
        Me.GetTOAll.Text = "循环导出所有组件"
        Me.GetTOAll.UseVisualStyleBackColor = True
        '
        'start
        '
        Me.start.BackgroundImage = My.Resources.Resources.bor4bg
        Me.start.Location = New System.Drawing.Point(90, 20)
        Me.start.Name = "start"
        Me.start.Size = New System.Drawing.Size(70, 35)
        Me.start.TabIndex = 15
        Me.start.Text = "重新载入"
        Me.start.UseVisualStyleBackColor = True
        '
        'PSetup
        '
        Me.PSetup.BackgroundImage = My.Resources.Resources.bor4bg
        Me.PSetup.Location = New System.Drawing.Point(224, 78)
        Me.PSetup.Name = "PSetup"
        Me.PSetup.Size = New System.Drawing.Size(70, 35)
        Me.PSetup.TabIndex = 40
        Me.PSetup.Text = "打印设置"
        Me.PSetup.UseVisualStyleBackColor = True
        '
        'PViewA
        '
        Me.PViewA.BackgroundImage = My.Resources.Resources.bor4bg
        Me.PViewA.Location = New System.Drawing.Point(133, 79)
        Me.PViewA.Name = "PViewA"
        Me.PViewA.Size = New System.Drawing.Size(70, 35)
        Me.PViewA.TabIndex = 39
        Me.PViewA.Text = "快速预览"
        Me.title.SetToolTip(Me.PViewA, "鼠标右击[高清预览]  左击[快速预览]")
        Me.PViewA.UseVisualStyleBackColor = True
        '
        'DelB
        '
        Me.DelB.BackgroundImage = My.Resources.Resources.bor4bg
        Me.DelB.Location = New System.Drawing.Point(224, 20)
        Me.DelB.Name = "DelB"
        Me.DelB.Size = New System.Drawing.Size(70, 35)
        Me.DelB.TabIndex = 31
        Me.DelB.Text = "删除"
        Me.DelB.UseVisualStyleBackColor = True
        '
        'EditB
        '
        Me.EditB.BackgroundImage = My.Resources.Resources.bor4bg
        Me.EditB.Location = New System.Drawing.Point(39, 20)
        Me.EditB.Name = "EditB"
        Me.EditB.Size = New System.Drawing.Size(70, 35)
        Me.EditB.TabIndex = 30
        Me.EditB.Text = "修改"
        Me.EditB.UseVisualStyleBackColor = True
        '
        'PrintA
        '
        Me.PrintA.BackgroundImage = My.Resources.Resources.bor4bg
        Me.PrintA.Location = New System.Drawing.Point(39, 79)
        Me.PrintA.Name = "PrintA"
        Me.PrintA.Size = New System.Drawing.Size(70, 35)
        Me.PrintA.TabIndex = 9
        Me.PrintA.Text = "快速打印"
        Me.title.SetToolTip(Me.PrintA, "鼠标右击[高清打印]  左击[快速打印]")
        Me.PrintA.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(333, 629)
        Me.ShapeContainer1.TabIndex = 43
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Blue
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 3
        Me.LineShape1.X2 = 328
        Me.LineShape1.Y1 = 115
        Me.LineShape1.Y2 = 115
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'title
        '
        Me.title.AutoPopDelay = 8000
        Me.title.InitialDelay = 300
        Me.title.IsBalloon = True
        Me.title.ReshowDelay = 100
        '
        'loadFrm
        '
        Me.loadFrm.Enabled = True
        Me.loadFrm.Interval = 1
        '
        'HuaDanPage
        '
        Me.HuaDanPage.ActualBackColor = System.Drawing.Color.White
        Me.HuaDanPage.BackColor = System.Drawing.Color.Transparent
        Me.HuaDanPage.BackgroundImage = My.Resources.Resources.白底
        Me.HuaDanPage.Controls.Add(Me.HeJiTR)
        Me.HuaDanPage.Controls.Add(Me.ShowDanRightText2V)
        Me.HuaDanPage.Controls.Add(Me.Table)
        Me.HuaDanPage.Controls.Add(Me.FTextDown1)
        Me.HuaDanPage.Controls.Add(Me.FTextUP1)
        Me.HuaDanPage.Location = New System.Drawing.Point(46, 53)
        Me.HuaDanPage.Name = "HuaDanPage"
        Me.HuaDanPage.Size = New System.Drawing.Size(715, 530)
        Me.HuaDanPage.TabIndex = 26
        Me.HuaDanPage.TabStop = False
        '
        'HeJiTR
        '
        Me.HeJiTR.BackColor = System.Drawing.Color.White
        Me.HeJiTR.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.HeJiTR.ColumnCount = 1
        Me.HeJiTR.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.HeJiTR.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.HeJiTR.ForeColor = System.Drawing.Color.Black
        Me.HeJiTR.Location = New System.Drawing.Point(6, 305)
        Me.HeJiTR.Name = "HeJiTR"
        Me.HeJiTR.RowCount = 1
        Me.HeJiTR.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.HeJiTR.Size = New System.Drawing.Size(668, 41)
        Me.HeJiTR.TabIndex = 31
        '
        'ShowDanRightText2V
        '
        Me.ShowDanRightText2V.Location = New System.Drawing.Point(689, 51)
        Me.ShowDanRightText2V.Name = "ShowDanRightText2V"
        Me.ShowDanRightText2V.Size = New System.Drawing.Size(20, 326)
        Me.ShowDanRightText2V.TabIndex = 30
        Me.ShowDanRightText2V.Text = "白色:存根　　红色:回单　　黄色:客户　　蓝色:财务"
        Me.ShowDanRightText2V.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Table
        '
        Me.Table.AutoSize = True
        Me.Table.BackColor = System.Drawing.Color.White
        Me.Table.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Table.ColumnCount = 3
        Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table.ForeColor = System.Drawing.Color.Black
        Me.Table.Location = New System.Drawing.Point(6, 126)
        Me.Table.Margin = New System.Windows.Forms.Padding(0)
        Me.Table.Name = "Table"
        Me.Table.RowCount = 2
        Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table.Size = New System.Drawing.Size(668, 176)
        Me.Table.TabIndex = 29
        '
        'FTextDown1
        '
        Me.FTextDown1.ActualBackColor = System.Drawing.Color.Empty
        Me.FTextDown1.BackColor = System.Drawing.Color.Transparent
        Me.FTextDown1.Controls.Add(Me.TextDown1V)
        Me.FTextDown1.Location = New System.Drawing.Point(0, 350)
        Me.FTextDown1.Name = "FTextDown1"
        Me.FTextDown1.Size = New System.Drawing.Size(674, 121)
        Me.FTextDown1.TabIndex = 25
        Me.FTextDown1.TabStop = False
        '
        'TextDown1V
        '
        Me.TextDown1V.AutoSize = True
        Me.TextDown1V.Location = New System.Drawing.Point(6, 17)
        Me.TextDown1V.Name = "TextDown1V"
        Me.TextDown1V.Size = New System.Drawing.Size(143, 12)
        Me.TextDown1V.TabIndex = 18
        Me.TextDown1V.Text = "收货单位及经手人(盖章):"
        '
        'FTextUP1
        '
        Me.FTextUP1.ActualBackColor = System.Drawing.Color.Empty
        Me.FTextUP1.BackColor = System.Drawing.Color.Transparent
        Me.FTextUP1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FTextUP1.Controls.Add(Me.CopyV)
        Me.FTextUP1.Controls.Add(Me.songHuaDateV)
        Me.FTextUP1.Controls.Add(Me.HuaDanHaoV)
        Me.FTextUP1.Controls.Add(Me.FTextUP1V)
        Me.FTextUP1.Controls.Add(Me.GongSiNameV)
        Me.FTextUP1.Location = New System.Drawing.Point(0, 0)
        Me.FTextUP1.Name = "FTextUP1"
        Me.FTextUP1.Size = New System.Drawing.Size(674, 123)
        Me.FTextUP1.TabIndex = 24
        Me.FTextUP1.TabStop = False
        '
        'CopyV
        '
        Me.CopyV.AutoSize = True
        Me.CopyV.Location = New System.Drawing.Point(100, 37)
        Me.CopyV.Name = "CopyV"
        Me.CopyV.Size = New System.Drawing.Size(239, 12)
        Me.CopyV.TabIndex = 18
        Me.CopyV.Text = "示例软件 免费下载 www.vendor.example"
        Me.CopyV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CopyV.Visible = False
        '
        'songHuaDateV
        '
        Me.songHuaDateV.AutoSize = True
        Me.songHuaDateV.Location = New System.Drawing.Point(375, 70)
        Me.songHuaDateV.Name = "songHuaDateV"
        Me.songHuaDateV.Size = New System.Drawing.Size(53, 12)
        Me.songHuaDateV.TabIndex = 18
        Me.songHuaDateV.Text = "日　期："
        '
        'HuaDanHaoV
        '
        Me.HuaDanHaoV.AutoSize = True
        Me.HuaDanHaoV.Location = New System.Drawing.Point(375, 52)
        Me.HuaDanHaoV.Name = "HuaDanHaoV"
        Me.HuaDanHaoV.Size = New System.Drawing.Size(53, 12)
        Me.HuaDanHaoV.TabIndex = 17
        Me.HuaDanHaoV.Text = "单号№："
        '
        'FTextUP1V
        '
        Me.FTextUP1V.AutoSize = True
        Me.FTextUP1V.Location = New System.Drawing.Point(6, 51)
        Me.FTextUP1V.Name = "FTextUP1V"
        Me.FTextUP1V.Size = New System.Drawing.Size(53, 12)
        Me.FTextUP1V.TabIndex = 16
        Me.FTextUP1V.Text = "收货单位"
        '
        'GongSiNameV
        '
        Me.GongSiNameV.AutoSize = True
        Me.GongSiNameV.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GongSiNameV.Location = New System.Drawing.Point(98, 17)
        Me.GongSiNameV.Name = "GongSiNameV"
        Me.GongSiNameV.Size = New System.Drawing.Size(229, 20)
        Me.GongSiNameV.TabIndex = 14
        Me.GongSiNameV.Text = "示例公司"
        '
        'MyPageBox
        '
        Me.MyPageBox.ActualBackColor = System.Drawing.Color.Transparent
        Me.MyPageBox.BackColor = System.Drawing.Color.Transparent
        Me.MyPageBox.BackgroundImage = My.Resources.Resources.白底
        Me.MyPageBox.Location = New System.Drawing.Point(0, 0)
        Me.MyPageBox.Name = "MyPageBox"
        Me.MyPageBox.Size = New System.Drawing.Size(773, 631)
        Me.MyPageBox.TabIndex = 32
        Me.MyPageBox.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1151, 722)
        Me.Controls.Add(Me.MenuBox)
        Me.Controls.Add(Me.HuaDanPage)
        Me.Controls.Add(Me.MyPageBox)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.MenuBox.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.HuaDanPage.ResumeLayout(False)
        Me.HuaDanPage.PerformLayout()
        Me.FTextDown1.ResumeLayout(False)
        Me.FTextDown1.PerformLayout()
        Me.FTextUP1.ResumeLayout(False)
        Me.FTextUP1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents start As System.Windows.Forms.Button
    Friend WithEvents PrintA As System.Windows.Forms.Button
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents HuaDanPage As myGroupBox
    Friend WithEvents FTextDown1 As myGroupBox
    Friend WithEvents TextDown1V As System.Windows.Forms.Label
    Friend WithEvents FTextUP1 As myGroupBox
    Friend WithEvents FTextUP1V As System.Windows.Forms.Label
    Friend WithEvents GongSiNameV As System.Windows.Forms.Label
    Friend WithEvents Table As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ShowDanRightText2V As System.Windows.Forms.Label
    Friend WithEvents songHuaDateV As System.Windows.Forms.Label
    Friend WithEvents HuaDanHaoV As System.Windows.Forms.Label
    Friend WithEvents HeJiTR As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GetTOAll As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents EditB As System.Windows.Forms.Button
    Friend WithEvents MenuBox As System.Windows.Forms.GroupBox
    Friend WithEvents DelB As System.Windows.Forms.Button
    Friend WithEvents MyPageBox As myGroupBox
    Friend WithEvents PViewA As System.Windows.Forms.Button
    Friend WithEvents PSetup As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents CopyV As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents loadFrm As System.Windows.Forms.Timer
    Friend WithEvents Web1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape

End Class
