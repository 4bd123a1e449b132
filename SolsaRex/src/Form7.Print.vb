' Prints a courier slip from this form's fields and remembers the last slip's values for the next
' session. CmdPrintKD_Click checks the phone fields and a per-day log of recipients kept under the
' KDdata registry section. It then positions each visible control tagged "ui" on the Printer page
' relative to Image1 and ends the document. Afterwards it logs the recipient, copies the tracking
' number to the clipboard and calls SaveLastGood, which writes every field to LastGood.ini.
' GetLastGood reads them back, and the address splitter pathAddr is shared by both directions.
Option Strict Off
Option Explicit On

Partial Public Class Form7
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Writes one LastGood.ini key per field under AppPath; the flag checkboxes are written as
	''' their CheckState, and GetLastGood reads a stored "0" back as unchecked.
	''' </summary>
	Private Sub SaveLastGood()
        Dim FullFromAddr As String
		Dim FullToAddr As String
        ' When both extra address boxes are shown, parts 0, 2 and 3 are merged by
        ' ForceReBuildAddr0 and the detail box is appended; otherwise only boxes 0 and 1 are
        ' joined.
        If (FromAddr2.Visible And FromAddr3.Visible) Then
            FullFromAddr = pathAddr.ForceReBuildAddr0(FromAddr0.Text, FromAddr2.Text, FromAddr3.Text) & FromAddr1.Text
        Else
            FullFromAddr = FromAddr0.text & FromAddr1.text
        End If
        If (ToAddr2.Visible And ToAddr3.Visible) Then
            FullToAddr = pathAddr.ForceReBuildAddr0(ToAddr0.Text, ToAddr2.Text, ToAddr3.Text) & ToAddr1.Text
        Else
            FullToAddr = ToAddr0.text & ToAddr1.text
        End If
        setINIdata(AppPath & "\LastGood.ini", "快递公司", GetKDCrop)
        setINIdata(AppPath & "\LastGood.ini", "年", SendTime0.text)
        setINIdata(AppPath & "\LastGood.ini", "月", SendTime1.text)
        setINIdata(AppPath & "\LastGood.ini", "日", SendTime2.text)
        setINIdata(AppPath & "\LastGood.ini", "时", SendTime3.text)
        setINIdata(AppPath & "\LastGood.ini", "分", SendTime4.text)
        setINIdata(AppPath & "\LastGood.ini", "寄件人姓名", FromName.text)
        setINIdata(AppPath & "\LastGood.ini", "始发地", FromCity.text)
        setINIdata(AppPath & "\LastGood.ini", "单位名称_寄件人", FromCompany.text)
        setINIdata(AppPath & "\LastGood.ini", "寄件地址", FullFromAddr)
        setINIdata(AppPath & "\LastGood.ini", "联系电话1_寄件人", FromCall0.text)
        setINIdata(AppPath & "\LastGood.ini", "联系电话2_寄件人", FromCall1.text)
        setINIdata(AppPath & "\LastGood.ini", "收件人姓名", ToName.text)
        setINIdata(AppPath & "\LastGood.ini", "目的地", ToCity.text)
        setINIdata(AppPath & "\LastGood.ini", "单位名称_收件人", ToCompany.text)
        setINIdata(AppPath & "\LastGood.ini", "收件地址", FullToAddr)
        setINIdata(AppPath & "\LastGood.ini", "联系电话1_收件人", ToCall0.text)
        setINIdata(AppPath & "\LastGood.ini", "联系电话2_收件人", ToCall1.text)
        ' Stores 0 for a document and 1 otherwise; GetLastGood selects ChkIsFile only for "0" and
        ' ChkIsProduct for anything else.
        setINIdata(AppPath & "\LastGood.ini", "内件属性", IIf(ChkIsFile.Checked, 0, 1))
        setINIdata(AppPath & "\LastGood.ini", "内件品名", ProductNameInKD.text)
		setINIdata(AppPath & "\LastGood.ini", "内件数量", ProductNumber.text)
		setINIdata(AppPath & "\LastGood.ini", "加急", ChkIsExpress.CheckState)
		setINIdata(AppPath & "\LastGood.ini", "保价", ChkKeepPrice.CheckState)
		setINIdata(AppPath & "\LastGood.ini", "保价金额", AssertValue.text)
		setINIdata(AppPath & "\LastGood.ini", "禁寄品", ChkNotLimitPost.CheckState)
		setINIdata(AppPath & "\LastGood.ini", "代收货款", ChkPayAfterReceive.CheckState)
		setINIdata(AppPath & "\LastGood.ini", "代收金额", AfterReceivePrice.text)
        setINIdata(AppPath & "\LastGood.ini", "付款方式", IIf(ChkPayBySender.Checked, 0, 1))
        ' A blank remark is stored as a fixed placeholder text rather than an empty value, so it
        ' comes back into Remark as that text.
        setINIdata(AppPath & "\LastGood.ini", "备注", IIf(Trim(Remark.Text) = "", "无", Trim(Remark.Text)))
    End Sub

    ''' <summary>
    ''' The sender and e arguments are only forwarded to the fast-input insured-value handlers
    ''' below.
    ''' </summary>
    Private Sub GetLastGood(ByVal sender As Object, ByVal e As System.EventArgs)
        SendTime0.text = getINIdata(AppPath & "\LastGood.ini", "年")
        SendTime1.text = getINIdata(AppPath & "\LastGood.ini", "月")
        SendTime2.text = getINIdata(AppPath & "\LastGood.ini", "日")
        SendTime3.text = getINIdata(AppPath & "\LastGood.ini", "时")
        SendTime4.text = getINIdata(AppPath & "\LastGood.ini", "分")
        FromName.text = getINIdata(AppPath & "\LastGood.ini", "寄件人姓名")
        FromCity.text = getINIdata(AppPath & "\LastGood.ini", "始发地")
        FromCompany.text = getINIdata(AppPath & "\LastGood.ini", "单位名称_寄件人")
        ' The stored full address is split according to which boxes are visible now, not when it
        ' was saved; mode 1 fills four boxes and mode 0 fills two.
        pathAddr.SetFullAddr(getINIdata(AppPath & "\LastGood.ini", "寄件地址"))
        If (FromAddr2.Visible And FromAddr3.Visible) Then
            pathAddr.SetAddrMode(1)
            FromAddr0.Text = pathAddr.GetAddr0
            FromAddr2.Text = pathAddr.GetAddr2
            FromAddr3.Text = pathAddr.GetAddr3
            FromAddr1.Text = pathAddr.GetAddr1
        Else
            pathAddr.SetAddrMode(0)
            FromAddr0.Text = pathAddr.GetAddr0
            FromAddr1.Text = pathAddr.GetAddr1
        End If
        FromCall0.text = getINIdata(AppPath & "\LastGood.ini", "联系电话1_寄件人")
        FromCall1.text = getINIdata(AppPath & "\LastGood.ini", "联系电话2_寄件人")
        ToName.text = getINIdata(AppPath & "\LastGood.ini", "收件人姓名")
        ToCity.text = getINIdata(AppPath & "\LastGood.ini", "目的地")
        ToCompany.text = getINIdata(AppPath & "\LastGood.ini", "单位名称_收件人")
        ' pathAddr is reloaded here, so the sender boxes must already have been filled from it
        ' above.
        pathAddr.SetFullAddr(getINIdata(AppPath & "\LastGood.ini", "收件地址"))
        If (ToAddr2.Visible And ToAddr3.Visible) Then
            pathAddr.SetAddrMode(1)
            ToAddr0.Text = pathAddr.GetAddr0
            ToAddr2.Text = pathAddr.GetAddr2
            ToAddr3.Text = pathAddr.GetAddr3
            ToAddr1.Text = pathAddr.GetAddr1
        Else
            pathAddr.SetAddrMode(0)
            ToAddr0.Text = pathAddr.GetAddr0
            ToAddr1.Text = pathAddr.GetAddr1
        End If
        ToCall0.text = getINIdata(AppPath & "\LastGood.ini", "联系电话1_收件人")
        ToCall1.text = getINIdata(AppPath & "\LastGood.ini", "联系电话2_收件人")
        ' Any value other than "0" selects ChkIsProduct, including a value that is not a digit.
        If (getINIdata(AppPath & "\LastGood.ini", "内件属性") = "0") Then
            ChkIsFile.Checked = True
        Else
            ChkIsProduct.Checked = True
        End If
        ProductNameInKD.text = getINIdata(AppPath & "\LastGood.ini", "内件品名")
        ProductNumber.text = getINIdata(AppPath & "\LastGood.ini", "内件数量")
        If (getINIdata(AppPath & "\LastGood.ini", "加急") = "0") Then
            ChkIsExpress.Checked = False
        Else
            ChkIsExpress.Checked = True
        End If
        If (getINIdata(AppPath & "\LastGood.ini", "保价") = "0") Then
            ChkKeepPrice.Checked = False
        Else
            ChkKeepPrice.Checked = True
            ' The insured amount goes straight into AssertValue when it is shown; otherwise it is
            ' typed into the fast-input box and then saved or closed depending on whether it is
            ' empty.
            If AssertValue.Visible Then
                AssertValue.text = getINIdata(AppPath & "\LastGood.ini", "保价金额")
            Else
                FastInputKeepPrice.text = getINIdata(AppPath & "\LastGood.ini", "保价金额")
                If FastInputKeepPrice.text <> "" Then
                    CmdSaveFastInputKeepPrice_Click(sender, e)
                Else
                    CmdCloseFastInputKeepPrice_Click(sender, e)
                End If
            End If
        End If
        If (getINIdata(AppPath & "\LastGood.ini", "禁寄品") = "0") Then
            ChkNotLimitPost.Checked = False
        Else
            ChkNotLimitPost.Checked = True
        End If
        If (getINIdata(AppPath & "\LastGood.ini", "代收货款") = "0") Then
            ChkPayAfterReceive.Checked = False
        Else
            ChkPayAfterReceive.Checked = True
            ' The collection amount is restored only when the collect-on-delivery flag is set.
            AfterReceivePrice.Text = getINIdata(AppPath & "\LastGood.ini", "代收金额")
        End If
        If (getINIdata(AppPath & "\LastGood.ini", "付款方式") = "0") Then
            ChkPayBySender.Checked = True
        Else
            ChkPayByReceiver.Checked = True
        End If
        Remark.text = getINIdata(AppPath & "\LastGood.ini", "备注")
	End Sub
	
	
    Private Sub CmdPrintKD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdPrintKD.Click
        Dim ctl As Windows.Forms.Control
        Dim I, IsFind As Integer

        ' Prompts only when both phone fields are blank; answering No leaves before anything is
        ' counted or printed.
        If Trim(FromCall0.Text) = "" And Trim(FromCall1.Text) = "" Then
            If MsgBox("提示：发件人联系电话没有填写！快递出问题时快递公司无法及时与您取得联系，你确定要继续打印吗？", vbYesNo, "提示") = vbNo Then
                Exit Sub
            End If
        End If
        If Trim(ToCall0.Text) = "" And Trim(ToCall1.Text) = "" Then
            If MsgBox("提示：收件人联系电话没有填写！快递可能会无法准确投递，你确定要继续打印吗？", vbYesNo, "提示") = vbNo Then
                Exit Sub
            End If
        End If

        Dim KDCount As Integer
        Dim ChkBox As Windows.Forms.CheckBox

        ' Keeps a daily counter: when the stored Date differs from today, Date is overwritten and
        ' the count restarts at 0. Older NameNNNN entries are not removed and are overwritten as
        ' the count grows again.
        If GetSetting(AppExeName, "KDdata", "Date", "") = DateString Then
            KDCount = Val(GetSetting(AppExeName, "KDdata", "KDCount", "0"))
        Else
            SaveSetting(AppExeName, "KDdata", "Date", DateString)
            KDCount = 0
        End If

        If KDCount > 0 Then
            IsFind = 0
            ' Scans Name0001 up to Name followed by KDCount in four digits, skipping blank entries
            ' and comparing with the trimmed recipient name.
            For I = 1 To KDCount
                If (GetSetting(AppExeName, "KDdata", "Name" & Format(I, "0000"), "") = "") Then
                ElseIf (GetSetting(AppExeName, "KDdata", "Name" & Format(I, "0000"), "") = Trim(ToName.Text)) Then
                    IsFind = 1
                    Exit For
                End If
            Next

            ' In batch mode, a repeat recipient is printed without asking.
            If fgBatchKDPrint = 0 Then
                If IsFind = 1 Then
                    If MsgBox("发件人[" & ToName.Text & "]今天您已经发过件给他/她了！您确认有多个快递需要发给他/她吗？", MsgBoxStyle.YesNo, "") = vbNo Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' The button stays disabled until the normal path re-enables it; fast mode never does,
        ' because it ends the program.
        CmdPrintKD.Enabled = False

        Dim scale_dx, scale_dy As Single
        ' Val of an empty setting gives 0, so unset offsets print from the page origin; with
        ' ScaleMode 6 the offsets are in millimetres.
        scale_dx = Val(GetSetting(AppExeName, "Setting", "X0", ""))
        scale_dy = Val(GetSetting(AppExeName, "Setting", "Y0", ""))
        Printer.ScaleMode = 6 ' 6：mm 7：cm 1：twip
        Printer.DocumentName = "Pelnotra KD Print - Send To " & ToName.Text & " By " & GetKDCrop()
        If fgRegisterOK = 0 Then
            Dim msg As String
            If CheckInternetConnect = 1 Then
                internet.DownloadFile("http://www.vendor.example/soft/kdprint/top_msg.txt", AppPath & "\top_msg.txt")
                While internet.IsBusy
                    Application.DoEvents()
                End While
                msg = My.Computer.FileSystem.ReadAllText(AppPath & "\top_msg.txt", System.Text.Encoding.ASCII)
            Else
                msg = "示例快递单打印软件 --- http://www.vendor.example/soft/kdprint/dotnet"
            End If
            Printer.FontSize = 8
            Printer.CurrentX = scale_dx + 18
            Printer.CurrentY = scale_dy + 3
            Printer.Print(msg)
        End If
        ' Ensures one item type and one payment choice are set before printing, so the tick is
        ' printed and SaveLastGood records it.
        If (ChkIsFile.CheckState = windows.forms.CheckState.Unchecked And ChkIsProduct.CheckState = windows.forms.CheckState.Unchecked) Then
            ChkIsProduct.Checked = True
        End If
        If (ChkPayBySender.CheckState = windows.forms.CheckState.Unchecked And ChkPayByReceiver.CheckState = windows.forms.CheckState.Unchecked) Then
            ChkPayBySender.Checked = True
        End If
        ' Only visible controls tagged "ui" are printed, with fonts scaled by FormAutoSizeRate.
        For Each ctl In Me.Controls
            If ctl.Tag = "ui" AndAlso ctl.Visible = True Then
                Printer.FontSize = ctl.Font.Size * FormAutoSizeRate
                Printer.FontBold = ctl.Font.Bold
                Printer.FontItalic = ctl.Font.Italic
                ' Converts the control's pixel offset from Image1 into millimetres, then applies
                ' PrintWidthRate. For example, at 96 dpi with a rate of 1, a 96 px offset
                ' gives 96/96*25.4*0.909 ≈ 23.09 mm, plus scale_dx.
                Printer.CurrentX = scale_dx + (ctl.Left - Image1.Left) * FormAutoSizeRate / System.Drawing.Graphics.FromHwnd(Me.Handle).DpiX * 25.4 * PrintWidthRate
                ' Same conversion vertically, with PrintHeightRate: at 96 dpi, a 96 px offset gives
                ' ≈ 23.27 mm, plus scale_dy.
                Printer.CurrentY = scale_dy + (ctl.Top - Image1.Top) * FormAutoSizeRate / System.Drawing.Graphics.FromHwnd(Me.Handle).DpiY * 25.4 * PrintHeightRate
                ' Controls with text print that text, except KDNumber. Controls without text print
                ' a tick only if their exact type is CheckBox and they are checked, so a derived
                ' checkbox type prints nothing.
                If Trim(ctl.Text) <> "" Then
                    If ctl.Name <> "KDNumber" Then
                        Printer.Print(ctl.Text)
                    End If
                Else
                    If ctl.GetType.ToString = "System.Windows.Forms.CheckBox" Then
                        ChkBox = CType(ctl, Windows.Forms.CheckBox)
                        If ChkBox.Checked = True Then
                            Printer.Print("√")
                        End If
                    End If
                End If
            End If
        Next
        ' EndDoc sends the page; only after that is the recipient logged under the next number,
        ' for example Name0003 for the third slip of the day.
        Printer.EndDoc()
        KDCount = KDCount + 1
        SaveSetting(AppExeName, "KDdata", "Name" & Format(KDCount, "0000"), Trim(ToName.Text))
        SaveSetting(AppExeName, "KDdata", "KDCount", KDCount)
        ' A clipboard failure jumps to L1, which shows a message and returns to L0, so the last
        ' values are still saved.
        If Trim(KDNumber.Text) <> "" Then
            On Error GoTo L1
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(KDNumber.Text, TextDataFormat.Text)
        End If
L0:
        SaveLastGood()

        ' In fast mode, the next tracking number is stored as DefaultKDNumber and the program
        ' ends. A numeric "1000" becomes 1001 when AutoKDNumberMode is "0", otherwise 999. Val
        ' drops leading zeros, so "0012" becomes 13, and non-numeric numbers are stored unchanged.
        If fgFastKDPrint = 0 Then
            CmdPrintKD.Enabled = True
        Else
            Dim KDNo As String
            KDNo = KDNumber.Text
            If IsNumeric(KDNo) AndAlso GetSetting(AppExeName, "Setting", "AutoKDNumber", "") = "1" Then
                If GetSetting(AppExeName, "Setting", "AutoKDNumberMode", "") = "0" Then
                    KDNo = Val(KDNo) + 1
                Else
                    KDNo = Val(KDNo) - 1
                End If
            End If
            SaveSetting(AppExeName, "Setting", "DefaultKDNumber", KDNo)
            End
        End If
        ' Stops the normal path from falling into the clipboard error handler below.
        Exit Sub
L1:     MsgBox("剪贴板操作发生错误！")
        GoTo L0
    End Sub
End Class
