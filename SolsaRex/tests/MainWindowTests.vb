''' <summary>What the main window does, through Form7 opened directly (so unregistered).</summary>
<Collection("UI")>
Public Class MainWindowTests
    ''' <summary>
    ''' xUnit makes a new instance for each fact, so every test begins with Ui.Fresh run through
    ''' Ui.Run.
    ''' </summary>
    Public Sub New()
        Ui.Run(AddressOf Ui.Fresh)
    End Sub

    ''' <summary>
    ''' Thirty carrier menu items in menu order. The last one, meuUnitop, is the item left checked
    ''' after the loop below.
    ''' </summary>
    Private Shared ReadOnly Carriers() As String = {"meuSTO", "meuSTO2", "meuSTO3", "meuSTO4", "meuSTO5", "meuYTO", "meuYTO2", "meuYTO3", "meuYTO4", "meuEMS", "meuTTKD", "meuTTKD2", "meuZTO", "meuZTO2", "meuHTKY", "meuHTKY2", "meuSURE", "meuSURE2", "meuSFKD", "meuSFKD2", "meuYDKD", "meuYDKD2", "meuChinaPost", "meuULink", "meuZJS", "meuQFKD", "meuCCES", "meuAirfex", "meuUC56", "meuUnitop"}

    <Fact>
    Public Sub CarrierMenuLoadsEachTemplateAndTheNextStartRestoresIt()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   ' Each item is read from the field named with a leading underscore, which VB
                   ' generates behind every WithEvents member.
                   Dim items = Carriers.Select(Function(n) DirectCast(Ui.Field(w, "_" & n), ToolStripMenuItem)).ToList()
                   Dim templates As New HashSet(Of String)
                   For Each item In items
                       item.PerformClick()
                       Assert.True(item.Checked, item.Text)
                       ' Carrier items act as one radio group: after each click exactly one item
                       ' may be checked.
                       Assert.Single(items.Where(Function(m) m.Checked))
                       ' Backslashes become slashes so that Path.GetFileName also splits a
                       ' Windows-style path when running under Mono.
                       templates.Add(Path.GetFileName(w.CurrIniFile.Replace("\", "/")))
                       Assert.True(w.KDNumber.Visible, item.Text)
                   Next
                   Assert.Empty(Ui.Messages)
                   ' Thirty distinct file names show that each carrier loads its own template; a
                   ' shared file would shrink the set.
                   Assert.Equal(30, templates.Count)
                   Assert.Equal("全一快递", w.GetKDCrop())
                   ' After the loop the last item is in force, and the KD setting saved for it is
                   ' 26.
                   Assert.Equal(26, CInt(GetSetting(SolsaRex.ModNormal.AppExeName, "Setting", "KD", "")))

                   ' Another item is checked and 26 is written back before calling Form7_Load
                   ' directly. The load handler must then re-check the item named by the setting
                   ' and drop the current one, as on a new start.
                   w.meuEMS.PerformClick()
                   SaveSetting(SolsaRex.ModNormal.AppExeName, "Setting", "KD", "26")
                   Ui.Invoke(w, "Form7_Load", w, EventArgs.Empty)
                   Assert.True(w.meuUnitop.Checked)
                   Assert.False(w.meuEMS.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchingTemplatesMovesTheAddressBetweenTwoAndFourBoxes()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   w.ToAddr0.Text = "浙江省杭州市西湖区"
                   w.ToAddr1.Text = "文三路100号"
                   ' Two-box templates keep province, city and district together in ToAddr0.
                   ' Moving to a four-box template must spread them over ToAddr0, ToAddr2 and
                   ' ToAddr3 while the street stays in ToAddr1.
                   w.meuSTO4.PerformClick()
                   Assert.True(w.ToAddr2.Visible AndAlso w.ToAddr3.Visible)
                   Assert.Equal({"浙江省", "杭州市", "西湖区", "文三路100号"}, {w.ToAddr0.Text, w.ToAddr2.Text, w.ToAddr3.Text, w.ToAddr1.Text})
                   ' Moving back to a two-box template must hide the extra boxes and rejoin the
                   ' three parts in ToAddr0.
                   w.meuSTO.PerformClick()
                   Assert.False(w.ToAddr2.Visible)
                   Assert.Equal({"浙江省杭州市西湖区", "文三路100号"}, {w.ToAddr0.Text, w.ToAddr1.Text})
               End Sub)
    End Sub
    <Fact>
    Public Sub FillingTimePostcodesAndPairedBoxes()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   ' Stale year and minute values make sure the double-click overwrites every box.
                   ' Month and minute are compared as two digits, so minute 5 reads 05.
                   w.SendTime0.Text = "1999"
                   w.SendTime4.Text = "99"
                   Ui.Invoke(w, "SendTime0_DoubleClick", w.SendTime0, EventArgs.Empty)
                   Assert.Equal(CStr(Year(Now)), w.SendTime0.Text)
                   Assert.Equal(Format(Month(Now), "00"), w.SendTime1.Text)
                   Assert.Equal(Format(Minute(Now), "00"), w.SendTime4.Text)

                   w.meuEMS.PerformClick()
                   Assert.True(w.ToPostCode0.Visible)
                   ' The first postcode box is focused before typing, because entering one
                   ' character is expected to move focus to the next box. The box is visible only
                   ' on the meuEMS template clicked above.
                   w.ToPostCode0.Focus()
                   w.ToPostCode0.Text = "3"
                   Assert.True(w.ToPostCode1.Focused)

                   w.ChkIsFile.Checked = True
                   ' File and product are exclusive: checking ChkIsProduct clears ChkIsFile. The
                   ' two payer boxes below behave the same way.
                   w.ChkIsProduct.Checked = True
                   Assert.False(w.ChkIsFile.Checked)
                   w.ChkPayBySender.Checked = True
                   w.ChkPayByReceiver.Checked = True
                   Assert.False(w.ChkPayBySender.Checked)

                   w.ChkPayAfterReceive.Checked = True
                   Assert.True(w.AfterReceivePrice.Enabled)
                   w.AfterReceivePrice.Text = "50"
                   ' Unchecking pay-after-receive must both empty and disable the amount box.
                   w.ChkPayAfterReceive.Checked = False
                   Assert.Equal("", w.AfterReceivePrice.Text)
                   Assert.False(w.AfterReceivePrice.Enabled)

                   w.ToCity.Text = "杭州"
                   ' Setting ToCity mirrors its text into LblToCity.
                   Assert.Equal("杭州", w.LblToCity.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub InsuredValueQuickInputWritesCapitalDigitsOrAssertValue()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   w.ChkKeepPrice.Checked = True
                   Assert.True(w.KeepPrice4.Enabled)
                   ' The insured boxes are enabled only after ChkKeepPrice is checked.
                   ' Double-clicking the highest digit box then opens the quick-input frame.
                   Ui.Invoke(w, "KeepPrice4_MouseDoubleClick", w.KeepPrice4, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                   Assert.True(w.FrameFastInputKeepPrice.Visible)
                   w.CmdSaveFastInputKeepPrice.PerformClick()
                   ' Saving an empty amount gives exactly one message and leaves the frame open.
                   Assert.Equal({"请输入金额！"}, Ui.Messages)
                   w.FastInputKeepPrice.Text = "1280"
                   w.CmdSaveFastInputKeepPrice.PerformClick()
                   ' 1280 is written as capital digits: thousands 1 as 壹, hundreds 2 as 贰 and tens
                   ' 8 as 捌 land in KeepPrice3 to KeepPrice1. The zero ones digit and the unused
                   ' ten-thousands box both get ×.
                   Assert.Equal({"×", "壹", "贰", "捌", "×"}, {w.KeepPrice4.Text, w.KeepPrice3.Text, w.KeepPrice2.Text, w.KeepPrice1.Text, w.KeepPrice0.Text})
                   Assert.False(w.FrameFastInputKeepPrice.Visible)
                   w.ChkKeepPrice.Checked = False
                   ' Unchecking empties and disables the digit boxes, the same way it does for the
                   ' pay-after amount.
                   Assert.Equal("", w.KeepPrice3.Text)
                   Assert.False(w.KeepPrice3.Enabled)

                   w.meuZTO.PerformClick()
                   ' The meuZTO template shows the single AssertValue box in place of the digit
                   ' boxes. The same checkbox enables it, and unchecking empties and disables it.
                   Assert.True(w.AssertValue.Visible)
                   Assert.False(w.KeepPrice4.Visible)
                   w.ChkKeepPrice.Checked = True
                   Assert.True(w.AssertValue.Enabled)
                   w.AssertValue.Text = "2000"
                   w.ChkKeepPrice.Checked = False
                   Assert.Equal("", w.AssertValue.Text)
                   Assert.False(w.AssertValue.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearCommandsEmptyTheirPartOnly()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Fill(w)
                   ' Each clear command empties only its own section: clearing the sender leaves
                   ' the receiver name, and clearing the receiver leaves the product name.
                   w.meuClearSenderInfo.PerformClick()
                   Assert.Equal("", w.FromName.Text & w.FromAddr0.Text & w.FromCall0.Text)
                   Assert.Equal("李四", w.ToName.Text)
                   w.meuClearReceiverInfo.PerformClick()
                   Assert.Equal("", w.ToName.Text & w.ToAddr1.Text & w.LblToCity.Text)
                   Assert.Equal("书", w.ProductNameInKD.Text)
                   w.meuClearProductInfo.PerformClick()
                   Assert.Equal("", w.ProductNameInKD.Text)
                   ' The product clear also unchecks ChkIsFile, which Fill had checked.
                   Assert.False(w.ChkIsFile.Checked)
                   Fill(w)
                   ' The clear-all also empties KDNumber and Remark and resets the payer boxes.
                   w.CmdClearAllInfo.PerformClick()
                   Assert.Equal("", w.FromName.Text & w.ToName.Text & w.KDNumber.Text & w.Remark.Text)
                   Assert.False(w.ChkPayBySender.Checked)
               End Sub)
    End Sub

    ''' <summary>A waybill as a user fills it on the two-box 申通 template.</summary>
    Friend Shared Sub Fill(ByVal w As SolsaRex.Form7, Optional ByVal number As String = "1234567890")
        ' The time is filled first, from the double-click handler, so that every waybill saved
        ' from this helper carries the current year.
        Ui.Invoke(w, "SendTime0_DoubleClick", w.SendTime0, EventArgs.Empty)
        w.FromName.Text = "张三"
        w.FromCity.Text = "杭州"
        w.FromCompany.Text = "甲公司"
        w.FromAddr0.Text = "浙江省杭州市西湖区"
        w.FromAddr1.Text = "文三路100号"
        w.FromCall0.Text = "13800000000"
        w.ToName.Text = "李四"
        w.ToCity.Text = "南京"
        w.ToCompany.Text = "乙公司"
        w.ToAddr0.Text = "江苏省南京市鼓楼区"
        w.ToAddr1.Text = "中山路1号"
        w.ToCall0.Text = "13900000000"
        w.ProductNameInKD.Text = "书"
        w.ProductNumber.Text = "2"
        w.ChkIsFile.Checked = True
        w.ChkPayBySender.Checked = True
        w.Remark.Text = "轻放"
        ' Setting a name or a number can open the suggestion grids, as later tests show. Hiding
        ' them leaves the form as it looks after a finished entry.
        w.DataGrid1.Visible = False
        w.KDNumber.Text = number
        w.DataGrid2.Visible = False
    End Sub
    <Fact>
    Public Sub SaveSenderAndReceiverNumbersUpdatesAfterAskingAndNeedsAName()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Fill(w)
                   ' Senders are keyed on name and company together. The first save inserts, and
                   ' changing only the name makes a new key, so the second save inserts again.
                   w.CmdSaveSender.PerformClick()
                   w.FromName.Text = "王五"
                   w.CmdSaveSender.PerformClick()
                   w.FromName.Text = "张三"
                   w.FromCall0.Text = "13700000000"
                   ' Each queued answer is the reply to the next question. Restoring the first
                   ' name with the same company hits the stored record, asks, and on Yes updates
                   ' it with the new phone.
                   Ui.Answers.Enqueue(MsgBoxResult.Yes)
                   w.CmdSaveSender.PerformClick()
                   Assert.Equal({"发件人保存完毕!", "发件人保存完毕!", "发件人『甲公司 - 张三』已存在，你确定要更新该发件人的信息吗？", "发件人更新完毕!"}, Ui.Messages)
                   Dim senders = Ui.Rows("SendAddr")
                   ' A row holds the number, name, city, company, the two address boxes joined,
                   ' the first phone, and an empty last column.
                   Assert.Equal({"1", "张三", "杭州", "甲公司", "浙江省杭州市西湖区文三路100号", "13700000000", ""}, senders(0))
                   Assert.Equal({"2", "王五"}, senders(1).Take(2))

                   w.CmdSaveReceiver.PerformClick()
                   w.ToCall0.Text = "000"
                   ' The receiver is saved once, then saved again with another phone; answering No
                   ' leaves the single stored row with the first phone.
                   Ui.Answers.Enqueue(MsgBoxResult.No)
                   w.meuSaveReceiver.PerformClick()
                   Assert.Equal({"1", "李四", "南京", "乙公司", "江苏省南京市鼓楼区中山路1号", "13900000000", ""}, Ui.Rows("RecipientsAddr").Single())

                   Ui.Messages.Clear()
                   ' A name made only of a space is refused just like an empty one, and neither
                   ' save adds a row.
                   w.FromName.Text = " "
                   w.ToName.Text = ""
                   w.meuSaveSender.PerformClick()
                   w.CmdSaveReceiver.PerformClick()
                   Assert.Equal({"请填写发件人姓名！", "请填写收件人姓名！"}, Ui.Messages)
                   Assert.Equal(2, Ui.Rows("SendAddr").Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewSenderTakesTheHighestNumberPlusOneAndKeysOnNameAndCompany()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   ' Numbers 1, 2 and 7 already exist, so the next sender gets 7 + 1 = 8 and the
                   ' one after gets 9, not the row count plus one (4).
                   Ui.Execute("INSERT INTO SendAddr VALUES ('1','甲','','','','',''), ('2','乙','','','','',''), ('7','丙','','','','','')")
                   Fill(w)
                   w.CmdSaveSender.PerformClick()
                   ' A changed company gives a new name-and-company key, so the second save
                   ' inserts without asking.
                   w.FromCompany.Text = "丁公司"
                   w.CmdSaveSender.PerformClick()
                   Assert.Equal({"发件人保存完毕!", "发件人保存完毕!"}, Ui.Messages)
                   Assert.Equal({"1", "2", "7", "8", "9"}, Ui.Rows("SendAddr").Select(Function(r) CStr(r(0))))
               End Sub)
    End Sub

    <Fact>
    Public Sub TypingANameSuggestsSavedPeopleAndAPickFillsTheFields()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Fill(w)
                   w.CmdSaveSender.PerformClick()
                   w.CmdSaveReceiver.PerformClick()
                   w.CmdClearAllInfo.PerformClick()
                   ' A second sender is inserted directly with NULL city, company and last column.
                   ' The checks below show these load as empty text.
                   Ui.Execute("INSERT INTO SendAddr VALUES ('2','张七',NULL,NULL,'北京市朝阳区建国路1号','13500000000',NULL)")

                   ' The key press is raised before the text is set, in the order a user's typing
                   ' produces. The grid then lists saved senders, with the name in column 1.
                   Ui.KeyPress(w, "FromName", "张"c)
                   w.FromName.Text = "张"
                   Assert.True(w.DataGrid1.Visible)
                   Assert.Equal("张三", w.DataGrid1.Rows(0).Cells(1).Value)
                   w.DataGrid1.CurrentCell = w.DataGrid1.Rows(0).Cells(1)
                   ' Picking a suggestion fills the sender fields, splits the stored joined
                   ' address back into region and street, and hides the grid.
                   Ui.Invoke(w, "DataGrid1_CellClick", w.DataGrid1, New DataGridViewCellEventArgs(1, 0))
                   Assert.Equal({"张三", "甲公司", "浙江省杭州市西湖区", "文三路100号", "13800000000"}, {w.FromName.Text, w.FromCompany.Text, w.FromAddr0.Text, w.FromAddr1.Text, w.FromCall0.Text})
                   Assert.False(w.DataGrid1.Visible)
                   w.FromName.Text = "张七"
                   ' Enter on an exact saved name loads that record without the grid. The stored
                   ' address 北京市朝阳区建国路1号 splits into 北京市朝阳区 and 建国路1号.
                   Ui.KeyPress(w, "FromName", ChrW(13))
                   Assert.Equal({"", "北京市朝阳区", "建国路1号", "13500000000", ""}, {w.FromCompany.Text, w.FromAddr0.Text, w.FromAddr1.Text, w.FromCall0.Text, w.FromCall1.Text})

                   ' On a four-box template a receiver loaded by Enter is split into province,
                   ' city, district and street.
                   w.meuSTO4.PerformClick()
                   w.ToName.Text = "李四"
                   Ui.KeyPress(w, "ToName", ChrW(13))
                   Assert.Equal({"江苏省", "南京市", "鼓楼区", "中山路1号", "13900000000"}, {w.ToAddr0.Text, w.ToAddr2.Text, w.ToAddr3.Text, w.ToAddr1.Text, w.ToCall0.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWaybillInsertsThenUpdatesAfterAskingAndNeedsANumber()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Fill(w)
                   ' The first save inserts. The second, made after the remark changes, asks, and
                   ' No keeps the stored remark in column 28.
                   w.CmdSaveKD.PerformClick()
                   w.Remark.Text = "易碎"
                   Ui.Answers.Enqueue(MsgBoxResult.No)
                   w.meuSaveKD.PerformClick()
                   Assert.Equal("轻放", Ui.Rows("ListOfKD").Single()(28))
                   Ui.Answers.Enqueue(MsgBoxResult.Yes)
                   w.CmdSaveKD.PerformClick()
                   Dim row = Ui.Rows("ListOfKD").Single()
                   ' Columns 0 to 2 hold the number, the carrier name and the year. Columns 9 and
                   ' 15 hold the joined sender and receiver addresses, and column 18 holds 0 as a
                   ' Long.
                   Assert.Equal({"1234567890", "申通快递", CStr(Year(Now))}, row.Take(3))
                   Assert.Equal({"浙江省杭州市西湖区文三路100号", "江苏省南京市鼓楼区中山路1号", "易碎"}, {row(9), row(15), row(28)})
                   Assert.Equal(0L, row(18))
                   w.KDNumber.Text = ""
                   ' An empty number is refused with its own message, after the question has been
                   ' asked once for each repeated save.
                   w.CmdSaveKD.PerformClick()
                   Assert.Equal({"快递单保存完毕!", "快递单『申通快递 - 1234567890』已存在，你确定要更新该快递单的信息吗？", "快递单『申通快递 - 1234567890』已存在，你确定要更新该快递单的信息吗？", "快递单更新完毕!", "请填写快递单号！"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub TypingANumberListsThisCarriersWaybillsAndAPickLoadsOne()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Fill(w)
                   ' Two waybills are saved under different carriers, both numbers beginning with
                   ' 1234. The first carries a pay-after amount of 88.
                   w.ChkPayAfterReceive.Checked = True
                   w.AfterReceivePrice.Text = "88"
                   w.CmdSaveKD.PerformClick()
                   w.meuYTO.PerformClick()
                   Fill(w, "1234000")
                   w.CmdSaveKD.PerformClick()
                   w.meuSTO.PerformClick()
                   w.CmdClearAllInfo.PerformClick()

                   ' Setting only the text of the number box opens the grid of matching waybills.
                   w.KDNumber.Text = "1234"
                   Assert.True(w.DataGrid2.Visible)
                   Assert.Equal(2, w.DataGrid2.Rows.Count)
                   w.DataGrid2.CurrentCell = w.DataGrid2.Rows(0).Cells(0)
                   ' Picking a row loads the whole waybill, including the check boxes and the 88
                   ' amount, and closes the grid.
                   Ui.Invoke(w, "DataGrid2_CellClick", w.DataGrid2, New DataGridViewCellEventArgs(0, 0))
                   Assert.Equal({"1234567890", "李四", "江苏省南京市鼓楼区", "中山路1号", "书", "轻放", "88"}, {w.KDNumber.Text, w.ToName.Text, w.ToAddr0.Text, w.ToAddr1.Text, w.ProductNameInKD.Text, w.Remark.Text, w.AfterReceivePrice.Text})
                   Assert.True(w.ChkIsFile.Checked AndAlso w.ChkPayBySender.Checked AndAlso w.ChkPayAfterReceive.Checked)
                   Assert.False(w.DataGrid2.Visible)

                   w.CmdClearAllInfo.PerformClick()
                   w.KDNumber.Text = "1234567890"
                   ' Enter on a full number loads the waybill directly, sender included.
                   Ui.KeyPress(w, "KDNumber", ChrW(13))
                   Assert.Equal({"张三", "李四", "88"}, {w.FromName.Text, w.ToName.Text, w.AfterReceivePrice.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintPlacesEachFieldInMillimetresCountsTheDayAndKeepsTheLastGood()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   ' X0 and Y0 are offsets in millimetres. Each field's x is X0 plus its on-screen
                   ' distance from Image1 in millimetres, scaled by 0.909. At 96 dpi, a 96-pixel
                   ' distance gives 25.4 × 0.909 ≈ 23.1, and 10 + 23.1 = 33.1.
                   SaveSetting(SolsaRex.ModNormal.AppExeName, "Setting", "X0", "10")
                   SaveSetting(SolsaRex.ModNormal.AppExeName, "Setting", "Y0", "5")
                   Fill(w)
                   w.CmdPrintKD.PerformClick()
                   Dim page = Ui.Printed().Single()
                   ' The first printed line is a title naming the receiver and the carrier.
                   Assert.Equal("Pelnotra KD Print - Send To 李四 By 申通快递", page(0))
                   Assert.StartsWith("28.0" & vbTab & "8.0" & vbTab & "8" & vbTab, page(1))
                   Dim dpi As Single = Drawing.Graphics.FromHwnd(w.Handle).DpiX
                   Dim x As Single = 10 + (w.ToName.Left - w.Image1.Left) / dpi * 25.4F * 0.909F
                   Assert.Contains(page, Function(l) l.StartsWith(x.ToString("0.0") & vbTab) AndAlso l.EndsWith(vbTab & "李四"))
                   ' Checked boxes print as a tick, and the waybill number is not printed as a
                   ' field.
                   Assert.Contains(page, Function(l) l.EndsWith(vbTab & "√"))
                   Assert.DoesNotContain(page, Function(l) l.EndsWith("1234567890"))
                   ' One print sets the count to 1, copies the number to the clipboard and stores
                   ' the form in LastGood.ini.
                   Assert.Equal("1", GetSetting(SolsaRex.ModNormal.AppExeName, "KDdata", "KDCount", ""))
                   Assert.Equal("1234567890", Clipboard.GetText())
                   Assert.Equal("李四", SolsaRex.ModNormal.getINIdata(Path.Combine(Ui.Output, "LastGood.ini"), "收件人姓名"))
                   Assert.Empty(Ui.Messages)

                   w.ToName.Text = "王五"
                   w.DataGrid1.Visible = False
                   ' A print to a different receiver goes through without a question.
                   w.CmdPrintKD.PerformClick()
                   w.ToName.Text = "李四"
                   w.DataGrid1.Visible = False
                   ' An empty receiver phone raises a question before printing, and No cancels the
                   ' print.
                   w.ToCall0.Text = ""
                   Ui.Answers.Enqueue(MsgBoxResult.No)
                   w.CmdPrintKD.PerformClick()
                   w.ToCall0.Text = "13900000000"
                   ' Printing again to a receiver already printed to today asks once more; No
                   ' cancels, so only two pages exist.
                   Ui.Answers.Enqueue(MsgBoxResult.No)
                   w.meuPrintKD.PerformClick()
                   Assert.Equal({"提示：收件人联系电话没有填写！快递可能会无法准确投递，你确定要继续打印吗？", "发件人[李四]今天您已经发过件给他/她了！您确认有多个快递需要发给他/她吗？"}, Ui.Messages)
                   Assert.Equal(2, Ui.Printed().Count)
                   ' Yes prints a third page, and the count reaches 3.
                   Ui.Answers.Enqueue(MsgBoxResult.Yes)
                   w.CmdPrintKD.PerformClick()
                   Assert.Equal(3, Ui.Printed().Count)
                   Assert.Equal("3", GetSetting(SolsaRex.ModNormal.AppExeName, "KDdata", "KDCount", ""))
               End Sub)
    End Sub

    <Fact>
    Public Sub LastGoodPrintRefillsTheForm()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Fill(w)
                   w.CmdPrintKD.PerformClick()
                   w.CmdClearAllInfo.PerformClick()
                   ' Printing stored the last good form, so after clear-all a double-click on the
                   ' number box lists it.
                   Ui.Invoke(w, "KDNumber_DoubleClick", w.KDNumber, EventArgs.Empty)
                   Assert.True(w.ListBox1.Visible)
                   ' Selecting an entry refills the fields and check boxes and hides the list.
                   w.ListBox1.SelectedIndex = 0
                   Assert.False(w.ListBox1.Visible)
                   Assert.Equal({"张三", "浙江省杭州市西湖区", "文三路100号", "李四", "江苏省南京市鼓楼区", "13900000000", "书", "轻放"}, {w.FromName.Text, w.FromAddr0.Text, w.FromAddr1.Text, w.ToName.Text, w.ToAddr0.Text, w.ToCall0.Text, w.ProductNameInKD.Text, w.Remark.Text})
                   Assert.True(w.ChkIsFile.Checked AndAlso w.ChkPayBySender.Checked)
               End Sub)
    End Sub
    <Fact>
    Public Sub ProductTextFromTheClipboardMarksTheDiscount()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   ' Each line gets a × after its price. On the first line × 无优惠 replaces the -
                   ' before 2; on the second, × is inserted before 卖家优惠. A line with no price
                   ' stays as it is, and every line ends with CrLf.
                   Clipboard.SetText("商品A 12.50-2" & vbCrLf & "商品B 3.00卖家优惠1" & vbCrLf & "运费")
                   Ui.Invoke(w, "GetProductInfo")
                   ' A leading byte-order mark is trimmed before comparing.
                   Assert.Equal("商品A 12.50× 无优惠2" & vbCrLf & "商品B 3.00×卖家优惠1" & vbCrLf & "运费" & vbCrLf, w.txtProductInfo.Text.TrimStart(ChrW(&HFEFF)))
               End Sub)
    End Sub
End Class
