' Handles the input side of a delivery slip form: it opens a carrier page for the checked menu
' item, steps focus through six-box postal codes, stamps the send time, runs a quick amount entry
' that fills the KeepPrice boxes, and fills sender, recipient and whole-waybill fields from a Jet
' database file under AppPath. Typing in FromName or ToName runs a prefix search that lists
' matches in DataGrid1, while Enter runs an exact search that copies matching rows into the
' fields. The shared fgAutoComplete flag links the two. KDNumber_KeyPress sets it to 0 while it
' writes names, so the TextChanged searches those writes fire refill the grid but leave its
' visibility alone, and every KeyPress handler here sets it back to 1. Each lookup opens its own
' connection and closes it before returning.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Management
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Drawing2D
Imports System.Text

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a page in Form93's browser for whichever menu item is checked. The ElseIf chain below
    ''' means the first checked group in its order wins, so with two groups checked only the earlier
    ''' one is used.
    ''' </summary>
    Private Sub PicSerach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSerach.Click

        Dim numFlag As Integer
        Dim flag As Integer

        ' When CheckInternetConnect returns 0, Form94 is shown and nothing else in this method
        ' runs.
        If CheckInternetConnect() = 0 Then
            Form94.Show()
            Return '没有连接则中止
        End If
        ' numFlag stays 0 for a blank or all-space number, so the branches below that can take a
        ' number fall back to a plain home page.
        If Trim(KDNumber.Text) <> "" Then numFlag = 1
        ' flag becomes 1 only when no item in these three groups is checked. For any other choice
        ' a non-blank number is copied to the clipboard before navigation, so it can be pasted
        ' into the opened page by hand.
        If meuSTO.Checked = False And meuSTO2.Checked = False And meuSTO3.Checked = False And meuSTO4.Checked = False And meuSTO5.Checked = False Then
            If meuYTO.Checked = False And meuYTO2.Checked = False And meuYTO3.Checked = False And meuYTO4.Checked = False Then
                If meuULink.Checked = False And meuChinaPost.Checked = False And meuUC56.Checked = False Then
                    flag = 1
                Else
                    flag = 0
                End If
            Else
                flag = 0
            End If
        Else
            flag = 0
        End If

        If flag = 1 Then
            If numFlag = 1 Then
                ' Once set, this handler stays in force for the rest of the method, so any later
                ' runtime error also ends at errhandler with the clipboard message.
                On Error GoTo errhandler
                Clipboard.Clear()
                Clipboard.SetText(KDNumber.Text, TextDataFormat.Text)
                MsgBox("快递单号已经复制到剪贴板，请直接粘贴到快递单号输入框即可。", 0 + 0, "提示")
            End If
        End If
        If meuSTO.Checked = True Or meuSTO2.Checked = True Or meuSTO3.Checked = True Or meuSTO4.Checked = True Or meuSTO5.Checked = True Then
            If numFlag = 1 Then
                Form93.WebBrowser1.Navigate("http://query1.sto-express.cn/result.aspx?wen=" & KDNumber.Text)
            Else
                Form93.WebBrowser1.Navigate("http://www.sto.cn/")
            End If
        ElseIf meuYTO.Checked = True Or meuYTO2.Checked = True Or meuYTO3.Checked = True Or meuYTO4.Checked = True Then
            If numFlag = 1 Then
                Form93.WebBrowser1.Navigate("http://jingang.yto56.com.cn/expws/expquery/waybillService.action?waybillNo=" & KDNumber.Text)
            Else
                Form93.WebBrowser1.Navigate("http://www.yto.net.cn")
            End If
        ElseIf meuEMS.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.ems.com.cn/mailtracking/you_jian_cha_xun.html")
        ElseIf meuTTKD.Checked = True Or meuTTKD2.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.ttkdex.com")
        ElseIf meuZTO.Checked = True Or meuZTO2.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.zto.cn")
        ElseIf meuHTKY.Checked = True Or meuHTKY2.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.htky365.com")
        ElseIf meuSURE.Checked = True Or meuSURE2.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.sure56.com")
        ElseIf meuSFKD.Checked = True Or meuSFKD2.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.sf-express.com/cn/sc/")
        ElseIf meuYDKD.Checked = True Or meuYDKD2.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.yundaex.com/www/index.html")
        ElseIf meuChinaPost.Checked = True Then
            ' This branch returns before Form93.Show, so no browser window appears for this
            ' choice.
            MsgBox("邮政平邮无法查询！")
            Exit Sub
        ElseIf meuULink.Checked = True Then
            If numFlag = 1 Then
                Form93.WebBrowser1.Navigate("http://www.4006688400.com/Search/?WCode=" & KDNumber.Text & "&WSort=运单号&TK=7")
            Else
                Form93.WebBrowser1.Navigate("http://www.4006688400.com/")
            End If
        ElseIf meuZJS.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.zjs.com.cn/WS_Business/WS_Business_GoodsTrack.aspx?id=6")
        ElseIf meuQFKD.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.qfkd.com.cn:81/")
        ElseIf meuCCES.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.cces.com.cn/")
        ElseIf meuAirfex.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.airfex.net/")
        ElseIf meuUC56.Checked = True Then
            If numFlag = 1 Then
                Form93.WebBrowser1.Navigate("http://www.uc56.com/Chinese/UcSearch.aspx?CodeId=" & KDNumber.Text)
            Else
                Form93.WebBrowser1.Navigate("http://www.uc56.com")
            End If
        ElseIf meuUnitop.Checked = True Then
            Form93.WebBrowser1.Navigate("http://www.unitop-apex.com/")
        End If
        ' Reached by every branch except the one that exits. If no item is checked at all, Form93
        ' opens without a new navigation.
        Form93.Show()

        Exit Sub
' Only reached through the On Error jump; the Exit Sub above keeps the normal path from falling
' into it.
errhandler:
        MsgBox("剪贴板操作发生错误！")

    End Sub

    ''' <summary>
    ''' Moves focus forward once a box holds a non-space character. Filling box 2 sends focus to box
    ''' 3, and filling box 5, the last, sends a Tab keystroke so focus leaves the group by tab
    ''' order. Clearing a box does nothing, so backspacing never moves focus back.
    ''' </summary>
    Private Sub ToPostCodeHandle(ByVal index As Integer)
        If Len(Trim(ToPostCode(index).Text)) > 0 Then
            If index < 5 Then ToPostCode(index + 1).Focus() Else SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Each of the six handlers only passes its own index, so the ToPostCode element with that
    ''' index must be the box that raised the event.
    ''' </summary>
    Private Sub ToPostCode0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToPostCode0.TextChanged
        ToPostCodeHandle(0)
    End Sub
    Private Sub ToPostCode1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToPostCode1.TextChanged
        ToPostCodeHandle(1)
    End Sub
    Private Sub ToPostCode2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToPostCode2.TextChanged
        ToPostCodeHandle(2)
    End Sub
    Private Sub ToPostCode3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToPostCode3.TextChanged
        ToPostCodeHandle(3)
    End Sub
    Private Sub ToPostCode4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToPostCode4.TextChanged
        ToPostCodeHandle(4)
    End Sub
    Private Sub ToPostCode5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToPostCode5.TextChanged
        ToPostCodeHandle(5)
    End Sub

    ''' <summary>
    ''' Same forward stepping as ToPostCodeHandle, applied to the sender's six FromPostCode boxes.
    ''' </summary>
    Private Sub FromPostCodeHandle(ByVal index As Integer)
        If Len(Trim(FromPostCode(index).Text)) > 0 Then
            If index < 5 Then FromPostCode(index + 1).Focus() Else SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub FromPostCode0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromPostCode0.TextChanged
        FromPostCodeHandle(0)
    End Sub
    Private Sub FromPostCode1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromPostCode1.TextChanged
        FromPostCodeHandle(1)
    End Sub
    Private Sub FromPostCode2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromPostCode2.TextChanged
        FromPostCodeHandle(2)
    End Sub
    Private Sub FromPostCode3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromPostCode3.TextChanged
        FromPostCodeHandle(3)
    End Sub
    Private Sub FromPostCode4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromPostCode4.TextChanged
        FromPostCodeHandle(4)
    End Sub
    Private Sub FromPostCode5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromPostCode5.TextChanged
        FromPostCodeHandle(5)
    End Sub

    ''' <summary>
    ''' Writes the current date and time into five boxes, with Format padding to two digits. For
    ''' example, 9:05 on day 3 of month 7 gives 07, 03, 09 and 05, while the year keeps all its
    ''' digits.
    ''' </summary>
    Private Sub RefreshSendTime()

        SendTime0.Text = Year(Now)
        SendTime1.Text = Format(Month(Now), "00")
        SendTime2.Text = Format(DateAndTime.Day(Now), "00")
        SendTime3.Text = Format(Hour(Now), "00")
        SendTime4.Text = Format(Minute(Now), "00")

    End Sub

    ''' <summary>
    ''' Double-clicking any one of the five time boxes refreshes all five together.
    ''' </summary>
    Private Sub SendTime0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendTime0.DoubleClick
        RefreshSendTime()
    End Sub
    Private Sub SendTime1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendTime1.DoubleClick
        RefreshSendTime()
    End Sub
    Private Sub SendTime2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendTime2.DoubleClick
        RefreshSendTime()
    End Sub
    Private Sub SendTime3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendTime3.DoubleClick
        RefreshSendTime()
    End Sub
    Private Sub SendTime4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendTime4.DoubleClick
        RefreshSendTime()
    End Sub

    ''' <summary>
    ''' The menu item and a double-click on ToName both open Form8.
    ''' </summary>
    Private Sub meuAddrId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuAddrId.Click
        Form8.Show()
    End Sub

    Private Sub ToName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToName.DoubleClick
        Form8.Show()
    End Sub

    ''' <summary>
    ''' Public, and forwards the same sender and e to CmdPrintKD_Click, so menu and button print the
    ''' same way.
    ''' </summary>
    Public Sub meuPrintKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuPrintKD.Click
        CmdPrintKD_Click(sender, e)
    End Sub

    Private Sub meuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuOptions.Click
        Form95.Show()
    End Sub

    ''' <summary>
    ''' Public and also called from KDNumber_KeyPress. It discards any typed amount before hiding
    ''' the frame, so a stale value is not reused next time.
    ''' </summary>
    Public Sub CmdCloseFastInputKeepPrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCloseFastInputKeepPrice.Click

        FastInputKeepPrice.Text = ""
        FrameFastInputKeepPrice.Visible = False

    End Sub

    ''' <summary>
    ''' Places the quick-entry frame directly under KeepPrice(4). Its Top is KeepPrice(4).Top plus
    ''' that box's Height, so a box at 300 with height 24 puts the frame at 324.
    ''' </summary>
    Private Sub ShowFastInputKeepPrice()

        FrameFastInputKeepPrice.Left = KeepPrice(4).Left
        FrameFastInputKeepPrice.Top = KeepPrice(4).Top + KeepPrice(4).Height
        FrameFastInputKeepPrice.Visible = True

    End Sub
    ''' <summary>
    ''' Same placement, but under KeepPrice(3). It is used only from KeepPrice3_DoubleClick when
    ''' KeepPrice4 is hidden.
    ''' </summary>
    Private Sub ShowFastInputKeepPrice2()

        FrameFastInputKeepPrice.Left = KeepPrice(3).Left
        FrameFastInputKeepPrice.Top = KeepPrice(3).Top + KeepPrice(3).Height
        FrameFastInputKeepPrice.Visible = True

    End Sub

    Private Sub KeepPrice4_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeepPrice4.MouseDoubleClick
        ShowFastInputKeepPrice()
        FastInputKeepPrice.Focus()
    End Sub

    Private Sub KeepPrice3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeepPrice3.DoubleClick
        ' While KeepPrice4 is visible, double-clicking KeepPrice3 does nothing; the KeepPrice4
        ' handler opens the frame instead.
        If KeepPrice4.Visible = False Then
            ShowFastInputKeepPrice2()
            FastInputKeepPrice.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the five KeepPrice boxes from one amount. All boxes are cleared, StoTT is called
    ''' with the amount, and any box still empty afterwards shows ×.
    ''' </summary>
    Public Sub CmdSaveFastInputKeepPrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveFastInputKeepPrice.Click
        Dim i As Short

        If Trim(FastInputKeepPrice.Text) <> "" Then
            For i = 0 To 4
                KeepPrice(i).Text = ""
            Next i
            ' Val reads the leading number and ignores the rest, and the Double is rounded into
            ' the Integer. For example, "120" stays 120, "12.5" gives 12 and "13.5" gives 14 under
            ' banker's rounding, and text with no leading digits gives 0.
            Dim intFast As Integer = Val(FastInputKeepPrice.Text)
            StoTT(intFast)

            For i = 0 To 4
                ' The × mark fills any box StoTT left blank, so no box stays empty after a save.
                If Trim(KeepPrice(i).Text) = "" Then KeepPrice(i).Text = "×"
            Next i
            FrameFastInputKeepPrice.Visible = False
        Else
            ' On a blank entry the frame stays open, and the method returns before the text is
            ' cleared.
            MsgBox("请输入金额！")
            Return
        End If
        FastInputKeepPrice.Text = ""
    End Sub

    ''' <summary>
    ''' fgSendOrReceiver is set to 1 on every keypress in this box, whether or not it is Enter. The
    ''' exact lookup runs only on Enter with a non-blank name.
    ''' </summary>
    Private Sub FromName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FromName.KeyPress

        Dim strConnect As String
        Dim MyConn As OleDb.OleDbConnection
        Dim MyCmd As OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        Dim strSelect As String
        fgSendOrReceiver = 1

        If Trim(FromName.Text) <> "" And e.KeyChar = ChrW(13) Then
            '连接字符串
            strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            '建立连接
            MyConn = New OleDb.OleDbConnection(strConnect)
            '打开连接
            MyConn.Open()

            ' OleDb binds ? parameters by position, so the name passed to AddWithValue does not
            ' matter. The trimmed text is matched exactly, with no wildcard.
            strSelect = "Select * FROM SendAddr WHERE 寄件人姓名=?"
            MyCmd = New OleDb.OleDbCommand(strSelect, MyConn)
            MyCmd.Parameters.AddWithValue("?", Trim(FromName.Text))
            MyReader = MyCmd.ExecuteReader()

            '检查是否有记录
            If MyReader.HasRows Then

                '循环读取每一行
                Do While MyReader.Read()
                    ' Ordinals 2 to 6 depend on the SendAddr column order. A NULL field gives "".
                    FromCity.Text = MyReader(2).ToString
                    FromCompany.Text = MyReader(3).ToString

                    ' If several rows share the name, each pass overwrites the fields, so the last
                    ' row read wins. The full address is stored first and the mode chosen before
                    ' any part is read. Mode 1 fills four boxes when FromAddr2 and FromAddr3 are
                    ' both shown; otherwise mode 0 fills only two.
                    pathAddr.SetFullAddr(MyReader(4).ToString)
                    If FromAddr2.Visible = True And FromAddr3.Visible = True Then
                        pathAddr.SetAddrMode(1)
                        FromAddr0.Text = pathAddr.GetAddr0()
                        FromAddr2.Text = pathAddr.GetAddr2()
                        FromAddr3.Text = pathAddr.GetAddr3()
                        FromAddr1.Text = pathAddr.GetAddr1()
                    Else
                        pathAddr.SetAddrMode(0)
                        FromAddr0.Text = pathAddr.GetAddr0()
                        FromAddr1.Text = pathAddr.GetAddr1()
                    End If

                    FromCall0.Text = MyReader(5).ToString
                    FromCall1.Text = MyReader(6).ToString
                Loop
                ' The suggestion grid is hidden only when a match was found; with no match it
                ' keeps its current state.
                DataGrid1.Visible = False
            End If
            '关闭
            MyReader.Close()
            MyConn.Close()

        End If
        ' Set back to 1 after every keypress, so the TextChanged that follows a typed character
        ' may show the grid again.
        fgAutoComplete = 1
    End Sub

    ''' <summary>
    ''' Refills DataGrid1 with every SendAddr row whose name starts with the trimmed text, so "ab"
    ''' lists "ab", "abc" and "ab d".
    ''' </summary>
    Private Sub FromName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromName.TextChanged
        Dim strConnect As String
        Dim MyConn As OleDb.OleDbConnection
        Dim MyCmd As OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        Dim strSelect As String
        If Trim(FromName.Text) <> "" Then

            DataGrid1.Rows.Clear()
            DataGrid1.Left = FromName.Left
            DataGrid1.Top = FromName.Top + FromName.Height
            ' The grid runs from FromName's left edge to Image1's right edge, but no wider than
            ' 680. With Image1 at 20 and width 900, a grid at 400 gets 520, while a grid at 100
            ' gets 680.
            If Image1.Left + Image1.Width - DataGrid1.Left < 680 Then
                DataGrid1.Width = Image1.Left + Image1.Width - DataGrid1.Left
            Else
                DataGrid1.Width = 680
            End If

            '连接字符串
            strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            '建立连接
            MyConn = New OleDb.OleDbConnection(strConnect)
            '和数据库建立连接
            MyConn.Open()

            strSelect = "SELECT * FROM SendAddr where 寄件人姓名 like ?"
            '创建一个指令对象，并向它传递指令和连接。
            MyCmd = New OleDb.OleDbCommand(strSelect, MyConn)
            ' % is the OLE DB wildcard, so the trimmed text becomes a prefix pattern. A % or _
            ' typed into the box also acts as a wildcard.
            MyCmd.Parameters.AddWithValue("?", Trim(FromName.Text) & "%")
            '执行指令并返回DataReader对象
            MyReader = MyCmd.ExecuteReader()

            '循环读取每一行
            Do While MyReader.Read()

                ' Columns 0 to 6 are copied as text, in table order, into one grid row per match.
                DataGrid1.Rows.Add(MyReader(0).ToString, MyReader(1).ToString, MyReader(2).ToString, MyReader(3).ToString, MyReader(4).ToString, MyReader(5).ToString, MyReader(6).ToString)

            Loop

            '关闭所有
            MyReader.Close()
            MyConn.Close()

            ' When fgAutoComplete is 0 the rows are still refilled, but the grid's visibility is
            ' left untouched. This keeps record loading in KDNumber_KeyPress from popping the grid
            ' open.
            If fgAutoComplete = 1 Then
                ' The test is Rows.Count - 1 <> 0. A Count of 1 hides the grid and 2 or more shows
                ' it, while a Count of 0 gives -1, which also shows it.
                If DataGrid1.Rows.Count - 1 <> 0 Then
                    DataGrid1.Visible = True
                Else
                    DataGrid1.Visible = False
                End If

            End If
        Else
            ' A blank or all-space name hides the grid without querying.
            DataGrid1.Visible = False
        End If

        ' LblFromName mirrors the box on every change, blank text included; the recipient handler
        ' has no such label.
        LblFromName.Text = FromName.Text
    End Sub

    ''' <summary>
    ''' Recipient counterpart of FromName_KeyPress. It sets fgSendOrReceiver to 2 and, on Enter,
    ''' fills the To fields from RecipientsAddr, with the last matching row winning.
    ''' </summary>
    Private Sub ToName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToName.KeyPress

        Dim strConnect As String
        Dim MyConn As OleDb.OleDbConnection
        Dim MyCmd As OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        Dim strSelect As String
        fgSendOrReceiver = 2
        If Trim(ToName.Text) <> "" And e.KeyChar = ChrW(13) Then
            '连接字符串
            strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            '建立连接
            MyConn = New OleDb.OleDbConnection(strConnect)
            '打开连接
            MyConn.Open()

            strSelect = "Select * FROM RecipientsAddr WHERE 收件人姓名=?"
            MyCmd = New OleDb.OleDbCommand(strSelect, MyConn)
            MyCmd.Parameters.AddWithValue("?", Trim(ToName.Text))
            MyReader = MyCmd.ExecuteReader()

            '检查是否有记录
            If MyReader.HasRows Then

                '循环读取每一行
                Do While MyReader.Read()

                    ToCity.Text = MyReader(2).ToString
                    ToCompany.Text = MyReader(3).ToString


                    pathAddr.SetFullAddr(MyReader(4).ToString)
                    ' Same split as for the sender: the ToAddr2/ToAddr3 visibility chooses four
                    ' boxes in mode 1 or two boxes in mode 0.
                    If ToAddr2.Visible = True And ToAddr3.Visible = True Then
                        pathAddr.SetAddrMode(1)
                        ToAddr0.Text = pathAddr.GetAddr0()
                        ToAddr2.Text = pathAddr.GetAddr2()
                        ToAddr3.Text = pathAddr.GetAddr3()
                        ToAddr1.Text = pathAddr.GetAddr1()
                    Else
                        pathAddr.SetAddrMode(0)
                        ToAddr0.Text = pathAddr.GetAddr0()
                        ToAddr1.Text = pathAddr.GetAddr1()
                    End If

                    ToCall0.Text = MyReader(5).ToString
                    ToCall1.Text = MyReader(6).ToString

                Loop
                DataGrid1.Visible = False

            End If
            '关闭
            MyReader.Close()
            MyConn.Close()

        End If
        fgAutoComplete = 1
    End Sub

    ''' <summary>
    ''' Recipient counterpart of FromName_TextChanged, querying RecipientsAddr with the same prefix
    ''' pattern and positioning the grid under ToName.
    ''' </summary>
    Private Sub ToName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToName.TextChanged

        Dim strConnect As String
        Dim MyConn As OleDb.OleDbConnection
        Dim MyCmd As OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        Dim strSelect As String
        If Trim(ToName.Text) <> "" Then
            DataGrid1.Rows.Clear()
            DataGrid1.Left = ToName.Left
            DataGrid1.Top = ToName.Top + ToName.Height
            ' Width is set first and then capped at 680, which gives the same result as the sender
            ' version's If/Else.
            DataGrid1.Width = Image1.Left + Image1.Width - DataGrid1.Left
            If DataGrid1.Width > 680 Then DataGrid1.Width = 680

            '连接字符串
            strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            '建立连接
            MyConn = New OleDb.OleDbConnection(strConnect)
            '和数据库建立连接
            MyConn.Open()

            strSelect = "SELECT * FROM RecipientsAddr where 收件人姓名 like ?"
            '创建一个指令对象，并向它传递指令和连接。
            MyCmd = New OleDb.OleDbCommand(strSelect, MyConn)
            MyCmd.Parameters.AddWithValue("?", Trim(ToName.Text) & "%")
            '执行指令并返回DataReader对象
            MyReader = MyCmd.ExecuteReader()

            '循环读取每一行
            Do While MyReader.Read()

                DataGrid1.Rows.Add(MyReader(0).ToString, MyReader(1).ToString, MyReader(2).ToString, MyReader(3).ToString, MyReader(4).ToString, MyReader(5).ToString, MyReader(6).ToString)

            Loop
            '关闭所有
            MyReader.Close()
            MyConn.Close()

            If fgAutoComplete = 1 Then
                ' Here the test is > 0, so a Count of 0 or 1 hides the grid and only 2 or more
                ' shows it.
                If DataGrid1.Rows.Count - 1 > 0 Then
                    DataGrid1.Visible = True
                Else
                    DataGrid1.Visible = False
                End If
            End If
        Else
            DataGrid1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' ListBox1 is shown under KDNumber only when LastGood.ini exists in AppPath, because Dir
    ''' returns an empty string for a missing file. DataGrid2 is hidden either way.
    ''' </summary>
    Private Sub KDNumber_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles KDNumber.DoubleClick

        DataGrid2.Visible = False
        If Dir(AppPath & "\LastGood.ini") <> "" Then
            ListBox1.Left = KDNumber.Left
            ListBox1.Top = KDNumber.Top + KDNumber.Height
            ListBox1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' On Enter with a non-blank number, loads the stored waybill from ListOfKD by exact match. It
    ''' fills the sender, recipient, goods and payment controls from columns 2 to 28.
    ''' </summary>
    Private Sub KDNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles KDNumber.KeyPress

        Dim strConnect As String
        Dim MyConn As OleDb.OleDbConnection
        Dim MyCmd As OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        Dim strSelect As String

        If Trim(KDNumber.Text) <> "" And e.KeyChar = ChrW(13) Then

            '连接字符串
            strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            '建立连接
            MyConn = New OleDb.OleDbConnection(strConnect)
            '和数据库建立连接
            MyConn.Open()

            strSelect = "Select * FROM ListOfKD WHERE 快递单号=?"

            '创建一个指令对象，并向它传递指令和连接。
            MyCmd = New OleDb.OleDbCommand(strSelect, MyConn)
            MyCmd.Parameters.AddWithValue("?", Trim(KDNumber.Text))

            '执行指令并返回DataReader对象
            MyReader = MyCmd.ExecuteReader()

            '检查是否有记录
            If MyReader.HasRows Then

                '循环读取每一行
                Do While MyReader.Read()
                    ' Cleared before FromName and ToName are written, so their TextChanged
                    ' searches leave DataGrid1 hidden. It is set back to 1 at the end of the
                    ' method.
                    fgAutoComplete = 0
                    ' GetString needs each of these columns to hold text. A NULL or non-text value
                    ' throws here, unlike the ToString reads in the name lookups.
                    SendTime0.Text = MyReader.GetString(2)
                    SendTime1.Text = MyReader.GetString(3)
                    SendTime2.Text = MyReader.GetString(4)
                    SendTime3.Text = MyReader.GetString(5)
                    ' The record supplies year, month, day and hour only; the minute box is reset
                    ' to 00.
                    SendTime4.Text = "00"
                    FromName.Text = MyReader.GetString(6)

                    FromCity.Text = MyReader.GetString(7)
                    FromCompany.Text = MyReader.GetString(8)

                    ' The sender address is split the same way as in FromName_KeyPress. The
                    ' recipient address in column 15 reuses the same pathAddr afterwards, so the
                    ' two splits must stay in this order.
                    pathAddr.SetFullAddr(MyReader.GetString(9))
                    If FromAddr2.Visible = True And FromAddr3.Visible = True Then
                        pathAddr.SetAddrMode(1)
                        FromAddr0.Text = pathAddr.GetAddr0()
                        FromAddr2.Text = pathAddr.GetAddr2()
                        FromAddr3.Text = pathAddr.GetAddr3()
                        FromAddr1.Text = pathAddr.GetAddr1()
                    Else
                        pathAddr.SetAddrMode(0)
                        FromAddr0.Text = pathAddr.GetAddr0()
                        FromAddr1.Text = pathAddr.GetAddr1()
                    End If

                    FromCall0.Text = MyReader.GetString(10)
                    FromCall1.Text = MyReader.GetString(11)

                    ToName.Text = MyReader.GetString(12)

                    ToCity.Text = MyReader.GetString(13)
                    ToCompany.Text = MyReader.GetString(14)

                    pathAddr.SetFullAddr(MyReader.GetString(15))
                    If ToAddr2.Visible = True And ToAddr3.Visible = True Then
                        pathAddr.SetAddrMode(1)
                        ToAddr0.Text = pathAddr.GetAddr0()
                        ToAddr2.Text = pathAddr.GetAddr2()
                        ToAddr3.Text = pathAddr.GetAddr3()
                        ToAddr1.Text = pathAddr.GetAddr1()
                    Else
                        pathAddr.SetAddrMode(0)
                        ToAddr0.Text = pathAddr.GetAddr0()
                        ToAddr1.Text = pathAddr.GetAddr1()
                    End If

                    ToCall0.Text = MyReader.GetString(16)
                    ToCall1.Text = MyReader.GetString(17)

                    ' Column 18 is read as an Int32. A value of 0 checks ChkIsFile and any other
                    ' value checks ChkIsProduct; only one of the two is set here.
                    If MyReader.GetInt32(18) = 0 Then
                        ChkIsFile.Checked = True
                    Else
                        ChkIsProduct.Checked = True
                    End If

                    ProductNameInKD.Text = MyReader.GetString(19)
                    ProductNumber.Text = MyReader.GetString(20)
                    ' The flags in columns 21, 22, 24 and 25 are text. Exactly "0" means off, and
                    ' any other string, even a blank one, means on.
                    If MyReader.GetString(21) = "0" Then
                        ChkIsExpress.Checked = False
                    Else
                        ChkIsExpress.Checked = True
                    End If
                    If MyReader.GetString(22) = "0" Then
                        ChkKeepPrice.Checked = False
                    Else
                        ChkKeepPrice.Checked = True
                        ' The amount from column 23 goes to AssertValue when that box is shown.
                        ' Otherwise it takes the quick-entry path: a non-blank amount rebuilds the
                        ' five KeepPrice boxes through CmdSaveFastInputKeepPrice_Click, and a
                        ' blank one just closes the frame.
                        If AssertValue.Visible = True Then
                            AssertValue.Text = MyReader.GetString(23)
                        Else
                            FastInputKeepPrice.Text = MyReader.GetString(23)
                            If FastInputKeepPrice.Text <> "" Then
                                CmdSaveFastInputKeepPrice_Click(sender, e)
                            Else
                                CmdCloseFastInputKeepPrice_Click(sender, e)
                            End If
                        End If
                    End If
                    If MyReader.GetString(24) = "0" Then
                        ChkNotLimitPost.Checked = False
                    Else
                        ChkNotLimitPost.Checked = True

                    End If
                    If MyReader.GetString(25) = "0" Then
                        ChkPayAfterReceive.Checked = False
                    Else
                        ChkPayAfterReceive.Checked = True
                        ' When cash on delivery is set, the amount box shows the stored amount from
                        ' column 26.
                        AfterReceivePrice.Text = MyReader.GetString(26)
                    End If
                    ' Column 27 is an Int32. A value of 0 checks ChkPayBySender and any other
                    ' value checks ChkPayByReceiver.
                    If MyReader.GetInt32(27) = 0 Then
                        ChkPayBySender.Checked = True
                    Else
                        ChkPayByReceiver.Checked = True
                    End If
                    Remark.Text = MyReader.GetString(28)
                Loop
                ' Only DataGrid2 is hidden here. DataGrid1 keeps whatever visibility it had, since
                ' the name writes above did not change it.
                DataGrid2.Visible = False
            End If
            '关闭
            MyReader.Close()
            MyConn.Close()
        End If
        ' Restored to 1 whether or not a record was found, so later typing in the name boxes can
        ' show suggestions again.
        fgAutoComplete = 1

    End Sub

End Class
