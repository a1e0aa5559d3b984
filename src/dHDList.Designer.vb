<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dHDList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dHDList))
        Me.DZBox = New System.Windows.Forms.GroupBox()
        Me.GoToExcelKL = New System.Windows.Forms.Button()
        Me.GoToExcelDZ = New System.Windows.Forms.Button()
        Me.DZDGV = New ixvizo.MyDataGrid()
        Me.KLDGV = New ixvizo.MyDataGrid()
        Me.TimerShowDGV = New System.Windows.Forms.Timer(Me.components)
        Me.DZBox.SuspendLayout()
        CType(Me.DZDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KLDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DZBox
        '
        Me.DZBox.Controls.Add(Me.GoToExcelKL)
        Me.DZBox.Controls.Add(Me.GoToExcelDZ)
        Me.DZBox.Controls.Add(Me.DZDGV)
        Me.DZBox.Controls.Add(Me.KLDGV)
        Me.DZBox.Location = New System.Drawing.Point(10, 14)
        Me.DZBox.Name = "DZBox"
        Me.DZBox.Size = New System.Drawing.Size(977, 617)
        Me.DZBox.TabIndex = 75
        Me.DZBox.TabStop = False
        '
        'GoToExcelKL
        '
        Me.GoToExcelKL.BackgroundImage = CType(resources.GetObject("GoToExcelKL.BackgroundImage"), System.Drawing.Image)
        Me.GoToExcelKL.Location = New System.Drawing.Point(690, 11)
        Me.GoToExcelKL.Name = "GoToExcelKL"
        Me.GoToExcelKL.Size = New System.Drawing.Size(99, 35)
        Me.GoToExcelKL.TabIndex = 75
        Me.GoToExcelKL.Text = "出入库量导出"
        Me.GoToExcelKL.UseVisualStyleBackColor = True
        '
        'GoToExcelDZ
        '
        Me.GoToExcelDZ.BackgroundImage = CType(resources.GetObject("GoToExcelDZ.BackgroundImage"), System.Drawing.Image)
        Me.GoToExcelDZ.Location = New System.Drawing.Point(258, 11)
        Me.GoToExcelDZ.Name = "GoToExcelDZ"
        Me.GoToExcelDZ.Size = New System.Drawing.Size(139, 35)
        Me.GoToExcelDZ.TabIndex = 74
        Me.GoToExcelDZ.Text = "对账单导出"
        Me.GoToExcelDZ.UseVisualStyleBackColor = True
        '
        'DZDGV
        '
        Me.DZDGV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DZDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DZDGV.Location = New System.Drawing.Point(6, 48)
        Me.DZDGV.Name = "DZDGV"
        Me.DZDGV.RowHeadersVisible = False
        Me.DZDGV.RowTemplate.Height = 23
        Me.DZDGV.Size = New System.Drawing.Size(604, 563)
        Me.DZDGV.TabIndex = 71
        '
        'KLDGV
        '
        Me.KLDGV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.KLDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.KLDGV.Location = New System.Drawing.Point(616, 48)
        Me.KLDGV.Name = "KLDGV"
        Me.KLDGV.RowHeadersVisible = False
        Me.KLDGV.RowTemplate.Height = 23
        Me.KLDGV.Size = New System.Drawing.Size(355, 563)
        Me.KLDGV.TabIndex = 73
        '
        'TimerShowDGV
        '
        Me.TimerShowDGV.Interval = 50
        Me.TimerShowDGV.Tag = "读完数据后处理过程"
        '
        'dHDList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(999, 643)
        Me.Controls.Add(Me.DZBox)
        Me.Name = "dHDList"
        Me.Text = "明细功能 / 对账单 / 出入库量"
        Me.DZBox.ResumeLayout(False)
        CType(Me.DZDGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KLDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DZBox As System.Windows.Forms.GroupBox
    Friend WithEvents GoToExcelKL As System.Windows.Forms.Button
    Friend WithEvents GoToExcelDZ As System.Windows.Forms.Button
    Friend WithEvents DZDGV As ixvizo.MyDataGrid
    Friend WithEvents KLDGV As ixvizo.MyDataGrid
    Friend WithEvents TimerShowDGV As System.Windows.Forms.Timer
End Class
