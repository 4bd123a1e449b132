''' <summary>The managers, import, options and the smaller windows, opened from Form7 as a user does.</summary>
<Collection("UI")>
Public Class WindowTests
    ''' <summary>The default form instances of the UI thread, the ones the program's windows use.</summary>
    Private Shared ReadOnly Property Forms As SolsaRex.My.MyProject.MyForms
        Get
            ' Because every test body runs inside Ui.Run, this hands back the same default
            ' instances that Form7's buttons open, so the test can reach a window right after
            ' clicking the button that opens it.
            Return SolsaRex.My.MyProject.Forms
        End Get
    End Property

    Public Sub New()
        ' xUnit builds a new instance for each test, so each test starts from Ui.Fresh. That means
        ' a fresh database, no saved settings, no printed pages and an emptied main window on
        ' meuSTO. Fresh runs through Ui.Run because the forms it touches belong to the UI thread.
        Ui.Run(AddressOf Ui.Fresh)
    End Sub

    Private Shared Sub SaveWaybill(ByVal w As SolsaRex.Form7, ByVal number As String, ByVal receiver As String)
        ' The waybill is saved under whichever carrier the main window has checked at that moment,
        ' so callers switch carriers with the menu items before calling this.
        MainWindowTests.Fill(w, number)
        w.ToName.Text = receiver
        w.DataGrid1.Visible = False
        w.CmdSaveKD.PerformClick()
    End Sub

    Private Shared Sub Pick(ByVal grid As DataGridView, ByVal row As Integer)
        ' Setting CurrentCell to the row's first cell makes that row (zero-based) the grid's
        ' current row. The manager buttons below act on that row.
        grid.CurrentCell = grid.Rows(row).Cells(0)
    End Sub

    <Fact>
    Public Sub WaybillManagerListsFiltersOpensDeletesAndPrints()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   SaveWaybill(w, "1001", "李四")
                   SaveWaybill(w, "2001", "李四")
                   ' Two waybills are saved under meuSTO and one under meuYTO, so LblNumOfKD
                   ' counts all three across carriers. The carrier switches back afterwards.
                   w.meuYTO.PerformClick()
                   SaveWaybill(w, "100212345678", "王五")
                   w.meuSTO.PerformClick()
                   ' Messages is cleared so that the later counts see only the message boxes
                   ' raised by the manager window.
                   Ui.Messages.Clear()
                   w.CmdKDManage.PerformClick()
                   Dim m = Forms.Form9
                   Assert.Equal("3", m.LblNumOfKD.Text)
                   m.CheckBox1.Checked = True
                   Dim first = m.DataGrid2.Rows(0)
                   ' For each searchable field, the filter text becomes the first character of
                   ' that column in the first row. At least that row must still match. The field
                   ' name is passed as the assertion message so a failure names the column.
                   For Each field As String In m.ComboBox1.Items
                       m.ComboBox1.Text = field
                       Dim column = m.DataGrid2.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.HeaderText = field)
                       m.TextBox1.Text = Left(CStr(first.Cells(column.Index).Value), 1)
                       Assert.True(m.DataGrid2.Rows.Count > 1, field)
                   Next
                   ' Filtering the waybill-number column by "100" keeps 1001 and 100212345678 as
                   ' the first two rows and leaves 2001 out.
                   m.ComboBox1.Text = "快递单号"
                   m.TextBox1.Text = "100"
                   Assert.Equal({"1001", "100212345678"}, m.DataGrid2.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(r) CStr(r.Cells(0).Value)))

                   ' Row 2 lies past the two filtered waybills. The test expects Button2 to answer
                   ' with exactly this one message.
                   Pick(m.DataGrid2, 2)
                   m.Button2.PerformClick()
                   Assert.Equal({"没有选中要删除的快递单！"}, Ui.Messages)
                   Pick(m.DataGrid2, 0)
                   ' The print handler is called by reflection instead of through its menu. It
                   ' writes one page, and Ui.Printed counts page files in the printed folder.
                   Ui.Invoke(m, "meuPrintThisKD_Click", m, EventArgs.Empty)
                   Assert.Single(Ui.Printed())
                   m.Button5.PerformClick()
                   ' Button5 brings the total from one page to three. The message count stays at
                   ' the single message from Button2, so neither print path shows a box.
                   Assert.Equal(3, Ui.Printed().Count)
                   Assert.Single(Ui.Messages)

                   Pick(m.DataGrid2, 1)
                   ' Row 1 is 100212345678, saved under meuYTO. Opening it switches the main
                   ' window to that carrier, fills number and receiver, and disposes the manager.
                   m.Button1.PerformClick()
                   Assert.True(w.meuYTO.Checked)
                   Assert.Equal({"100212345678", "王五"}, {w.KDNumber.Text, w.ToName.Text})
                   Assert.True(m.IsDisposed)

                   ' The main window is still on meuYTO, so 1003 is saved under that carrier.
                   SaveWaybill(w, "1003", "赵六")
                   w.CmdKDManage.PerformClick()
                   ' Form9 was disposed by Button1, so reading the default instance again yields
                   ' the newly opened manager.
                   m = Forms.Form9
                   Pick(m.DataGrid2, 0)
                   m.Button2.PerformClick()
                   Assert.Equal(4, m.DataGrid2.Rows.Count)
                   m.CheckBox1.Checked = True
                   m.ComboBox1.Text = "快递单号"
                   m.TextBox1.Text = "100"
                   Pick(m.DataGrid2, 1)
                   m.Button3.PerformClick()
                   ' After the row-0 delete and Button3 under the "100" filter, only 2001 remains.
                   ' Ui.Rows reads the SQLite file directly, so this checks what was actually
                   ' written.
                   Assert.Equal({"2001"}, Ui.Rows("ListOfKD").Select(Function(r) CStr(r(0))))
                   m.Button4.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub SenderManagerPicksDeletesAndKeepsTheDefaultSender()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   MainWindowTests.Fill(w)
                   w.CmdSaveSender.PerformClick()
                   w.FromName.Text = "王五"
                   w.FromAddr0.Text = "北京市朝阳区"
                   w.FromAddr1.Text = "建国路1号"
                   w.CmdSaveSender.PerformClick()
                   w.meuSTO4.PerformClick()
                   Ui.Messages.Clear()
                   w.CmdSenderManage.PerformClick()
                   Dim m = Forms.Form91
                   ' Two senders were saved through CmdSaveSender before the manager opened.
                   Assert.Equal(3, m.DataGrid1.Rows.Count)
                   Pick(m.DataGrid1, 1)
                   ' Button4 stores the current row's key as DefaultSender. Row 1 is the second
                   ' sender, key "2".
                   m.Button4.PerformClick()
                   Assert.Equal("2", GetSetting(SolsaRex.ModNormal.AppExeName, "Setting", "DefaultSender", ""))
                   ' This second Button4 click comes while DefaultSender is already "2". Button5
                   ' then resets the stored value to "0", as the next assertion shows.
                   m.Button4.PerformClick()
                   m.Button5.PerformClick()
                   Assert.Equal("0", GetSetting(SolsaRex.ModNormal.AppExeName, "Setting", "DefaultSender", ""))
                   ' This click sets the default back to sender 2 with row 1 still current. The
                   ' final Form7_Load check depends on that.
                   m.Button4.PerformClick()
                   Pick(m.DataGrid1, 0)
                   ' Deleting row 0 removes sender 1, so only key "2" is left in SendAddr.
                   m.Button2.PerformClick()
                   Assert.Equal({"2"}, Ui.Rows("SendAddr").Select(Function(r) CStr(r(0))))
                   Pick(m.DataGrid1, 0)
                   m.Button1.PerformClick()
                   Assert.True(m.IsDisposed)
                   ' In the meuSTO4 layout the stored address fills FromAddr2 and FromAddr3 and
                   ' leaves FromAddr0 empty. The street part goes to FromAddr1.
                   Assert.Equal({"王五", "", "北京市", "朝阳区", "建国路1号"}, {w.FromName.Text, w.FromAddr0.Text, w.FromAddr2.Text, w.FromAddr3.Text, w.FromAddr1.Text})
                   Assert.Equal("2", GetSetting(SolsaRex.ModNormal.AppExeName, "Setting", "CurrSender", ""))
                   ' Across all clicks since Messages was cleared, exactly one message box
                   ' appears.
                   Assert.Equal({"您已经设定了默认的发件人！"}, Ui.Messages)

                   w.meuSTO.PerformClick()
                   w.meuClearSenderInfo.PerformClick()
                   ' Running Form7_Load by reflection again on meuSTO, with sender fields cleared,
                   ' reloads default sender 2 with the whole city and district in FromAddr0.
                   Ui.Invoke(w, "Form7_Load", w, EventArgs.Empty)
                   Assert.Equal({"王五", "北京市朝阳区", "建国路1号"}, {w.FromName.Text, w.FromAddr0.Text, w.FromAddr1.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub ReceiverManagerPicksAndDeletes()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   MainWindowTests.Fill(w)
                   w.CmdSaveReceiver.PerformClick()
                   w.ToName.Text = "王五"
                   w.CmdSaveReceiver.PerformClick()
                   w.meuClearReceiverInfo.PerformClick()
                   ' The third receiver is inserted directly into the table with NULL columns.
                   ' This tests how the manager copes with rows it did not write itself.
                   Ui.Execute("INSERT INTO RecipientsAddr VALUES ('3','赵六',NULL,'','北京市朝阳区建国路1号','13600000000',NULL)")
                   w.CmdReceiverManage.PerformClick()
                   Dim m = Forms.Form92
                   Assert.Equal(4, m.DataGrid1.Rows.Count)
                   Pick(m.DataGrid1, 1)
                   ' Deleting row 1 removes receiver 2, leaving keys 1 and 3.
                   m.Button2.PerformClick()
                   Assert.Equal({"1", "3"}, Ui.Rows("RecipientsAddr").Select(Function(r) CStr(r(0))))
                   Pick(m.DataGrid1, 0)
                   m.Button1.PerformClick()
                   Assert.True(m.IsDisposed)
                   Assert.Equal({"李四", "江苏省南京市鼓楼区", "中山路1号", "13900000000"}, {w.ToName.Text, w.ToAddr0.Text, w.ToAddr1.Text, w.ToCall0.Text})
                   w.CmdReceiverManage.PerformClick()
                   m = Forms.Form92
                   ' With receiver 2 gone, row 1 is now the inserted receiver 3.
                   Pick(m.DataGrid1, 1)
                   m.Button1.PerformClick()
                   ' The stored single address string comes back split into ToAddr0 and ToAddr1.
                   ' The NULL and empty columns come back as empty ToCity and ToCall1.
                   Assert.Equal({"赵六", "", "北京市朝阳区", "建国路1号", "13600000000", ""}, {w.ToName.Text, w.ToCity.Text, w.ToAddr0.Text, w.ToAddr1.Text, w.ToCall0.Text, w.ToCall1.Text})
               End Sub)
    End Sub

    Private Shared Function Import(ByVal w As SolsaRex.Form7, ByVal text As String) As SolsaRex.Form8
        ' Receiver fields are cleared first, so each import's result cannot be confused with the
        ' previous one.
        w.meuClearReceiverInfo.PerformClick()
        w.meuAddrId.PerformClick()
        Dim f = Forms.Form8
        f.Text1.Text = text
        ' The form is returned because a successful import disposes it, while a rejected one stays
        ' open for the caller to close.
        f.Button1.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub AddressImportReadsEachLayoutAndRefusesWrongFieldCounts()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   w.meuEMS.PerformClick()
                   Assert.True(Import(w, "浙江省杭州市西湖区文三路100号，310012，张三，13800000000").IsDisposed)
                   ' The post code 310012 is spread one digit per box, so ToPostCode0 gets "3" and
                   ' ToPostCode5 gets "2". The city comes from the address.
                   Assert.Equal({"张三", "浙江省杭州市西湖区", "文三路100号", "杭州", "13800000000", "3", "2"}, {w.ToName.Text, w.ToAddr0.Text, w.ToAddr1.Text, w.ToCity.Text, w.ToCall0.Text, w.ToPostCode0.Text, w.ToPostCode5.Text})
                   ' In this layout (name, mobile, landline, address, post code), the landline
                   ' lands in ToCall1 and 100020 starts ToPostCode0 with "1".
                   Import(w, "张三，13800000000，0571-88888888，北京市朝阳区建国路1号，100020")
                   Assert.Equal({"张三", "北京市朝阳区", "建国路1号", "北京", "13800000000", "0571-88888888", "1"}, {w.ToName.Text, w.ToAddr0.Text, w.ToAddr1.Text, w.ToCity.Text, w.ToCall0.Text, w.ToCall1.Text, w.ToPostCode0.Text})
                   ' Plain commas are also accepted, with the post code in brackets at the end of
                   ' the address.
                   Import(w, "张三,13800000000,浙江省杭州市西湖区文三路100号(310012)")
                   Assert.Equal({"张三", "浙江省杭州市西湖区", "文三路100号", "13800000000", "3"}, {w.ToName.Text, w.ToAddr0.Text, w.ToAddr1.Text, w.ToCall0.Text, w.ToPostCode0.Text})
                   Assert.Empty(Ui.Messages)

                   Import(w, "浙江省杭州市西湖区文三路100号，310012").Close()
                   Import(w, "张三，13800000000").Close()
                   Import(w, "浙江省杭州市西湖区文三路100号，310012，张三，1，2，3").Close()
                   Import(w, "张三，1，2，3，4，5，6").Close()
                   ' Captions follow the four wrong inputs in order. Address-first with two fields
                   ' gives ERR:0100 and name-first with two gives ERR:0200. Address-first with six
                   ' gives ERR:0101 and name-first with seven gives ERR:0201.
                   Assert.Equal({"ERR:0100", "ERR:0200", "ERR:0101", "ERR:0201"}, Ui.Captions)
                   Import(w, "浙江省杭州市西湖区文三路100号").Close()
                   Assert.Equal("地址格式错误！如有疑问，请参考使用说明~~~", Ui.Messages.Last())
                   ' A valid import still succeeds after the rejected ones left their forms
                   ' closed.
                   Assert.True(Import(w, "张三，13800000000，0571-88888888，北京市朝阳区建国路1号，100020").IsDisposed)
                   Assert.Equal("张三", w.ToName.Text)

                   Dim f = Forms.Form8
                   f.Show()
                   Clipboard.SetText("浙江省杭州市西湖区文三路100号，310012，张三，13800000000")
                   ' Form8 notices clipboard text by itself, so the test polls up to 50 single
                   ' pumps of about 20 ms each until CmdPaste appears.
                   For i As Integer = 1 To 50
                       Ui.Pump(1)
                       If f.CmdPaste.Visible Then Exit For
                   Next
                   Assert.True(f.CmdPaste.Visible)
                   f.CmdPaste.PerformClick()
                   Assert.Equal("浙江省杭州市西湖区文三路100号，310012，张三，13800000000", f.Text1.Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsChoosePrinterOffsetsFontsAndNumberStep()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Dim AppExeName = SolsaRex.ModNormal.AppExeName
                   w.CmdOption.PerformClick()
                   Dim o = Forms.Form95
                   ' Only one printer is listed, so Printers(0) is the only choice.
                   Assert.Equal({"PNG Printer (stand-in)"}, o.Combo1.Items.Cast(Of String))
                   o.Combo1.Text = "PNG Printer (stand-in)"
                   Ui.Invoke(o, "Button5_Click", o, EventArgs.Empty)
                   Assert.Same(Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printers(0), w.Printer)
                   Assert.Equal("PNG Printer (stand-in)", GetSetting(AppExeName, "Setting", "CurrPrinter", ""))
                   ' A stored CurrPrinterIndex of 1 points past the only printer. The test expects
                   ' Form7_Load still to end on Printers(0).
                   SaveSetting(AppExeName, "Setting", "CurrPrinterIndex", "1")
                   Ui.Invoke(w, "Form7_Load", w, EventArgs.Empty)
                   Assert.Same(Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printers(0), w.Printer)

                   w.meuOptions.PerformClick()
                   o = Forms.Form95
                   ' Starting from fresh settings, two Button4 clicks and one Button1 click, saved
                   ' by Button6, leave X0 at 2 and Y0 at -1.
                   Ui.Invoke(o, "Button4_Click", o, EventArgs.Empty)
                   Ui.Invoke(o, "Button4_Click", o, EventArgs.Empty)
                   Ui.Invoke(o, "Button1_Click", o, EventArgs.Empty)
                   Ui.Invoke(o, "Button6_Click", o, EventArgs.Empty)
                   Assert.Equal({"2", "-1"}, {GetSetting(AppExeName, "Setting", "X0", ""), GetSetting(AppExeName, "Setting", "Y0", "")})
                   MainWindowTests.Fill(w)
                   w.CmdPrintKD.PerformClick()
                   Assert.StartsWith("20.0" & vbTab & "2.0" & vbTab, Ui.Printed().Single()(1))

                   Dim size As Single = w.ToName.Font.Size
                   w.CmdOption.PerformClick()
                   o = Forms.Form95
                   o.Combo2.SelectedIndex = 2
                   o.ChkFontBold.Checked = True
                   Ui.Invoke(o, "Button8_Click", o, EventArgs.Empty)
                   ' Size index 2 scales the receiver font to 1.2 times its earlier size. The
                   ' comparison is rounded to one decimal place.
                   Assert.Equal(size * 1.2F, w.ToName.Font.Size, 1)
                   Assert.True(w.ToName.Font.Bold)
                   ' A new Form7 running its load handler picks up the scale and bold style, so
                   ' both are persisted and not just applied to the open window.
                   Dim nextStart As New SolsaRex.Form7
                   Ui.Invoke(nextStart, "Form7_Load", nextStart, EventArgs.Empty)
                   Assert.Equal(size * 1.2F, nextStart.ToName.Font.Size, 1)
                   Assert.True(nextStart.ToName.Font.Bold)
                   w.meuEMS.PerformClick()
                   Assert.Equal(size * 1.2F, w.ToName.Font.Size, 1)
                   Assert.True(w.ToName.Font.Bold)
                   w.CmdOption.PerformClick()
                   o = Forms.Form95
                   Assert.Equal(2, o.Combo2.SelectedIndex)
                   ' Index 1 returns the font to the size recorded before the change.
                   o.Combo2.SelectedIndex = 1
                   o.ChkFontBold.Checked = False
                   Ui.Invoke(o, "Button8_Click", o, EventArgs.Empty)
                   Assert.Equal(size, w.ToName.Font.Size, 1)

                   w.CmdOption.PerformClick()
                   o = Forms.Form95
                   o.ChkEnableAutoKDNumber.Checked = True
                   o.optionDec.Checked = True
                   Ui.Invoke(o, "Button9_Click", o, EventArgs.Empty)
                   w.CmdOption.PerformClick()
                   o = Forms.Form95
                   Assert.True(o.ChkEnableAutoKDNumber.Checked AndAlso o.optionDec.Checked)
                   o.RadioButton3.Checked = True
                   o.ChkfgUsePreInternetStatus.Checked = True
                   Ui.Invoke(o, "Button7_Click", o, EventArgs.Empty)
                   w.CmdOption.PerformClick()
                   o = Forms.Form95
                   Assert.True(o.RadioButton3.Checked AndAlso o.ChkfgUsePreInternetStatus.Checked)
                   ' AutoKDNumber and AutoKDNumberMode come from the checkbox and optionDec saved
                   ' by Button9. UpdateCheckRequest "2" comes from RadioButton3 saved by Button7.
                   Assert.Equal({"1", "1", "2"}, {GetSetting(AppExeName, "Setting", "AutoKDNumber", ""), GetSetting(AppExeName, "Setting", "AutoKDNumberMode", ""), GetSetting(AppExeName, "Setting", "UpdateCheckRequest", "")})
                   o.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub CustomPrintFieldsShowHideAndWriteTheTemplate()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   ' Backslashes in CurrIniFile are turned into slashes so File can open the
                   ' template on this platform.
                   Dim template As String = w.CurrIniFile.Replace("\", "/")
                   Dim original As String = File.ReadAllText(template)
                   ' The template file is shared by every test, so its text is restored in Finally
                   ' even when an assertion fails.
                   Try
                       w.meuMoreEdit.PerformClick()
                       Dim f = Forms.Form71
                       Dim items = f.CheckedListBox1.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToList()
                       Assert.Contains("收件人姓名", items)
                       Assert.Equal(CStr(items.Count), f.LblTotal.Text)
                       Assert.Equal(CStr(f.CheckedListBox1.CheckedItems.Count), f.LblSelected.Text)
                       Dim remark As Integer = items.IndexOf("备注")
                       f.CheckedListBox1.SelectedIndex = remark
                       ' While ChkAutoSave is checked, unchecking an item hides the field at once
                       ' and writes its "Visable" key into the template.
                       f.CheckedListBox1.SetItemChecked(remark, False)
                       Assert.False(w.Remark.Visible)
                       Assert.Equal("False", SolsaRex.ModNormal.getINIdata(template, "Remark.Visable"))

                       f.ChkAutoSave.Checked = False
                       Dim kdNumberRow As Integer = items.IndexOf("快递单号")
                       f.CheckedListBox1.SelectedIndex = kdNumberRow
                       ' With ChkAutoSave off, unchecking changes neither the window nor the file
                       ' until CmdSaveSetting is clicked.
                       f.CheckedListBox1.SetItemChecked(kdNumberRow, False)
                       Assert.True(w.KDNumber.Visible)
                       Assert.Equal("True", SolsaRex.ModNormal.getINIdata(template, "KDNumber.Visable"))
                       f.CmdSaveSetting.PerformClick()
                       Assert.False(w.KDNumber.Visible)
                       Assert.Equal("False", SolsaRex.ModNormal.getINIdata(template, "KDNumber.Visable"))
                   Finally
                       File.WriteAllText(template, original)
                       ' AutoSave is set back to "1" and the window is left on meuSTO, as Fresh
                       ' leaves it.
                       SaveSetting(SolsaRex.ModNormal.AppExeName, "Setting", "AutoSave", "1")
                       w.meuEMS.PerformClick()
                       w.meuSTO.PerformClick()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TrackingOfflineAndExpressNavigationShowTheCarrierSites()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   ' The handler is called by reflection with PicSerach as the sender, matching
                   ' the picture-box click it handles.
                   Ui.Invoke(w, "PicSerach_Click", w.PicSerach, EventArgs.Empty)
                   Dim nav = Forms.Form94
                   Assert.True(nav.Visible)
                   Assert.Equal(16, nav.ListView1.Items.Count)
                   Assert.Equal("http://www.sto.cn/", nav.ListView1.Items(0).SubItems(1).Text)
                   nav.Button1.PerformClick()
                   ' Button1 disposes the window, so the following Forms.Form94 read opens a new
                   ' instance from meuKD123.
                   Assert.True(nav.IsDisposed)
                   w.meuKD123.PerformClick()
                   Assert.True(Forms.Form94.Visible)
                   Forms.Form94.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutHelpAndContactOpenTheirTargets()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   w.meuAboutPelnoTra.PerformClick()
                   Dim about = Forms.Form99
                   ' Captured redirects standard output and error at the file-descriptor level.
                   ' Each link, picture and menu click is expected to print one "ShellExecute:
                   ' open" line, in click order.
                   Dim opened As String = Ui.Captured(Sub()
                                                          Ui.Invoke(about, "LinkLabel1_LinkClicked", about, New LinkLabelLinkClickedEventArgs(about.LinkLabel1.Links(0)))
                                                          Ui.Invoke(about, "PictureBox1_Click", about, EventArgs.Empty)
                                                          w.meuMailToMe.PerformClick()
                                                          w.meuOldVersion.PerformClick()
                                                      End Sub)
                   ' The captured text is split on line feeds with empty entries dropped, so a
                   ' trailing newline does not add an item.
                   Assert.Equal({"ShellExecute: open http://www.pelnotra.example/soft", "ShellExecute: open http://www.pelnotra.example", "ShellExecute: open mailto:author@mail.example", "ShellExecute: open http://www.vendor.example/soft/oldversion"}, opened.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))
                   about.Button1.PerformClick()
                   Assert.True(about.IsDisposed)

                   ' A wait of 50 pumps gives whatever meuHelp starts about a second to write the
                   ' readme text before output is restored.
                   Dim help As String = Ui.Captured(Sub() w.meuHelp.PerformClick(), 50)
                   Assert.Contains("选择快递公司", help)
                   Dim readme As String = Path.Combine(Ui.Output, "readme.txt")
                   ' The readme is moved aside rather than deleted and moved back in Finally, so
                   ' later tests still find it even if the click throws.
                   File.Move(readme, readme & ".away")
                   Try
                       w.meuHelp.PerformClick()
                   Finally
                       File.Move(readme & ".away", readme)
                   End Try
                   ' Only this message was recorded, so none of the earlier link or help actions
                   ' showed a message box.
                   Assert.Equal({"帮助文件" & SolsaRex.ModNormal.AppPath & "\readme.txt不存在！"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartRegistersTheBrowserMenuEntryOnce()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Dim key As String = "Software\Microsoft\Internet Explorer\MenuExt\星河快递单快速打印"
                   Assert.Equal(SolsaRex.ModNormal.AppPath & "\FastKDPrint.htm", SolsaRex.modReg.sdaGetRegEntry("HKEY_CURRENT_USER", (key), ""))
                   ' Numeric values come back from sdaGetRegEntry as hex text, in the form "&H23".
                   Assert.Equal("&H23", SolsaRex.modReg.sdaGetRegEntry("HKEY_CURRENT_USER", (key), "contexts"))
                   ' The registry values live as files under Ui.Home, since the module's
                   ' constructor points HOME there. The key's default value is stored in the file
                   ' named "=@".
                   Dim stored As String = Path.Combine(Ui.Home, ".win32stub/registry/HKEY_CURRENT_USER", key.Replace("\", "/"), "=@")
                   Dim written As Date = File.GetLastWriteTimeUtc(stored)
                   ' Sleeping past one second ensures a rewrite during the second Form7_Load would
                   ' show up as a newer write time, even on file systems that keep whole seconds.
                   Threading.Thread.Sleep(1100)
                   Ui.Invoke(w, "Form7_Load", w, EventArgs.Empty)
                   Assert.Equal(written, File.GetLastWriteTimeUtc(stored))
                   Assert.Equal(SolsaRex.ModNormal.AppPath & "\" & SolsaRex.ModNormal.AppExeName & ".exe", GetSetting(SolsaRex.ModNormal.AppExeName, "Setting", "AppPathName", ""))

                   Dim other As String = "Software\Pelnotra\Test"
                   SolsaRex.modReg.sdaCreateKey("HKEY_CURRENT_USER", other)
                   SolsaRex.modReg.sdaSetRegValue("HKEY_CURRENT_USER", other, "count", 256)
                   ' A DWORD of 256 reads back as "&H100".
                   Assert.Equal("&H100", SolsaRex.modReg.sdaGetRegEntry("HKEY_CURRENT_USER", other, "count"))
                   ' A trailing null character on a stored string is dropped when the value is
                   ' read back.
                   SolsaRex.modReg.sdaSetRegString("HKEY_CURRENT_USER", other, "name", "abc" & vbNullChar)
                   Assert.Equal("abc", SolsaRex.modReg.sdaGetRegEntry("HKEY_CURRENT_USER", other, "name"))
                   SolsaRex.modReg.sdaDeleteKey("HKEY_CURRENT_USER", other)
                   Assert.False(SolsaRex.modReg.sdaTestKeyExist("HKEY_CURRENT_USER", other))
               End Sub)
    End Sub
End Class
