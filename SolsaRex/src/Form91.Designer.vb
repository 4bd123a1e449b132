<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form91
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.DataGrid1 = New System.Windows.Forms.DataGridView()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGrid2 = New System.Windows.Forms.DataGridView()
        Me.编号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.寄件人姓名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.始发地 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.单位名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.详细地址 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.联系电话1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.联系电话2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 32)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "选取(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(172, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(117, 32)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "删除(&D)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(336, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(117, 32)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "关闭(&C)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'DataGrid1
        '
        Me.DataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.编号, Me.寄件人姓名, Me.始发地, Me.单位名称, Me.详细地址, Me.联系电话1, Me.联系电话2})
        Me.DataGrid1.Location = New System.Drawing.Point(12, 61)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeadersWidth = 30
        Me.DataGrid1.RowTemplate.Height = 20
        Me.DataGrid1.Size = New System.Drawing.Size(807, 107)
        Me.DataGrid1.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 188)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(117, 32)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "↓设为默认"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(172, 188)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(117, 32)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "↑取消默认"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(335, 196)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(385, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "提示: 为提高工作效率，您可以将常用的发件地址设为默认！"
        '
        'DataGrid2
        '
        Me.DataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        Me.DataGrid2.Location = New System.Drawing.Point(12, 236)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.RowHeadersWidth = 30
        Me.DataGrid2.RowTemplate.Height = 20
        Me.DataGrid2.Size = New System.Drawing.Size(807, 76)
        Me.DataGrid2.TabIndex = 7
        '
        '编号
        '
        Me.编号.HeaderText = "编号"
        Me.编号.Name = "编号"
        Me.编号.Width = 60
        '
        '寄件人姓名
        '
        Me.寄件人姓名.HeaderText = "寄件人姓名"
        Me.寄件人姓名.Name = "寄件人姓名"
        '
        '始发地
        '
        Me.始发地.HeaderText = "始发地"
        Me.始发地.Name = "始发地"
        '
        '单位名称
        '
        Me.单位名称.HeaderText = "单位名称"
        Me.单位名称.Name = "单位名称"
        '
        '详细地址
        '
        Me.详细地址.HeaderText = "寄件地址"
        Me.详细地址.Name = "详细地址"
        Me.详细地址.Width = 200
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
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "编号"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "寄件人姓名"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "始发地"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "单位名称"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "寄件地址"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 200
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "联系电话1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "联系电话2"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'Form91
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 324)
        Me.Controls.Add(Me.DataGrid2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.MaximizeBox = False
        Me.Name = "Form91"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "发件人管理"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents 编号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 寄件人姓名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 始发地 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 单位名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 详细地址 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系电话1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系电话2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
