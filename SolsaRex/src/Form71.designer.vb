<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form71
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
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.CmdSaveSetting = New System.Windows.Forms.Button
        Me.CmdClose = New System.Windows.Forms.Button
        Me.ChkAutoSave = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblTotal = New System.Windows.Forms.Label
        Me.LblSelected = New System.Windows.Forms.Label
        Me.LblUnSelected = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(12, 12)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(239, 356)
        Me.CheckedListBox1.TabIndex = 0
        '
        'CmdSaveSetting
        '
        Me.CmdSaveSetting.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdSaveSetting.Location = New System.Drawing.Point(286, 32)
        Me.CmdSaveSetting.Name = "CmdSaveSetting"
        Me.CmdSaveSetting.Size = New System.Drawing.Size(88, 35)
        Me.CmdSaveSetting.TabIndex = 1
        Me.CmdSaveSetting.Text = "保存设定"
        Me.CmdSaveSetting.UseVisualStyleBackColor = True
        '
        'CmdClose
        '
        Me.CmdClose.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdClose.Location = New System.Drawing.Point(286, 97)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(88, 35)
        Me.CmdClose.TabIndex = 2
        Me.CmdClose.Text = "关闭(&C)"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'ChkAutoSave
        '
        Me.ChkAutoSave.AutoSize = True
        Me.ChkAutoSave.Location = New System.Drawing.Point(286, 343)
        Me.ChkAutoSave.Name = "ChkAutoSave"
        Me.ChkAutoSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkAutoSave.TabIndex = 3
        Me.ChkAutoSave.Text = "自动保存"
        Me.ChkAutoSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(295, 221)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "已选中："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(295, 252)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "未选中："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(295, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "总  计："
        '
        'LblTotal
        '
        Me.LblTotal.AutoSize = True
        Me.LblTotal.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblTotal.Location = New System.Drawing.Point(353, 190)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(12, 12)
        Me.LblTotal.TabIndex = 7
        Me.LblTotal.Text = "0"
        '
        'LblSelected
        '
        Me.LblSelected.AutoSize = True
        Me.LblSelected.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblSelected.ForeColor = System.Drawing.Color.Blue
        Me.LblSelected.Location = New System.Drawing.Point(353, 221)
        Me.LblSelected.Name = "LblSelected"
        Me.LblSelected.Size = New System.Drawing.Size(12, 12)
        Me.LblSelected.TabIndex = 8
        Me.LblSelected.Text = "0"
        '
        'LblUnSelected
        '
        Me.LblUnSelected.AutoSize = True
        Me.LblUnSelected.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblUnSelected.ForeColor = System.Drawing.Color.Red
        Me.LblUnSelected.Location = New System.Drawing.Point(353, 252)
        Me.LblUnSelected.Name = "LblUnSelected"
        Me.LblUnSelected.Size = New System.Drawing.Size(12, 12)
        Me.LblUnSelected.TabIndex = 9
        Me.LblUnSelected.Text = "0"
        '
        'Form71
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 382)
        Me.Controls.Add(Me.LblUnSelected)
        Me.Controls.Add(Me.LblSelected)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ChkAutoSave)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.CmdSaveSetting)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.MaximizeBox = False
        Me.Name = "Form71"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自定义打印项目"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CmdSaveSetting As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents ChkAutoSave As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents LblSelected As System.Windows.Forms.Label
    Friend WithEvents LblUnSelected As System.Windows.Forms.Label
End Class
