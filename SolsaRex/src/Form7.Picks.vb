' Picks values for the waybill form: the carrier chosen in the menu, a stored sender or receiver,
' a saved waybill, and product text taken from the clipboard. Both grid click handlers open an OLE
' DB connection to the local database file. Each queries by the value in the first cell of the
' current row, copies the result's columns into the form's boxes, and then hides the grid. Every
' address goes through the shared pathAddr object in a fixed order: set the full address, pick the
' split mode from which address boxes are visible, then read the parts back. The flags
' fgSendOrReceiver and fgFastKDPrint choose which table is read and whether the product helper box
' appears.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Text
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 获取快递公司名称
    ''' </summary>
    Function GetKDCrop() As String
        ' The If chain is tested in a fixed order, so the first checked menu item wins even if
        ' several are checked. The result is returned by assigning to the function name. When no
        ' item is checked, the result is an empty string.
        If meuSTO.Checked Then
            GetKDCrop = "申通快递"
        ElseIf meuSTO2.Checked Then
            GetKDCrop = "申通特种"
        ElseIf meuSTO3.Checked Then
            GetKDCrop = "申通到付"
        ElseIf meuSTO4.Checked Then
            GetKDCrop = "申通快递(新)"
        ElseIf meuSTO5.Checked Then
            GetKDCrop = "申通快递(新2)"
        ElseIf meuYTO.Checked Then
            GetKDCrop = "圆通快递"
        ElseIf meuYTO2.Checked Then
            GetKDCrop = "圆通快递(新)"
        ElseIf meuYTO3.Checked Then
            GetKDCrop = "圆通快递(新2)"
        ElseIf meuYTO4.Checked Then
            GetKDCrop = "圆通快递(新3)"
        ElseIf meuEMS.Checked Then
            GetKDCrop = "EMS"
        ElseIf meuTTKD.Checked Then
            GetKDCrop = "天天快递"
        ElseIf meuTTKD2.Checked Then
            GetKDCrop = "天天快递(到付)"
        ElseIf meuZTO.Checked Then
            GetKDCrop = "中通快递"
        ElseIf meuZTO2.Checked Then
            GetKDCrop = "中通快递(新)"
        ElseIf meuHTKY.Checked Then
            GetKDCrop = "汇通快运"
        ElseIf meuHTKY2.Checked Then
            GetKDCrop = "汇通快运(新)"
        ElseIf meuSURE.Checked Then
            GetKDCrop = "速尔物流"
        ElseIf meuSURE2.Checked Then
            GetKDCrop = "速尔物流(新)"
        ElseIf meuSFKD.Checked Then
            GetKDCrop = "顺丰快递"
        ElseIf meuSFKD2.Checked Then
            GetKDCrop = "顺丰快递(新)"
        ElseIf meuYDKD.Checked Then
            GetKDCrop = "韵达快递"
        ElseIf meuYDKD2.Checked Then
            GetKDCrop = "韵达快递(新)"
        ElseIf meuChinaPost.Checked Then
            GetKDCrop = "邮政平邮"
        ElseIf meuULink.Checked Then
            GetKDCrop = "鑫飞鸿快递"
        ElseIf meuZJS.Checked Then
            GetKDCrop = "宅急送"
        ElseIf meuQFKD.Checked Then
            GetKDCrop = "全峰快递"
        ElseIf meuCCES.Checked Then
            GetKDCrop = "CCES"
        ElseIf meuAirfex.Checked Then
            GetKDCrop = "亚风速递"
        ElseIf meuUC56.Checked Then
            GetKDCrop = "优速快递"
        ElseIf meuUnitop.Checked Then
            GetKDCrop = "全一快递"
        Else
            GetKDCrop = ""
        End If
    End Function

    Private Sub CmdSaveSender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveSender.Click
        ' The button reuses the menu handler and passes the same sender and event args, so both
        ' ways of saving share one code path.
        meuSaveSender_Click(sender, e)
    End Sub

    Private Sub CmdSaveReceiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveReceiver.Click
        meuSaveReceiver_Click(sender, e)
    End Sub

    Private Sub CmdSaveKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveKD.Click
        meuSaveKD_Click(sender, e)
    End Sub

    Private Sub DataGrid1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellClick
        Dim RowsCount As Integer
        Dim DBFilePath As String
        Dim SQLSentence As String
        Dim ConnectionToDb As OleDb.OleDbConnection
        Dim CommandSentence As OleDb.OleDbCommand
        Dim KDData As OleDb.OleDbDataReader

        ' The last grid row is never counted as a record. With Rows.Count of 5, RowsCount is 4, so
        ' only row indexes 0 to 3 pass the check below.
        RowsCount = DataGrid1.Rows.Count - 1

        If RowsCount = 0 Then
            MsgBox("没有可供选择的" & IIf(fgSendOrReceiver = 1, "发", "收") & "件人！", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If DataGrid1.CurrentRow Is Nothing OrElse DataGrid1.CurrentRow.Index > (RowsCount - 1) Then
            MsgBox("没有选中" & IIf(fgSendOrReceiver = 1, "发", "收") & "件人!")
            Exit Sub
        End If

        DBFilePath = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"

        ConnectionToDb = New OleDb.OleDbConnection(DBFilePath)
        ConnectionToDb.Open()
        ' fgSendOrReceiver = 1 reads the sender table and fills the From boxes. Any other value
        ' reads the recipient table and fills the To boxes.
        If fgSendOrReceiver = 1 Then
            SQLSentence = "Select * FROM SendAddr WHERE 编号=?"
        Else
            SQLSentence = "Select * FROM RecipientsAddr WHERE 编号=?"
        End If
        CommandSentence = New OleDb.OleDbCommand(SQLSentence, ConnectionToDb)
        ' The key comes from the first cell of the current row and is passed as a positional
        ' parameter rather than concatenated into the SQL.
        CommandSentence.Parameters.AddWithValue("?", DataGrid1.CurrentRow.Cells(0).Value.ToString())
        KDData = CommandSentence.ExecuteReader
        ' Columns are read by ordinal: 1 name, 2 city, 3 company, 4 full address, 5 and 6 phones.
        ' A DBNull column gives "".
        While (KDData.Read)
            If fgSendOrReceiver = 1 Then
                FromName.Text = KDData(1).ToString
                FromCity.Text = KDData(2).ToString
                FromCompany.Text = KDData(3).ToString
                ' SetFullAddr must come before SetAddrMode and the getters, because pathAddr keeps
                ' the address between these calls.
                pathAddr.SetFullAddr(KDData(4).ToString)
                ' Mode 1 is used only when both extra boxes are visible, and it splits the address
                ' into four parts. Otherwise mode 0 fills only the first two boxes.
                If FromAddr2.Visible And FromAddr3.Visible Then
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
                FromCall0.Text = KDData(5).ToString
                FromCall1.Text = KDData(6).ToString
            Else
                ToName.Text = KDData(1).ToString
                ToCity.Text = KDData(2).ToString
                ToCompany.Text = KDData(3).ToString
                pathAddr.SetFullAddr(KDData(4).ToString)
                If ToAddr2.Visible And ToAddr3.Visible Then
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
                ToCall0.Text = KDData(5).ToString
                ToCall1.Text = KDData(6).ToString
            End If
        End While
        ' If several rows match the key, each one overwrites the boxes, so the last row read is
        ' what stays. If no row matches, the boxes are left unchanged but the grid is still hidden
        ' below.
        KDData.Close()
        ConnectionToDb.Close()

        ' Hiding the grid ends the pick. A focus handler further down also hides it when the
        ' tracking-number box gets focus.
        DataGrid1.Visible = False
    End Sub

    Private Sub DataGrid2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid2.CellClick
        Dim RowsCount As Integer
        Dim DBFilePath As String
        Dim SQLSentence As String
        Dim ConnectionToDb As OleDb.OleDbConnection
        Dim CommandSentence As OleDb.OleDbCommand
        Dim KDData As OleDb.OleDbDataReader

        RowsCount = DataGrid2.Rows.Count - 1

        If RowsCount = 0 Then
            MsgBox("没有可供选择的快递单！", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If DataGrid2.CurrentRow Is Nothing OrElse DataGrid2.CurrentRow.Index > (RowsCount - 1) Then
            MsgBox("没有选中要打开的快递单!")
            Exit Sub
        End If

        DBFilePath = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"

        ConnectionToDb = New OleDb.OleDbConnection(DBFilePath)
        ConnectionToDb.Open()

        ' A saved waybill is looked up by its tracking number, taken from the first cell of the
        ' selected row of the second grid.
        SQLSentence = "Select * FROM ListOfKD WHERE 快递单号=?"

        CommandSentence = New OleDb.OleDbCommand(SQLSentence, ConnectionToDb)
        CommandSentence.Parameters.AddWithValue("?", DataGrid2.CurrentRow.Cells(0).Value.ToString())
        KDData = CommandSentence.ExecuteReader
        While (KDData.Read)
            ' fgAutoComplete is set to 0 before any box is filled from the record.
            fgAutoComplete = 0
            ' Columns are read by ordinal. Column 1 is skipped, and columns 2 to 5 fill the first
            ' four send-time boxes.
            KDNumber.Text = KDData.GetString(0)
            SendTime0.Text = KDData.GetString(2)
            SendTime1.Text = KDData.GetString(3)
            SendTime2.Text = KDData.GetString(4)
            SendTime3.Text = KDData.GetString(5)
            ' The fifth send-time box is always set to "00" and is not read from the record.
            SendTime4.Text = "00"
            FromName.Text = KDData.GetString(6)
            FromCity.Text = KDData.GetString(7)
            FromCompany.Text = KDData.GetString(8)
            pathAddr.SetFullAddr(KDData.GetString(9))
            If FromAddr2.Visible And FromAddr3.Visible Then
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
            FromCall0.Text = KDData.GetString(10)
            FromCall1.Text = KDData.GetString(11)
            ToName.Text = KDData.GetString(12)
            ToCity.Text = KDData.GetString(13)
            ToCompany.Text = KDData.GetString(14)
            pathAddr.SetFullAddr(KDData.GetString(15))
            If ToAddr2.Visible And ToAddr3.Visible Then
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
            ToCall0.Text = KDData.GetString(16)
            ToCall1.Text = KDData.GetString(17)
            ' Column 18 is an integer: 0 checks the document box, and any other value checks the
            ' product box. Only the box that matches is set here.
            If KDData.GetInt32(18) = 0 Then
                ChkIsFile.Checked = True
            Else
                ChkIsProduct.Checked = True
            End If
            ProductNameInKD.Text = KDData.GetString(19)
            ProductNumber.Text = KDData.GetString(20)
            ' Columns 21, 22, 24 and 25 are text flags: exactly "0" means off, and any other text
            ' means on.
            If KDData.GetString(21) = "0" Then
                ChkIsExpress.Checked = False
            Else
                ChkIsExpress.Checked = True
            End If
            If KDData.GetString(22) = "0" Then
                ChkKeepPrice.Checked = False
            Else
                ChkKeepPrice.Checked = True
                ' The insured value goes into AssertValue when that box is visible. Otherwise it
                ' passes through the quick-input box, which is then saved if it holds text and
                ' closed if it is empty. This reuses the quick-input handlers with this click's
                ' sender and args.
                If AssertValue.Visible Then
                    AssertValue.Text = KDData.GetString(23)
                Else
                    FastInputKeepPrice.Text = KDData.GetString(23)
                    If FastInputKeepPrice.Text <> "" Then
                        CmdSaveFastInputKeepPrice_Click(sender, e)
                    Else
                        CmdCloseFastInputKeepPrice_Click(sender, e)
                    End If
                End If
            End If
            If KDData.GetString(24) = "0" Then
                ChkNotLimitPost.Checked = False
            Else
                ChkNotLimitPost.Checked = True
            End If
            If KDData.GetString(25) = "0" Then
                ChkPayAfterReceive.Checked = False
            Else
                ChkPayAfterReceive.Checked = True
                ' The pay-on-delivery amount box gets the stored amount, and only when the flag
                ' is not "0".
                AfterReceivePrice.Text = KDData.GetString(26)
            End If
            ' Column 27 is an integer: 0 marks the sender as payer, and any other value marks the
            ' receiver.
            If KDData.GetInt32(27) = 0 Then
                ChkPayBySender.Checked = True
            Else
                ChkPayByReceiver.Checked = True
            End If
            Remark.Text = KDData.GetString(28)
        End While
        KDData.Close()
        ConnectionToDb.Close()

        DataGrid2.Visible = False
    End Sub

    Private Sub CmdOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOption.Click
        Form95.Show()
    End Sub

    Private Sub meuOldVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuOldVersion.Click
        ' The page opens in whatever handler the shell has registered for http links.
        ShellExecute(Me.Handle.ToInt32, "open", "http://www.vendor.example/soft/oldversion", "", "", SW_SHOW)
    End Sub

    Private Sub meuKD123_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuKD123.Click
        Form94.Show()
    End Sub

    Private Sub GetProductInfo()
        Dim NoDiscount As Integer
        Dim tempInfo As String
        Dim TempInt As Integer
        Dim DiscountPos As Integer
        ' The clipboard's Unicode text is written to a temporary file in the system default
        ' encoding and then read back line by line. The file is closed and deleted before the
        ' result is shown.
        Dim ProductName As String = Clipboard.GetText(TextDataFormat.UnicodeText)
        My.Computer.FileSystem.WriteAllText(AppPath & "\temp2.txt", ProductName, False, Encoding.Default)
        ProductName = ""
        FileOpen(1, AppPath & "\temp2.txt", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        Dim tempStr As String
        Dim tempRest As String
        Do Until EOF(1)
            tempInfo = LineInput(1)
            ' The search for the first "." starts at a fixed marker text when the line contains
            ' it. Otherwise it starts at the beginning of the line.
            TempInt = InStr(tempInfo, "确认收货")
            If TempInt > 0 Then
                TempInt = InStr(TempInt, tempInfo, ".")
            Else
                TempInt = InStr(tempInfo, ".")
            End If
            If TempInt > 0 Then
                ' A "-" after the dot sets NoDiscount. Only when there is no "-" is a second
                ' marker text searched for instead.
                DiscountPos = InStr(TempInt, tempInfo, "-")
                If DiscountPos > 0 Then
                    NoDiscount = 1
                Else
                    DiscountPos = InStr(TempInt, tempInfo, "卖家优惠")
                End If
                If TempInt > 0 And DiscountPos > 0 Then
                    ' The line is cut two characters after the dot, and "×" is placed at the cut.
                    ' For "Pen 3.50-2", the dot is at 6, so the left part is "Pen 3.50". The rest,
                    ' "-2", has its "-" replaced by the no-discount label, which gives "Pen 3.50×"
                    ' followed by that label and "2".
                    tempStr = VB.Left(tempInfo, TempInt + 2)
                    tempRest = VB.Right(tempInfo, Len(tempInfo) - TempInt - 2)
                    If NoDiscount = 1 Then tempRest = tempRest.Replace("-", " 无优惠") '不带优惠
                    tempInfo = tempStr & "×" & tempRest
                End If
            End If
            ' Every line is kept, changed or not, and each ends with a newline.
            ProductName = ProductName & tempInfo & vbNewLine
        Loop
        FileClose(1)
        Kill(AppPath & "\temp2.txt")
        txtProductInfo.Text = ProductName
    End Sub

    Private Sub ProductNameInKD_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductNameInKD.GotFocus
        ' The helper box is used only in fast-print mode. It is filled only while it is empty, so
        ' the clipboard is read once until the box is cleared. It is then placed just below the
        ' product name box.
        If fgFastKDPrint = 1 Then
            If txtProductInfo.Text = "" Then GetProductInfo()
            txtProductInfo.Top = ProductNameInKD.Top + ProductNameInKD.Height
            txtProductInfo.Left = ProductNameInKD.Left
            txtProductInfo.Visible = True
        End If
    End Sub

    Private Sub ProductNameInKD_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductNameInKD.LostFocus
        ' In fast-print mode, the helper box is shown only while the product name box has focus.
        If fgFastKDPrint = 1 Then
            txtProductInfo.Visible = False
        End If
    End Sub

    Private Sub ToCity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToCity.TextChanged
        ' The label mirrors the city box on every text change, including changes made when a
        ' record is loaded.
        LblToCity.Text = ToCity.Text
    End Sub

    Private Sub meuMoreEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuMoreEdit.Click
        Form71.Show()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Choosing a list entry runs GetLastGood with this event's sender and args, and then hides
        ' the list.
        GetLastGood(sender, e)
        ListBox1.Visible = False
    End Sub

    Private Sub FromName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromName.GotFocus
        ' When either name box gets focus, any open waybill grid or list pop-up is closed.
        DataGrid2.Visible = False
        ListBox1.Visible = False
    End Sub

    Private Sub ToName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToName.GotFocus
        DataGrid2.Visible = False
        ListBox1.Visible = False
    End Sub

    Private Sub KDNumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KDNumber.GotFocus
        ' Only the address-book grid is hidden here. The waybill grid stays as it is.
        DataGrid1.Visible = False
    End Sub
End Class
