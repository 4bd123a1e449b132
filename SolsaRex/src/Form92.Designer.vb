<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form92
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
    '不要试图使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGridView
        Me.编号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.收件人姓名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.目的地 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.单位名称 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.收件地址 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.联系电话1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.联系电话2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 32)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "选取(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(173, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 32)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "删除(&D)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(339, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 32)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "关闭(&C)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'DataGrid1
        '
        Me.DataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.编号, Me.收件人姓名, Me.目的地, Me.单位名称, Me.收件地址, Me.联系电话1, Me.联系电话2})
        Me.DataGrid1.Location = New System.Drawing.Point(14, 65)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeadersWidth = 30
        Me.DataGrid1.RowTemplate.Height = 20
        Me.DataGrid1.Size = New System.Drawing.Size(826, 196)
        Me.DataGrid1.TabIndex = 3
        '
        '编号
        '
        Me.编号.HeaderText = "编号"
        Me.编号.Name = "编号"
        Me.编号.Width = 60
        '
        '收件人姓名
        '
        Me.收件人姓名.HeaderText = "收件人姓名"
        Me.收件人姓名.Name = "收件人姓名"
        '
        '目的地
        '
        Me.目的地.HeaderText = "目的地"
        Me.目的地.Name = "目的地"
        '
        '单位名称
        '
        Me.单位名称.HeaderText = "单位名称"
        Me.单位名称.Name = "单位名称"
        '
        '收件地址
        '
        Me.收件地址.HeaderText = "详细地址"
        Me.收件地址.Name = "收件地址"
        Me.收件地址.Width = 200
        '
        '联系电话1
        '
        Me.联系电话1.HeaderText = "联系电话1"
        Me.联系电话1.Name = "联系电话1"
        '
        '联系电话2
        '
        Me.联系电话2.HeaderText = "联系电话2"
        Me.联系电话2.Name = "联系电话2"
        '
        'Form92
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 273)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.MaximizeBox = False
        Me.Name = "Form92"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "收件人管理"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGridView
    Friend WithEvents 编号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 收件人姓名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 目的地 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 单位名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 收件地址 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系电话1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系电话2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
