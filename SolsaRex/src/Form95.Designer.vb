<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form95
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form95))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button6 = New System.Windows.Forms.Button
        Me.FrameSetting = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TxtY0 = New System.Windows.Forms.TextBox
        Me.TxtX0 = New System.Windows.Forms.TextBox
        Me.LblY0Unit = New System.Windows.Forms.Label
        Me.LblX0Unit = New System.Windows.Forms.Label
        Me.LblY0 = New System.Windows.Forms.Label
        Me.LblX0 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblExample = New System.Windows.Forms.Label
        Me.ChkFontItalic = New System.Windows.Forms.CheckBox
        Me.ChkFontBold = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Button9 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optionDec = New System.Windows.Forms.RadioButton
        Me.optionInc = New System.Windows.Forms.RadioButton
        Me.ChkEnableAutoKDNumber = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.ChkfgUsePreInternetStatus = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.FrameSetting.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(308, 287)
        Me.TabControl1.TabIndex = 59
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Combo1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(300, 261)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "打印机"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(46, 117)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(209, 128)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(19, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(268, 156)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "因快递单一般都由多联构成，故本软件需要配合针式打印机使用。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "提示:"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(229, 20)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(59, 19)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "选择(&S)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Combo1
        '
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(16, 19)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(192, 20)
        Me.Combo1.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.FrameSetting)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(300, 261)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "偏移值"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(96, 215)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(91, 32)
        Me.Button6.TabIndex = 60
        Me.Button6.Text = "保存设置"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'FrameSetting
        '
        Me.FrameSetting.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSetting.Controls.Add(Me.Button4)
        Me.FrameSetting.Controls.Add(Me.Button3)
        Me.FrameSetting.Controls.Add(Me.Button2)
        Me.FrameSetting.Controls.Add(Me.Button1)
        Me.FrameSetting.Controls.Add(Me.TxtY0)
        Me.FrameSetting.Controls.Add(Me.TxtX0)
        Me.FrameSetting.Controls.Add(Me.LblY0Unit)
        Me.FrameSetting.Controls.Add(Me.LblX0Unit)
        Me.FrameSetting.Controls.Add(Me.LblY0)
        Me.FrameSetting.Controls.Add(Me.LblX0)
        Me.FrameSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSetting.Location = New System.Drawing.Point(16, 15)
        Me.FrameSetting.Name = "FrameSetting"
        Me.FrameSetting.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSetting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSetting.Size = New System.Drawing.Size(268, 188)
        Me.FrameSetting.TabIndex = 59
        Me.FrameSetting.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(169, 118)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(63, 22)
        Me.Button4.TabIndex = 61
        Me.Button4.Text = "向右(&R)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(27, 118)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(63, 22)
        Me.Button3.TabIndex = 60
        Me.Button3.Text = "向左(&L)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(97, 143)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 21)
        Me.Button2.TabIndex = 59
        Me.Button2.Text = "向下(&D)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(96, 92)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 21)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "向上(&U)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtY0
        '
        Me.TxtY0.AcceptsReturn = True
        Me.TxtY0.BackColor = System.Drawing.SystemColors.Window
        Me.TxtY0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtY0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtY0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtY0.Location = New System.Drawing.Point(95, 50)
        Me.TxtY0.MaxLength = 0
        Me.TxtY0.Name = "TxtY0"
        Me.TxtY0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtY0.Size = New System.Drawing.Size(65, 23)
        Me.TxtY0.TabIndex = 22
        Me.TxtY0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtX0
        '
        Me.TxtX0.AcceptsReturn = True
        Me.TxtX0.BackColor = System.Drawing.SystemColors.Window
        Me.TxtX0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtX0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtX0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtX0.Location = New System.Drawing.Point(95, 26)
        Me.TxtX0.MaxLength = 0
        Me.TxtX0.Name = "TxtX0"
        Me.TxtX0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtX0.Size = New System.Drawing.Size(65, 23)
        Me.TxtX0.TabIndex = 21
        Me.TxtX0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblY0Unit
        '
        Me.LblY0Unit.AutoSize = True
        Me.LblY0Unit.BackColor = System.Drawing.SystemColors.Control
        Me.LblY0Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblY0Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblY0Unit.Location = New System.Drawing.Point(167, 58)
        Me.LblY0Unit.Name = "LblY0Unit"
        Me.LblY0Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblY0Unit.Size = New System.Drawing.Size(17, 12)
        Me.LblY0Unit.TabIndex = 40
        Me.LblY0Unit.Text = "mm"
        '
        'LblX0Unit
        '
        Me.LblX0Unit.AutoSize = True
        Me.LblX0Unit.BackColor = System.Drawing.SystemColors.Control
        Me.LblX0Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblX0Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblX0Unit.Location = New System.Drawing.Point(167, 34)
        Me.LblX0Unit.Name = "LblX0Unit"
        Me.LblX0Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblX0Unit.Size = New System.Drawing.Size(17, 12)
        Me.LblX0Unit.TabIndex = 39
        Me.LblX0Unit.Text = "mm"
        '
        'LblY0
        '
        Me.LblY0.AutoSize = True
        Me.LblY0.BackColor = System.Drawing.SystemColors.Control
        Me.LblY0.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblY0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblY0.Location = New System.Drawing.Point(71, 58)
        Me.LblY0.Name = "LblY0"
        Me.LblY0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblY0.Size = New System.Drawing.Size(23, 12)
        Me.LblY0.TabIndex = 38
        Me.LblY0.Text = "Y0:"
        '
        'LblX0
        '
        Me.LblX0.AutoSize = True
        Me.LblX0.BackColor = System.Drawing.SystemColors.Control
        Me.LblX0.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblX0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblX0.Location = New System.Drawing.Point(71, 34)
        Me.LblX0.Name = "LblX0"
        Me.LblX0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblX0.Size = New System.Drawing.Size(23, 12)
        Me.LblX0.TabIndex = 37
        Me.LblX0.Text = "X0:"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(300, 261)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "字体"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.LblExample)
        Me.GroupBox1.Controls.Add(Me.ChkFontItalic)
        Me.GroupBox1.Controls.Add(Me.ChkFontBold)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Combo2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(268, 188)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        '
        'LblExample
        '
        Me.LblExample.AutoSize = True
        Me.LblExample.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblExample.ForeColor = System.Drawing.Color.Blue
        Me.LblExample.Location = New System.Drawing.Point(191, 118)
        Me.LblExample.Name = "LblExample"
        Me.LblExample.Size = New System.Drawing.Size(40, 16)
        Me.LblExample.TabIndex = 11
        Me.LblExample.Text = "示例"
        '
        'ChkFontItalic
        '
        Me.ChkFontItalic.AutoSize = True
        Me.ChkFontItalic.Location = New System.Drawing.Point(84, 131)
        Me.ChkFontItalic.Name = "ChkFontItalic"
        Me.ChkFontItalic.Size = New System.Drawing.Size(48, 16)
        Me.ChkFontItalic.TabIndex = 10
        Me.ChkFontItalic.Text = "斜体"
        Me.ChkFontItalic.UseVisualStyleBackColor = True
        '
        'ChkFontBold
        '
        Me.ChkFontBold.AutoSize = True
        Me.ChkFontBold.Location = New System.Drawing.Point(84, 105)
        Me.ChkFontBold.Name = "ChkFontBold"
        Me.ChkFontBold.Size = New System.Drawing.Size(48, 16)
        Me.ChkFontBold.TabIndex = 9
        Me.ChkFontBold.Text = "粗体"
        Me.ChkFontBold.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "字形："
        '
        'Combo2
        '
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"小", "中(默认)", "大"})
        Me.Combo2.Location = New System.Drawing.Point(84, 42)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(110, 20)
        Me.Combo2.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "大小："
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(96, 215)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(91, 32)
        Me.Button8.TabIndex = 61
        Me.Button8.Text = "保存设置"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.Button9)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(300, 261)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "快递单"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(96, 215)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(91, 32)
        Me.Button9.TabIndex = 61
        Me.Button9.Text = "保存设置"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optionDec)
        Me.GroupBox2.Controls.Add(Me.optionInc)
        Me.GroupBox2.Controls.Add(Me.ChkEnableAutoKDNumber)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 188)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'optionDec
        '
        Me.optionDec.AutoSize = True
        Me.optionDec.Location = New System.Drawing.Point(48, 72)
        Me.optionDec.Name = "optionDec"
        Me.optionDec.Size = New System.Drawing.Size(47, 16)
        Me.optionDec.TabIndex = 2
        Me.optionDec.TabStop = True
        Me.optionDec.Text = "减少"
        Me.optionDec.UseVisualStyleBackColor = True
        '
        'optionInc
        '
        Me.optionInc.AutoSize = True
        Me.optionInc.Checked = True
        Me.optionInc.Location = New System.Drawing.Point(48, 50)
        Me.optionInc.Name = "optionInc"
        Me.optionInc.Size = New System.Drawing.Size(83, 16)
        Me.optionInc.TabIndex = 1
        Me.optionInc.TabStop = True
        Me.optionInc.Text = "增加(默认)"
        Me.optionInc.UseVisualStyleBackColor = True
        '
        'ChkEnableAutoKDNumber
        '
        Me.ChkEnableAutoKDNumber.AutoSize = True
        Me.ChkEnableAutoKDNumber.Location = New System.Drawing.Point(22, 26)
        Me.ChkEnableAutoKDNumber.Name = "ChkEnableAutoKDNumber"
        Me.ChkEnableAutoKDNumber.Size = New System.Drawing.Size(198, 16)
        Me.ChkEnableAutoKDNumber.TabIndex = 0
        Me.ChkEnableAutoKDNumber.Text = "启用快递单号自动增加/减少功能"
        Me.ChkEnableAutoKDNumber.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.RadioButton4)
        Me.TabPage3.Controls.Add(Me.RadioButton3)
        Me.TabPage3.Controls.Add(Me.RadioButton2)
        Me.TabPage3.Controls.Add(Me.RadioButton1)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Controls.Add(Me.ChkfgUsePreInternetStatus)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(300, 261)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "其它"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(146, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "(推荐)"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(52, 151)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton4.TabIndex = 66
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "永不"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(52, 129)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton3.TabIndex = 65
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "每月检查一次"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(52, 107)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton2.TabIndex = 64
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "每天检查一次"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(52, 85)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(143, 16)
        Me.RadioButton1.TabIndex = 63
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "每次启动时均检查更新"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 12)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "自动升级检查："
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(96, 215)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(91, 32)
        Me.Button7.TabIndex = 61
        Me.Button7.Text = "保存设置"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ChkfgUsePreInternetStatus
        '
        Me.ChkfgUsePreInternetStatus.AutoSize = True
        Me.ChkfgUsePreInternetStatus.Location = New System.Drawing.Point(26, 22)
        Me.ChkfgUsePreInternetStatus.Name = "ChkfgUsePreInternetStatus"
        Me.ChkfgUsePreInternetStatus.Size = New System.Drawing.Size(228, 16)
        Me.ChkfgUsePreInternetStatus.TabIndex = 0
        Me.ChkfgUsePreInternetStatus.Text = "减少Internet状态侦测以提高启动速度"
        Me.ChkfgUsePreInternetStatus.UseVisualStyleBackColor = True
        '
        'Form95
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 314)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MaximizeBox = False
        Me.Name = "Form95"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.FrameSetting.ResumeLayout(False)
        Me.FrameSetting.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents FrameSetting As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents TxtY0 As System.Windows.Forms.TextBox
    Public WithEvents TxtX0 As System.Windows.Forms.TextBox
    Public WithEvents LblY0Unit As System.Windows.Forms.Label
    Public WithEvents LblX0Unit As System.Windows.Forms.Label
    Public WithEvents LblY0 As System.Windows.Forms.Label
    Public WithEvents LblX0 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ChkfgUsePreInternetStatus As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblExample As System.Windows.Forms.Label
    Friend WithEvents ChkFontItalic As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFontBold As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkEnableAutoKDNumber As System.Windows.Forms.CheckBox
    Friend WithEvents optionDec As System.Windows.Forms.RadioButton
    Friend WithEvents optionInc As System.Windows.Forms.RadioButton
    Friend WithEvents Button9 As System.Windows.Forms.Button
End Class
