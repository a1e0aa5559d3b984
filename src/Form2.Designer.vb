<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.HuaDanPage = New System.Windows.Forms.GroupBox()
        Me.Table = New System.Windows.Forms.TableLayoutPanel()
        Me.FTextDown1 = New System.Windows.Forms.GroupBox()
        Me.ShowDanTypeTextV = New System.Windows.Forms.Label()
        Me.KeFuTelV = New System.Windows.Forms.Label()
        Me.zhiDanV = New System.Windows.Forms.Label()
        Me.songHuaRenV = New System.Windows.Forms.Label()
        Me.souHuaRenTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FTextUP1 = New System.Windows.Forms.GroupBox()
        Me.souHuaDiZiTitleV = New System.Windows.Forms.Label()
        Me.GongSiNameV = New System.Windows.Forms.Label()
        Me.songHuaDateV = New System.Windows.Forms.Label()
        Me.HuaDanHaoV = New System.Windows.Forms.Label()
        Me.HuaDanPage.SuspendLayout()
        Me.FTextDown1.SuspendLayout()
        Me.FTextUP1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HuaDanPage
        '
        Me.HuaDanPage.BackColor = System.Drawing.Color.White
        Me.HuaDanPage.Controls.Add(Me.Table)
        Me.HuaDanPage.Controls.Add(Me.FTextDown1)
        Me.HuaDanPage.Controls.Add(Me.Label1)
        Me.HuaDanPage.Controls.Add(Me.FTextUP1)
        Me.HuaDanPage.Location = New System.Drawing.Point(45, 12)
        Me.HuaDanPage.Name = "HuaDanPage"
        Me.HuaDanPage.Size = New System.Drawing.Size(932, 503)
        Me.HuaDanPage.TabIndex = 21
        Me.HuaDanPage.TabStop = False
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
        Me.Table.Location = New System.Drawing.Point(113, 174)
        Me.Table.Name = "Table"
        Me.Table.RowCount = 2
        Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table.Size = New System.Drawing.Size(706, 155)
        Me.Table.TabIndex = 27
        '
        'FTextDown1
        '
        Me.FTextDown1.BackColor = System.Drawing.Color.White
        Me.FTextDown1.Controls.Add(Me.ShowDanTypeTextV)
        Me.FTextDown1.Controls.Add(Me.KeFuTelV)
        Me.FTextDown1.Controls.Add(Me.zhiDanV)
        Me.FTextDown1.Controls.Add(Me.songHuaRenV)
        Me.FTextDown1.Controls.Add(Me.souHuaRenTitle)
        Me.FTextDown1.Location = New System.Drawing.Point(55, 362)
        Me.FTextDown1.Name = "FTextDown1"
        Me.FTextDown1.Size = New System.Drawing.Size(719, 135)
        Me.FTextDown1.TabIndex = 23
        Me.FTextDown1.TabStop = False
        '
        'ShowDanTypeTextV
        '
        Me.ShowDanTypeTextV.AutoSize = True
        Me.ShowDanTypeTextV.Location = New System.Drawing.Point(91, 86)
        Me.ShowDanTypeTextV.Name = "ShowDanTypeTextV"
        Me.ShowDanTypeTextV.Size = New System.Drawing.Size(293, 12)
        Me.ShowDanTypeTextV.TabIndex = 27
        Me.ShowDanTypeTextV.Text = "白色:存根　　红色:回单　　黄色:客户　　蓝色:财务"
        '
        'KeFuTelV
        '
        Me.KeFuTelV.AutoSize = True
        Me.KeFuTelV.Location = New System.Drawing.Point(448, 36)
        Me.KeFuTelV.Name = "KeFuTelV"
        Me.KeFuTelV.Size = New System.Drawing.Size(125, 12)
        Me.KeFuTelV.TabIndex = 26
        Me.KeFuTelV.Text = "客服电话:10000000000"
        '
        'zhiDanV
        '
        Me.zhiDanV.AutoSize = True
        Me.zhiDanV.Location = New System.Drawing.Point(286, 36)
        Me.zhiDanV.Name = "zhiDanV"
        Me.zhiDanV.Size = New System.Drawing.Size(71, 12)
        Me.zhiDanV.TabIndex = 25
        Me.zhiDanV.Text = "制单:张先生"
        '
        'songHuaRenV
        '
        Me.songHuaRenV.AutoSize = True
        Me.songHuaRenV.Location = New System.Drawing.Point(448, 65)
        Me.songHuaRenV.Name = "songHuaRenV"
        Me.songHuaRenV.Size = New System.Drawing.Size(179, 12)
        Me.songHuaRenV.TabIndex = 24
        Me.songHuaRenV.Text = "送货单位及经手人(盖章):陈先生"
        '
        'souHuaRenTitle
        '
        Me.souHuaRenTitle.AutoSize = True
        Me.souHuaRenTitle.Location = New System.Drawing.Point(91, 36)
        Me.souHuaRenTitle.Name = "souHuaRenTitle"
        Me.souHuaRenTitle.Size = New System.Drawing.Size(143, 12)
        Me.souHuaRenTitle.TabIndex = 23
        Me.souHuaRenTitle.Text = "收货单位及经手人(盖章):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(783, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 12)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "文字 竖2 如不用可在设置中留空不显示"
        '
        'FTextUP1
        '
        Me.FTextUP1.BackColor = System.Drawing.Color.White
        Me.FTextUP1.Controls.Add(Me.souHuaDiZiTitleV)
        Me.FTextUP1.Controls.Add(Me.GongSiNameV)
        Me.FTextUP1.Controls.Add(Me.songHuaDateV)
        Me.FTextUP1.Controls.Add(Me.HuaDanHaoV)
        Me.FTextUP1.Location = New System.Drawing.Point(55, 15)
        Me.FTextUP1.Name = "FTextUP1"
        Me.FTextUP1.Size = New System.Drawing.Size(719, 115)
        Me.FTextUP1.TabIndex = 20
        Me.FTextUP1.TabStop = False
        '
        'souHuaDiZiTitleV
        '
        Me.souHuaDiZiTitleV.AutoSize = True
        Me.souHuaDiZiTitleV.Location = New System.Drawing.Point(192, 70)
        Me.souHuaDiZiTitleV.Name = "souHuaDiZiTitleV"
        Me.souHuaDiZiTitleV.Size = New System.Drawing.Size(59, 12)
        Me.souHuaDiZiTitleV.TabIndex = 18
        Me.souHuaDiZiTitleV.Text = "收货地址:"
        '
        'GongSiNameV
        '
        Me.GongSiNameV.AutoSize = True
        Me.GongSiNameV.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GongSiNameV.Location = New System.Drawing.Point(283, 32)
        Me.GongSiNameV.Name = "GongSiNameV"
        Me.GongSiNameV.Size = New System.Drawing.Size(243, 21)
        Me.GongSiNameV.TabIndex = 17
        Me.GongSiNameV.Text = "451货单打印-大众进销存"
        '
        'songHuaDateV
        '
        Me.songHuaDateV.AutoSize = True
        Me.songHuaDateV.Location = New System.Drawing.Point(629, 65)
        Me.songHuaDateV.Name = "songHuaDateV"
        Me.songHuaDateV.Size = New System.Drawing.Size(77, 12)
        Me.songHuaDateV.TabIndex = 15
        Me.songHuaDateV.Text = "songHuaDateV"
        '
        'HuaDanHaoV
        '
        Me.HuaDanHaoV.AutoSize = True
        Me.HuaDanHaoV.Location = New System.Drawing.Point(641, 45)
        Me.HuaDanHaoV.Name = "HuaDanHaoV"
        Me.HuaDanHaoV.Size = New System.Drawing.Size(65, 12)
        Me.HuaDanHaoV.TabIndex = 14
        Me.HuaDanHaoV.Text = "HuaDanHaoV"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1230, 593)
        Me.Controls.Add(Me.HuaDanPage)
        Me.Name = "Form2"
        Me.Text = "Form2"
        Me.HuaDanPage.ResumeLayout(False)
        Me.HuaDanPage.PerformLayout()
        Me.FTextDown1.ResumeLayout(False)
        Me.FTextDown1.PerformLayout()
        Me.FTextUP1.ResumeLayout(False)
        Me.FTextUP1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HuaDanPage As System.Windows.Forms.GroupBox
    Friend WithEvents FTextDown1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FTextUP1 As System.Windows.Forms.GroupBox
    Friend WithEvents songHuaDateV As System.Windows.Forms.Label
    Friend WithEvents HuaDanHaoV As System.Windows.Forms.Label
    Friend WithEvents souHuaDiZiTitleV As System.Windows.Forms.Label
    Friend WithEvents GongSiNameV As System.Windows.Forms.Label
    Friend WithEvents ShowDanTypeTextV As System.Windows.Forms.Label
    Friend WithEvents KeFuTelV As System.Windows.Forms.Label
    Friend WithEvents zhiDanV As System.Windows.Forms.Label
    Friend WithEvents songHuaRenV As System.Windows.Forms.Label
    Friend WithEvents souHuaRenTitle As System.Windows.Forms.Label
    Friend WithEvents Table As System.Windows.Forms.TableLayoutPanel
End Class
