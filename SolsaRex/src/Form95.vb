' Shows and saves the program's settings: printer choice, print offsets, font size and style,
' automatic KD numbering and the other options. Values are read with GetSetting under the
' AppExeName key, section "Setting", and each save button writes only its own keys with
' SaveSetting before closing the form. The font fields are shared by the load routine, the preview
' handlers and Button8, which rescales Form7's controls from the rate captured at load. Form7 also
' supplies fgFastKDPrint, which decides whether the other options can be edited, and receives the
' chosen printer and font values.
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Public Class Form95
    '设置窗体

    '已有的字体大小和加粗变更系数
    Dim FontSizeRate As Single
    ''' <summary>
    ''' Rate in effect when the form opened; Button8 divides by it to undo the earlier scaling
    ''' before applying the new rate.
    ''' </summary>
    Dim OldFontSizeRate As Single
    ''' <summary>
    ''' Each style field holds either its flag or Regular (zero), so ORing them gives the combined
    ''' style, e.g. Bold Or Regular is Bold.
    ''' </summary>
    Dim FontBold As FontStyle
    Dim FontItalic As FontStyle

    Private Sub Form95_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '一.主页
        '加载时列出所有打印机选择菜单
        Dim Buff As Printer
        ' Names are added in the order Printers enumerates them, and Button5 counts the same order
        ' to get the index it saves.
        For Each Buff In Printers
            Combo1.Items.Add(Buff.DeviceName)
        Next

        '读取上条保存的打印机名对照
        Dim strCurrPrinter As String
        ' The saved name is preselected only if that printer is still listed; otherwise the box
        ' stays empty, which Button5 rejects.
        strCurrPrinter = GetSetting(AppExeName, "Setting", "CurrPrinter", "")
        If strCurrPrinter <> "" Then
            For Idx As Integer = 0 To Combo1.Items.Count - 1
                If Combo1.Items.Item(Idx).ToString = strCurrPrinter Then
                    Combo1.Text = strCurrPrinter
                    Exit For
                End If
            Next
        End If

        '二.偏移量
        TxtX0.Text = GetSetting(AppExeName, "Setting", "X0", "")
        ' An empty default leaves the boxes blank, and the arrow buttons then start from Val("") =
        ' 0.
        TxtY0.Text = GetSetting(AppExeName, "Setting", "Y0", "")

        '三.字体
        Combo2.SelectedIndex = CInt(Val(GetSetting(AppExeName, "Setting", "FontSize", "1")))
        ' CBool turns the stored "1" into True and "0" into False.
        ChkFontBold.Checked = CBool(GetSetting(AppExeName, "Setting", "FontBold", "0"))
        ChkFontItalic.Checked = CBool(GetSetting(AppExeName, "Setting", "FontItalic", "0"))
        ' Index 0 gives rate 0.8, so the 12-point preview becomes 9.6 points; index 2 gives 14.4
        ' points.
        Select Case Combo2.SelectedIndex
            Case 0
                FontSizeRate = 0.8
            Case 1
                FontSizeRate = 1.0
            Case 2
                FontSizeRate = 1.2
        End Select
        If ChkFontBold.Checked Then
            FontBold = FontStyle.Bold
        Else
            FontBold = FontStyle.Regular
        End If
        If ChkFontItalic.Checked Then
            FontItalic = FontStyle.Italic
        Else
            FontItalic = FontStyle.Regular
        End If
        LblExample.Font = New Font(LblExample.Font.Name, 12 * FontSizeRate, FontBold Or FontItalic)
        OldFontSizeRate = FontSizeRate

        '四.快递单设置
        ChkEnableAutoKDNumber.Checked = CBool(GetSetting(AppExeName, "Setting", "AutoKDNumber", "0"))

        Dim TempstrAutoKDNumberMode As String
        TempstrAutoKDNumberMode = GetSetting(AppExeName, "Setting", "AutoKDNumberMode", "0")
        ' Stored "0" checks optionInc and "1" checks optionDec; any other value leaves both
        ' unchecked.
        If TempstrAutoKDNumberMode = "0" Then
            optionInc.Checked = True
        ElseIf TempstrAutoKDNumberMode = "1" Then
            optionDec.Checked = True
        End If
        ' Matches the rule in ChkEnableAutoKDNumber_CheckedChanged, since checking the box from
        ' the stored value may not have fired that handler.
        If ChkEnableAutoKDNumber.Checked = False Then
            optionInc.Enabled = False
            optionDec.Enabled = False
        End If

        ' The other options can be edited only when fgFastKDPrint is 0, or when it is 1 and
        ' NormalKDmodeInProcess is "0". Otherwise their stored values are not loaded and Button7
        ' is disabled, so they cannot be saved.
        If Form7.fgFastKDPrint = 0 OrElse _
            (Form7.fgFastKDPrint = 1 AndAlso GetSetting(AppExeName, "Setting", "NormalKDmodeInProcess", "") = "0") Then

            '五.其它
            '是否减少Internet状态侦测
            ChkfgUsePreInternetStatus.Checked = CBool(GetSetting(AppExeName, "Setting", "UsePreInternetStatus", "0"))

            Dim strUpdateCheckRequest As String
            ' The default "1" selects RadioButton2.
            strUpdateCheckRequest = GetSetting(AppExeName, "Setting", "UpdateCheckRequest", "1")
            If strUpdateCheckRequest = "0" Then
                RadioButton1.Checked = True
            ElseIf strUpdateCheckRequest = "1" Then
                RadioButton2.Checked = True
            ElseIf strUpdateCheckRequest = "2" Then
                RadioButton3.Checked = True
            ElseIf strUpdateCheckRequest = "3" Then
                RadioButton4.Checked = True
            End If
        Else

            '五.其它
            '是否减少Internet状态侦测
            ChkfgUsePreInternetStatus.Enabled = False

            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
            RadioButton4.Enabled = False
            Button7.Enabled = False
        End If

        '显示提示
        ToolTip1.SetToolTip(PictureBox1, "针式打印机示例：EPSON LQ-630K")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Val reads the leading number and gives 0 for text that is not numeric, so "5" becomes
        ' "4" and "abc" becomes "-1".
        TxtY0.Text = CStr(Val(TxtY0.Text) - 1)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TxtY0.Text = CStr(Val(TxtY0.Text) + 1)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TxtX0.Text = CStr(Val(TxtX0.Text) - 1)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TxtX0.Text = CStr(Val(TxtX0.Text) + 1)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim intIdx As Integer
        ' Trim makes a name made only of spaces count as empty.
        If Trim(Combo1.Text) = "" Then
            MsgBox("请必须选择一个打印机！")
        Else
            '选择一个打印机后，设置好打印机对象
            intIdx = 0
            Dim Buff As Printer
            For Each Buff In Printers
                If Buff.DeviceName = Combo1.Text Then
                    '找到了
                    Form7.Printer = Buff
                    SaveSetting(AppExeName, "Setting", "CurrPrinterIndex", CStr(intIdx))
                    SaveSetting(AppExeName, "Setting", "CurrPrinter", Combo1.Text)
                    Me.Close()
                    Exit For
                End If
                intIdx = intIdx + 1
            Next
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'Save X0 and Y0 to setting
        SaveSetting(AppExeName, "Setting", "X0", TxtX0.Text)
        ' The offsets are saved as the boxes' raw text, so loading restores exactly what was
        ' typed.
        SaveSetting(AppExeName, "Setting", "Y0", TxtY0.Text)
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        '保存其它的设置

        '一.是否减少Internet状态侦测
        SaveSetting(AppExeName, "Setting", "UsePreInternetStatus", CStr(IIf(ChkfgUsePreInternetStatus.Checked, "1", "0")))

        '二.自动升级检查设置
        Dim intCheckUpdatefg As Integer
        ' If no radio button is checked, which happens when the stored value was not 0 to 3,
        ' intCheckUpdatefg stays at its default of 0 and "0" is saved.
        If RadioButton1.Checked = True Then
            intCheckUpdatefg = 0
        ElseIf RadioButton2.Checked = True Then
            intCheckUpdatefg = 1
        ElseIf RadioButton3.Checked = True Then
            intCheckUpdatefg = 2
        ElseIf RadioButton4.Checked = True Then
            intCheckUpdatefg = 3
        End If
        SaveSetting(AppExeName, "Setting", "UpdateCheckRequest", CStr(intCheckUpdatefg))
        Me.Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        '字体选择

        '已有的文字New 缩小
        Dim tempControl As Control
        Dim tempSize As Single

        ' Dividing by the old rate recovers the base size before the new rate is applied. A base
        ' of 12 shown at rate 1.2 is 14.4; choosing 0.8 gives 14.4 / 1.2 × 0.8 = 9.6. Only
        ' controls directly on Form7 whose Tag is "ui" are changed, and their style is replaced by
        ' the chosen bold and italic flags.
        For Each tempControl In Form7.Controls
            If tempControl.Tag = "ui" Then
                tempSize = tempControl.Font.Size / OldFontSizeRate
                tempControl.Font = New Font(tempControl.Font.Name, tempSize * FontSizeRate, FontBold Or FontItalic)
            End If
        Next
        ' Form7 builds the fonts of the next carrier's template from these.
        Form7.CurrFontSizeRate = FontSizeRate
        Form7.CurrFontBold = FontBold
        Form7.CurrFontItalic = FontItalic
        ' Saved as the list index, which Form95_Load reads back into Combo2.
        SaveSetting(AppExeName, "Setting", "FontSize", CStr(Combo2.SelectedIndex))
        SaveSetting(AppExeName, "Setting", "FontBold", CStr(IIf(ChkFontBold.Checked, "1", "0")))
        SaveSetting(AppExeName, "Setting", "FontItalic", CStr(IIf(ChkFontItalic.Checked, "1", "0")))
        Me.Close()
    End Sub

    ''' <summary>
    ''' A selection outside 0 to 2 matches no case, so the previous rate is kept.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        '显示字体预览
        Select Case Combo2.SelectedIndex
            Case 0
                FontSizeRate = 0.8
            Case 1
                FontSizeRate = 1.0
            Case 2
                FontSizeRate = 1.2
        End Select
        LblExample.Font = New Font(LblExample.Font.Name, 12 * FontSizeRate, FontBold Or FontItalic)
    End Sub

    ''' <summary>
    ''' Only the field and the preview change here; the style is applied to Form7 and saved in
    ''' Button8.
    ''' </summary>
    Private Sub ChkFontBold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkFontBold.CheckedChanged
        If ChkFontBold.Checked Then
            FontBold = FontStyle.Bold
        Else
            FontBold = FontStyle.Regular
        End If
        LblExample.Font = New Font(LblExample.Font.Name, 12 * FontSizeRate, FontBold Or FontItalic)
    End Sub

    Private Sub ChkFontItalic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkFontItalic.CheckedChanged
        If ChkFontItalic.Checked Then
            FontItalic = FontStyle.Italic
        Else
            FontItalic = FontStyle.Regular
        End If
        LblExample.Font = New Font(LblExample.Font.Name, 12 * FontSizeRate, FontBold Or FontItalic)
    End Sub

    Private Sub ChkEnableAutoKDNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkEnableAutoKDNumber.CheckedChanged
        ' The box has two states here, so Checked and Unchecked are the only cases.
        If ChkEnableAutoKDNumber.CheckState = CheckState.Checked Then
            optionInc.Enabled = True
            optionDec.Enabled = True
        Else
            optionInc.Enabled = False
            optionDec.Enabled = False
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        '保存快递单设置
        SaveSetting(AppExeName, "Setting", "AutoKDNumber", CStr(IIf(ChkEnableAutoKDNumber.Checked, "1", "0")))

        ' The mode is written only while automatic numbering is on, so turning it off keeps the
        ' stored mode. Any state other than optionInc checked, including neither option checked,
        ' saves "1".
        If ChkEnableAutoKDNumber.CheckState = CheckState.Checked Then
            Dim AutoKDNumberMode As Integer
            If optionInc.Checked = True Then
                AutoKDNumberMode = 0
            Else
                AutoKDNumberMode = 1
            End If
            SaveSetting(AppExeName, "Setting", "AutoKDNumberMode", CStr(AutoKDNumberMode))
        End If
        Me.Close()
    End Sub
End Class
