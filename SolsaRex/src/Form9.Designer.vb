<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form9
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.DataGrid2 = New System.Windows.Forms.DataGridView
        Me.快递单号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.快递公司 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.年 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.月 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.日 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.时 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.寄件人姓名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.始发地 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.单位名称_寄件人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.寄件地址 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.联系电话1_寄件人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.联系电话2_寄件人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.收件人姓名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.目的地 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.单位名称_收件人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.收件地址 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.联系电话1_收件人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.联系电话2_收件人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.内件属性 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.内件品名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.内件数量 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.加急 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.保价 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.保价金额 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.禁寄品 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.代收货款 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.代收金额 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.付款方式 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.备注 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblNumOfKD = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.meuPrintThisKD = New System.Windows.Forms.ToolStripMenuItem
        Me.meuPrintAllKD = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(29, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 35)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "打开(&O)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(172, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 35)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "删除(&D)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(317, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 35)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "清空(&K)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(461, 20)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(102, 35)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "关闭(&C)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(32, 75)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "筛选："
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(92, 75)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(182, 21)
        Me.TextBox1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(314, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "按条件："
        '
        'ComboBox1
        '
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(385, 75)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(133, 20)
        Me.ComboBox1.TabIndex = 7
        '
        'DataGrid2
        '
        Me.DataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.快递单号, Me.快递公司, Me.年, Me.月, Me.日, Me.时, Me.寄件人姓名, Me.始发地, Me.单位名称_寄件人, Me.寄件地址, Me.联系电话1_寄件人, Me.联系电话2_寄件人, Me.收件人姓名, Me.目的地, Me.单位名称_收件人, Me.收件地址, Me.联系电话1_收件人, Me.联系电话2_收件人, Me.内件属性, Me.内件品名, Me.内件数量, Me.加急, Me.保价, Me.保价金额, Me.禁寄品, Me.代收货款, Me.代收金额, Me.付款方式, Me.备注})
        Me.DataGrid2.Location = New System.Drawing.Point(11, 111)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.RowHeadersWidth = 30
        Me.DataGrid2.RowTemplate.Height = 20
        Me.DataGrid2.Size = New System.Drawing.Size(954, 590)
        Me.DataGrid2.TabIndex = 8
        '
        '快递单号
        '
        Me.快递单号.HeaderText = "快递单号"
        Me.快递单号.Name = "快递单号"
        '
        '快递公司
        '
        Me.快递公司.HeaderText = "快递公司"
        Me.快递公司.Name = "快递公司"
        '
        '年
        '
        Me.年.HeaderText = "年"
        Me.年.Name = "年"
        Me.年.Width = 60
        '
        '月
        '
        Me.月.HeaderText = "月"
        Me.月.Name = "月"
        Me.月.Width = 60
        '
        '日
        '
        Me.日.HeaderText = "日"
        Me.日.Name = "日"
        Me.日.Width = 60
        '
        '时
        '
        Me.时.HeaderText = "时"
        Me.时.Name = "时"
        Me.时.Width = 60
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
        '单位名称_寄件人
        '
        Me.单位名称_寄件人.HeaderText = "单位名称_寄件人"
        Me.单位名称_寄件人.Name = "单位名称_寄件人"
        Me.单位名称_寄件人.Width = 150
        '
        '寄件地址
        '
        Me.寄件地址.HeaderText = "寄件地址"
        Me.寄件地址.Name = "寄件地址"
        '
        '联系电话1_寄件人
        '
        Me.联系电话1_寄件人.HeaderText = "联系电话1_寄件人"
        Me.联系电话1_寄件人.Name = "联系电话1_寄件人"
        Me.联系电话1_寄件人.Width = 150
        '
        '联系电话2_寄件人
        '
        Me.联系电话2_寄件人.HeaderText = "联系电话2_寄件人"
        Me.联系电话2_寄件人.Name = "联系电话2_寄件人"
        Me.联系电话2_寄件人.Width = 150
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
        '单位名称_收件人
        '
        Me.单位名称_收件人.HeaderText = "单位名称_收件人"
        Me.单位名称_收件人.Name = "单位名称_收件人"
        Me.单位名称_收件人.Width = 150
        '
        '收件地址
        '
        Me.收件地址.HeaderText = "收件地址"
        Me.收件地址.Name = "收件地址"
        '
        '联系电话1_收件人
        '
        Me.联系电话1_收件人.HeaderText = "联系电话1_收件人"
        Me.联系电话1_收件人.Name = "联系电话1_收件人"
        Me.联系电话1_收件人.Width = 150
        '
        '联系电话2_收件人
        '
        Me.联系电话2_收件人.HeaderText = "联系电话2_收件人"
        Me.联系电话2_收件人.Name = "联系电话2_收件人"
        Me.联系电话2_收件人.Width = 150
        '
        '内件属性
        '
        Me.内件属性.HeaderText = "内件属性"
        Me.内件属性.Name = "内件属性"
        '
        '内件品名
        '
        Me.内件品名.HeaderText = "内件品名"
        Me.内件品名.Name = "内件品名"
        '
        '内件数量
        '
        Me.内件数量.HeaderText = "内件数量"
        Me.内件数量.Name = "内件数量"
        '
        '加急
        '
        Me.加急.HeaderText = "加急"
        Me.加急.Name = "加急"
        '
        '保价
        '
        Me.保价.HeaderText = "保价"
        Me.保价.Name = "保价"
        '
        '保价金额
        '
        Me.保价金额.HeaderText = "保价金额"
        Me.保价金额.Name = "保价金额"
        '
        '禁寄品
        '
        Me.禁寄品.HeaderText = "禁寄品"
        Me.禁寄品.Name = "禁寄品"
        '
        '代收货款
        '
        Me.代收货款.HeaderText = "代收货款"
        Me.代收货款.Name = "代收货款"
        '
        '代收金额
        '
        Me.代收金额.HeaderText = "代收金额"
        Me.代收金额.Name = "代收金额"
        '
        '付款方式
        '
        Me.付款方式.HeaderText = "付款方式"
        Me.付款方式.Name = "付款方式"
        '
        '备注
        '
        Me.备注.HeaderText = "备注"
        Me.备注.Name = "备注"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(603, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "总共有"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(703, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "个快递记录。"
        '
        'LblNumOfKD
        '
        Me.LblNumOfKD.AutoSize = True
        Me.LblNumOfKD.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblNumOfKD.ForeColor = System.Drawing.Color.Red
        Me.LblNumOfKD.Location = New System.Drawing.Point(659, 32)
        Me.LblNumOfKD.Name = "LblNumOfKD"
        Me.LblNumOfKD.Size = New System.Drawing.Size(0, 16)
        Me.LblNumOfKD.TabIndex = 11
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.Location = New System.Drawing.Point(32, 630)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(115, 35)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "全部打印(&P)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuPrintThisKD, Me.meuPrintAllKD})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(159, 48)
        '
        'meuPrintThisKD
        '
        Me.meuPrintThisKD.Name = "meuPrintThisKD"
        Me.meuPrintThisKD.Size = New System.Drawing.Size(158, 22)
        Me.meuPrintThisKD.Text = "打印当前快递单"
        '
        'meuPrintAllKD
        '
        Me.meuPrintAllKD.Name = "meuPrintAllKD"
        Me.meuPrintAllKD.Size = New System.Drawing.Size(158, 22)
        Me.meuPrintAllKD.Text = "打印全部快递单"
        '
        'Form9
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 713)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LblNumOfKD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGrid2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form9"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "快递单管理"
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents 快递单号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 快递公司 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 年 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 月 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 日 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 时 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 寄件人姓名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 始发地 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 单位名称_寄件人 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 寄件地址 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系电话1_寄件人 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系电话2_寄件人 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 收件人姓名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 目的地 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 单位名称_收件人 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 收件地址 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系电话1_收件人 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系电话2_收件人 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 内件属性 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 内件品名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 内件数量 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 加急 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 保价 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 保价金额 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 禁寄品 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 代收货款 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 代收金额 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 付款方式 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 备注 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblNumOfKD As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents meuPrintThisKD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuPrintAllKD As System.Windows.Forms.ToolStripMenuItem
End Class
