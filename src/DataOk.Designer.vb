<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataOk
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
        Me.DataStart = New System.Windows.Forms.Button()
        Me.msgshow = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'DataStart
        '
        Me.DataStart.Location = New System.Drawing.Point(944, 38)
        Me.DataStart.Name = "DataStart"
        Me.DataStart.Size = New System.Drawing.Size(115, 27)
        Me.DataStart.TabIndex = 1
        Me.DataStart.Text = "DataStart"
        Me.DataStart.UseVisualStyleBackColor = True
        '
        'msgshow
        '
        Me.msgshow.Location = New System.Drawing.Point(12, 42)
        Me.msgshow.Multiline = True
        Me.msgshow.Name = "msgshow"
        Me.msgshow.Size = New System.Drawing.Size(926, 503)
        Me.msgshow.TabIndex = 2
        '
        'DataOk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1083, 568)
        Me.Controls.Add(Me.msgshow)
        Me.Controls.Add(Me.DataStart)
        Me.Name = "DataOk"
        Me.Text = "DataOk"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataStart As System.Windows.Forms.Button
    Friend WithEvents msgshow As System.Windows.Forms.TextBox
End Class
