<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RepShow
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RepShow))
		Me.MenuBox = New System.Windows.Forms.GroupBox
		Me.SetupC = New System.Windows.Forms.Button
		Me.Label26TitleV = New System.Windows.Forms.Label
		Me.PrintB = New System.Windows.Forms.Button
		Me.RopFileSe = New System.Windows.Forms.ComboBox
		Me.PSetup = New System.Windows.Forms.Button
		Me.PViewA = New System.Windows.Forms.Button
		Me.PrintA = New System.Windows.Forms.Button
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.noJinEB = New System.Windows.Forms.Button
		Me.GSNameToB = New System.Windows.Forms.Button
		Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Button1 = New System.Windows.Forms.Button
		Me.DelB = New System.Windows.Forms.Button
		Me.EditB = New System.Windows.Forms.Button
		Me.AxGRPrintViewer1 = New Axgregn6Lib.AxGRPrintViewer
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.title = New System.Windows.Forms.ToolTip(Me.components)
		Me.Label1TitleV = New System.Windows.Forms.Label
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.EditBox1 = New System.Windows.Forms.GroupBox
		Me.BBox = New System.Windows.Forms.GroupBox
		Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.MenuBox.SuspendLayout()
		CType(Me.AxGRPrintViewer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.EditBox1.SuspendLayout()
		Me.BBox.SuspendLayout()
		Me.SuspendLayout()
		'
		'MenuBox
		'
		Me.MenuBox.Controls.Add(Me.SetupC)
		Me.MenuBox.Controls.Add(Me.Label26TitleV)
		Me.MenuBox.Controls.Add(Me.PrintB)
		Me.MenuBox.Controls.Add(Me.RopFileSe)
		Me.MenuBox.Controls.Add(Me.PSetup)
		Me.MenuBox.Controls.Add(Me.PViewA)
		Me.MenuBox.Controls.Add(Me.PrintA)
		Me.MenuBox.Controls.Add(Me.ShapeContainer1)
		Me.MenuBox.Location = New System.Drawing.Point(942, 165)
		Me.MenuBox.Name = "MenuBox"
		Me.MenuBox.Size = New System.Drawing.Size(115, 345)
		Me.MenuBox.TabIndex = 32
		Me.MenuBox.TabStop = False
		'
		'SetupC
		'
		Me.SetupC.BackgroundImage = My.Resources.Resources.bor4bg
		Me.SetupC.Location = New System.Drawing.Point(24, 306)
		Me.SetupC.Name = "SetupC"
		Me.SetupC.Size = New System.Drawing.Size(70, 25)
		Me.SetupC.TabIndex = 100
		Me.SetupC.Text = "模板生成"
		Me.title.SetToolTip(Me.SetupC, "打开设置,生成模板")
		Me.SetupC.UseVisualStyleBackColor = True
		Me.SetupC.Visible = False
		'
		'Label26TitleV
		'
		Me.Label26TitleV.AutoSize = True
		Me.Label26TitleV.Location = New System.Drawing.Point(21, 191)
		Me.Label26TitleV.Name = "Label26TitleV"
		Me.Label26TitleV.Size = New System.Drawing.Size(77, 12)
		Me.Label26TitleV.TabIndex = 96
		Me.Label26TitleV.Text = "切换模板格式"
		'
		'PrintB
		'
		Me.PrintB.BackgroundImage = My.Resources.Resources.bor4bg
		Me.PrintB.Location = New System.Drawing.Point(25, 126)
		Me.PrintB.Name = "PrintB"
		Me.PrintB.Size = New System.Drawing.Size(70, 35)
		Me.PrintB.TabIndex = 45
		Me.PrintB.Text = "直接打印"
		Me.title.SetToolTip(Me.PrintB, "用默认打印机直接打印")
		Me.PrintB.UseVisualStyleBackColor = True
		'
		'RopFileSe
		'
		Me.RopFileSe.FormattingEnabled = True
		Me.RopFileSe.Items.AddRange(New Object() {"格式1", "格式2", "格式3", "格式4", "POS小票"})
		Me.RopFileSe.Location = New System.Drawing.Point(25, 211)
		Me.RopFileSe.Name = "RopFileSe"
		Me.RopFileSe.Size = New System.Drawing.Size(66, 20)
		Me.RopFileSe.TabIndex = 44
		'
		'PSetup
		'
		Me.PSetup.BackgroundImage = My.Resources.Resources.bor4bg
		Me.PSetup.Location = New System.Drawing.Point(25, 244)
		Me.PSetup.Name = "PSetup"
		Me.PSetup.Size = New System.Drawing.Size(70, 35)
		Me.PSetup.TabIndex = 40
		Me.PSetup.Text = "打印设置"
		Me.PSetup.UseVisualStyleBackColor = True
		'
		'PViewA
		'
		Me.PViewA.BackgroundImage = My.Resources.Resources.bor4bg
		Me.PViewA.Location = New System.Drawing.Point(25, 26)
		Me.PViewA.Name = "PViewA"
		Me.PViewA.Size = New System.Drawing.Size(70, 35)
		Me.PViewA.TabIndex = 39
		Me.PViewA.Text = "打印预览"
		Me.PViewA.UseVisualStyleBackColor = True
		'
		'PrintA
		'
		Me.PrintA.BackgroundImage = My.Resources.Resources.bor4bg
		Me.PrintA.Location = New System.Drawing.Point(25, 77)
		Me.PrintA.Name = "PrintA"
		Me.PrintA.Size = New System.Drawing.Size(70, 35)
		Me.PrintA.TabIndex = 9
		Me.PrintA.Text = "选择打印"
		Me.title.SetToolTip(Me.PrintA, "选择打印机进行打印")
		Me.PrintA.UseVisualStyleBackColor = True
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(3, 17)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3, Me.LineShape1})
		Me.ShapeContainer1.Size = New System.Drawing.Size(109, 325)
		Me.ShapeContainer1.TabIndex = 43
		Me.ShapeContainer1.TabStop = False
		'
		'LineShape3
		'
		Me.LineShape3.BorderColor = System.Drawing.Color.Blue
		Me.LineShape3.Name = "LineShape3"
		Me.LineShape3.X1 = -1
		Me.LineShape3.X2 = 112
		Me.LineShape3.Y1 = 276
		Me.LineShape3.Y2 = 276
		'
		'LineShape1
		'
		Me.LineShape1.BorderColor = System.Drawing.Color.Blue
		Me.LineShape1.Name = "LineShape1"
		Me.LineShape1.X1 = -1
		Me.LineShape1.X2 = 112
		Me.LineShape1.Y1 = 162
		Me.LineShape1.Y2 = 162
		'
		'noJinEB
		'
		Me.noJinEB.BackgroundImage = My.Resources.Resources.bor4bg
		Me.noJinEB.Location = New System.Drawing.Point(23, 72)
		Me.noJinEB.Name = "noJinEB"
		Me.noJinEB.Size = New System.Drawing.Size(70, 35)
		Me.noJinEB.TabIndex = 30
		Me.noJinEB.Text = "隐藏金额"
		Me.noJinEB.UseVisualStyleBackColor = True
		'
		'GSNameToB
		'
		Me.GSNameToB.BackgroundImage = My.Resources.Resources.bor4bg
		Me.GSNameToB.Location = New System.Drawing.Point(23, 24)
		Me.GSNameToB.Name = "GSNameToB"
		Me.GSNameToB.Size = New System.Drawing.Size(70, 35)
		Me.GSNameToB.TabIndex = 30
		Me.GSNameToB.Text = "切换名称"
		Me.GSNameToB.UseVisualStyleBackColor = True
		'
		'LineShape2
		'
		Me.LineShape2.BorderColor = System.Drawing.Color.Blue
		Me.LineShape2.Name = "LineShape2"
		Me.LineShape2.X1 = -2
		Me.LineShape2.X2 = 111
		Me.LineShape2.Y1 = 114
		Me.LineShape2.Y2 = 114
		'
		'Button1
		'
		Me.Button1.BackgroundImage = My.Resources.Resources.bor4bg
		Me.Button1.Location = New System.Drawing.Point(25, 144)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(70, 35)
		Me.Button1.TabIndex = 31
		Me.Button1.Text = "保存设置"
		Me.Button1.UseVisualStyleBackColor = True
		Me.Button1.Visible = False
		'
		'DelB
		'
		Me.DelB.BackgroundImage = My.Resources.Resources.bor4bg
		Me.DelB.Location = New System.Drawing.Point(24, 84)
		Me.DelB.Name = "DelB"
		Me.DelB.Size = New System.Drawing.Size(70, 35)
		Me.DelB.TabIndex = 31
		Me.DelB.Text = "删除"
		Me.DelB.UseVisualStyleBackColor = True
		'
		'EditB
		'
		Me.EditB.BackgroundImage = My.Resources.Resources.bor4bg
		Me.EditB.Location = New System.Drawing.Point(24, 24)
		Me.EditB.Name = "EditB"
		Me.EditB.Size = New System.Drawing.Size(70, 35)
		Me.EditB.TabIndex = 30
		Me.EditB.Text = "修改"
		Me.EditB.UseVisualStyleBackColor = True
		'
		'AxGRPrintViewer1
		'
		Me.AxGRPrintViewer1.Enabled = True
		Me.AxGRPrintViewer1.Location = New System.Drawing.Point(2, 2)
		Me.AxGRPrintViewer1.Name = "AxGRPrintViewer1"
		Me.AxGRPrintViewer1.OcxState = CType(resources.GetObject("AxGRPrintViewer1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxGRPrintViewer1.Size = New System.Drawing.Size(900, 758)
		Me.AxGRPrintViewer1.TabIndex = 0
		Me.title.SetToolTip(Me.AxGRPrintViewer1, "水印文字 只在预览中显示 实际不打印")
		'
		'title
		'
		Me.title.AutoPopDelay = 8000
		Me.title.InitialDelay = 300
		Me.title.IsBalloon = True
		Me.title.ReshowDelay = 100
		'
		'Label1TitleV
		'
		Me.Label1TitleV.AutoSize = True
		Me.Label1TitleV.Location = New System.Drawing.Point(926, 716)
		Me.Label1TitleV.Name = "Label1TitleV"
		Me.Label1TitleV.Size = New System.Drawing.Size(131, 36)
		Me.Label1TitleV.TabIndex = 96
		Me.Label1TitleV.Text = "关于预览中  水印文字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "只在预览中 实际不打印"
		Me.Label1TitleV.Visible = False
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.White
		Me.Panel1.Location = New System.Drawing.Point(736, 66)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(123, 55)
		Me.Panel1.TabIndex = 97
		'
		'EditBox1
		'
		Me.EditBox1.Controls.Add(Me.Button1)
		Me.EditBox1.Controls.Add(Me.EditB)
		Me.EditBox1.Controls.Add(Me.DelB)
		Me.EditBox1.Location = New System.Drawing.Point(941, 509)
		Me.EditBox1.Name = "EditBox1"
		Me.EditBox1.Size = New System.Drawing.Size(115, 198)
		Me.EditBox1.TabIndex = 98
		Me.EditBox1.TabStop = False
		'
		'BBox
		'
		Me.BBox.Controls.Add(Me.noJinEB)
		Me.BBox.Controls.Add(Me.GSNameToB)
		Me.BBox.Controls.Add(Me.ShapeContainer2)
		Me.BBox.Location = New System.Drawing.Point(942, 14)
		Me.BBox.Name = "BBox"
		Me.BBox.Size = New System.Drawing.Size(116, 153)
		Me.BBox.TabIndex = 99
		Me.BBox.TabStop = False
		'
		'ShapeContainer2
		'
		Me.ShapeContainer2.Location = New System.Drawing.Point(3, 17)
		Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer2.Name = "ShapeContainer2"
		Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
		Me.ShapeContainer2.Size = New System.Drawing.Size(110, 133)
		Me.ShapeContainer2.TabIndex = 31
		Me.ShapeContainer2.TabStop = False
		'
		'RepShow
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1084, 761)
		Me.Controls.Add(Me.BBox)
		Me.Controls.Add(Me.EditBox1)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.Label1TitleV)
		Me.Controls.Add(Me.MenuBox)
		Me.Controls.Add(Me.AxGRPrintViewer1)
		Me.Name = "RepShow"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "RepShow"
		Me.MenuBox.ResumeLayout(False)
		Me.MenuBox.PerformLayout()
		CType(Me.AxGRPrintViewer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.EditBox1.ResumeLayout(False)
		Me.BBox.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents AxGRPrintViewer1 As Axgregn6Lib.AxGRPrintViewer
	Friend WithEvents MenuBox As System.Windows.Forms.GroupBox
	Friend WithEvents PSetup As System.Windows.Forms.Button
	Friend WithEvents PViewA As System.Windows.Forms.Button
	Friend WithEvents DelB As System.Windows.Forms.Button
	Friend WithEvents EditB As System.Windows.Forms.Button
	Friend WithEvents PrintA As System.Windows.Forms.Button
	Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Friend WithEvents RopFileSe As System.Windows.Forms.ComboBox
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents PrintB As System.Windows.Forms.Button
	Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents Label26TitleV As System.Windows.Forms.Label
    Friend WithEvents Label1TitleV As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GSNameToB As System.Windows.Forms.Button
    Friend WithEvents noJinEB As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents EditBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BBox As System.Windows.Forms.GroupBox
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents SetupC As System.Windows.Forms.Button
End Class
