' Lists saved waybills from the ListOfKD table of the Access database under AppPath in a grid, and
' lets the user filter, delete, open and print them. Opening or printing goes through LoadKD,
' which reads one record back into Form7's controls: it first calls one of Form7's courier menu
' handlers and then fills the fields. Printing then calls Form7's print handler for each loaded
' record. The grid keeps a trailing blank entry row, so every count subtracts one. The pathAddr
' splitter is shared by both address blocks in LoadKD and released when the form closes.
Imports System.Data.OleDb
Public Class Form9
    ''' <summary>
    ''' Address splitter used only by LoadKD. For each address it needs SetFullAddr, then
    ''' SetAddrMode, then the getters, in that order.
    ''' </summary>
    Private pathAddr As New ClsAddrHandle

#Region "设置处理"

    ''' <summary>
    ''' Dropping pathAddr here means LoadKD can only work on an open form, which is why
    ''' Button1_Click loads the record before it calls Close.
    ''' </summary>
    Private Sub Form9_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        pathAddr = Nothing
    End Sub
#End Region

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Copies Form7's bounds so this window sits exactly over the editor it was opened from.
        Me.Left = Form7.Left
        Me.Top = Form7.Top
        Me.Width = Form7.Width
        Me.Height = Form7.Height

        '数据载入
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        Dim conn As New OleDbConnection(connStr)
        conn.Open()
        Dim selStr As String = "SELECT * FROM ListOfKD"
        Dim cmd As New OleDbCommand(selStr, conn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Each record maps to 29 grid cells in table column order. Columns 18 and 27 are read as
        ' integers and turned into text, and all the others are read as strings. A Null in any
        ' string column makes GetString throw.
        Do While reader.Read()
            DataGrid2.Rows.Add(reader.GetString(0), reader.GetString(1), reader.GetString(2), reader.GetString(3), reader.GetString(4), reader.GetString(5), reader.GetString(6), reader.GetString(7), reader.GetString(8), reader.GetString(9), reader.GetString(10), reader.GetString(11), reader.GetString(12), reader.GetString(13), reader.GetString(14), reader.GetString(15), reader.GetString(16), reader.GetString(17), CStr(reader.GetInt32(18)), reader.GetString(19), reader.GetString(20), reader.GetString(21), reader.GetString(22), reader.GetString(23), reader.GetString(24), reader.GetString(25), reader.GetString(26), CStr(reader.GetInt32(27)), reader.GetString(28))
        Loop
        reader.Close()
        conn.Close()
        ' The count leaves out the blank entry row: 5 records give Rows.Count 6, so the label
        ' shows 5. The integer reaches the Text property through implicit conversion.
        LblNumOfKD.Text = Me.DataGrid2.Rows.Count - 1

        '设置快递单按条件筛选的下拉菜单选项
        ComboBox1.Items.Add("快递单号")
        ' These item texts are put into the filter SQL unchanged as column names, so each one must
        ' match a ListOfKD column exactly.
        ComboBox1.Items.Add("快递公司")
        ComboBox1.Items.Add("寄件人姓名")
        ComboBox1.Items.Add("单位名称_寄件人")
        ComboBox1.Items.Add("寄件地址")
        ComboBox1.Items.Add("联系电话1_寄件人")
        ComboBox1.Items.Add("联系电话2_寄件人")
        ComboBox1.Items.Add("收件人姓名")
        ComboBox1.Items.Add("单位名称_收件人")
        ComboBox1.Items.Add("收件地址")
        ComboBox1.Items.Add("联系电话1_收件人")
        ComboBox1.Items.Add("联系电话2_收件人")
        ComboBox1.Items.Add("内件品名")

        ' When Form7 is in fast-print mode and the stored NormalKDmodeInProcess setting is "1",
        ' delete and clear-all are disabled for this session of the form.
        If Form7.fgFastKDPrint = 1 AndAlso GetSetting(AppExeName, "Setting", "NormalKDmodeInProcess") = "1" Then
            Button2.Enabled = False
            Button3.Enabled = False
        End If

        ' Places Button5 only once, at load. The Resize handler below sizes the grid and does not
        ' move this button.
        Button5.Top = Me.Height - 110
    End Sub

    ''' <summary>
    ''' Keeps fixed margins around the grid: an 800 by 600 form gives a 768 by 446 grid.
    ''' </summary>
    Private Sub Form9_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        DataGrid2.Width = Me.Width - 32
        DataGrid2.Height = Me.Height - 154
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

#Region "删除处理"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim TotalNum As Integer = Me.DataGrid2.Rows.Count - 1
        If TotalNum = 0 Then
            MsgBox("没有可供删除的快递单！", , )
            Exit Sub
        End If
        ' The blank entry row has index TotalNum, so selecting it is refused. With 3 records,
        ' index 3 is rejected and indices 0 to 2 pass.
        If Me.DataGrid2.CurrentRow Is Nothing OrElse Me.DataGrid2.CurrentRow.Index > (TotalNum - 1) Then
            MsgBox("没有选中要删除的快递单！", , )
            Exit Sub
        End If

        ' Disabled while the delete runs, which blocks a second click from deleting a different
        ' current row halfway through.
        Button2.Enabled = False

        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        Dim conn As New OleDbConnection(connStr)
        conn.Open()
        ' The database row with this waybill number and courier is deleted, the one the selected
        ' grid row shows.
        Dim selStr As String = "DELETE FROM ListOfKD WHERE 快递单号=? and 快递公司=?"
        Dim cmd As New OleDbCommand(selStr, conn)
        ' OleDb parameters are matched by position, not by name, so these two must be added in the
        ' same order as the placeholders: number, then courier.
        cmd.Parameters.AddWithValue("?", Me.DataGrid2.CurrentRow.Cells(0).Value.ToString)
        cmd.Parameters.AddWithValue("?", Me.DataGrid2.CurrentRow.Cells(1).Value.ToString)
        cmd.ExecuteNonQuery()
        conn.Close()

        ' The grid row is removed only after the database delete has run, which keeps the grid in
        ' step with the table. The count label is left as it was.
        Me.DataGrid2.Rows.Remove(DataGrid2.CurrentRow)
        Me.DataGrid2.Refresh()

        Button2.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears every row the grid currently shows. After a filter, only the matching records are
    ''' deleted from the table and the rest stay.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim TotalNum As Integer = Me.DataGrid2.Rows.Count - 1
        If TotalNum = 0 Then
            MsgBox("没有可供删除的快递单, 无法执行清空操作!", , )
            Exit Sub
        End If
        ' Refuses when the blank entry row is current, even though the loop below deletes all
        ' shown rows whatever is selected.
        If Me.DataGrid2.CurrentRow.Index > (TotalNum - 1) Then
            MsgBox("无法执行清空操作！因为你选择的范围已经超出数据表！", , )
            Exit Sub
        End If

        Button3.Enabled = False
        ' Each pass deletes the first row shown, and the loop ends when only the blank new-entry row
        ' remains. A new connection is opened for every row.
        Do While Me.DataGrid2.Rows.Count - 1 > 0
            Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            Dim conn As New OleDbConnection(connStr)
            conn.Open()
            Dim selStr As String = "DELETE FROM ListOfKD WHERE 快递单号=? and 快递公司=?"
            Dim cmd As New OleDbCommand(selStr, conn)
            cmd.Parameters.AddWithValue("?", Me.DataGrid2.Rows(0).Cells(0).Value.ToString)
            cmd.Parameters.AddWithValue("?", Me.DataGrid2.Rows(0).Cells(1).Value.ToString)
            cmd.ExecuteNonQuery()
            conn.Close()

            ' Removing row 0 moves the next record up to index 0, so the next pass deletes that
            ' one.
            Me.DataGrid2.Rows.Remove(DataGrid2.Rows(0))
            Me.DataGrid2.Refresh()
        Loop
        Button3.Enabled = True
    End Sub

#End Region

#Region "载入处理"
    ''' <summary>
    ''' Copies the record with the given waybill number into Form7. Only the number is matched, not
    ''' the courier, so if several rows share it, each is applied in turn and the last one wins.
    ''' sender and e are passed unchanged to the Form7 handlers it calls.
    ''' </summary>
    Public Sub LoadKD(ByVal IndexOfKD As String, ByVal sender As Object, ByVal e As System.EventArgs)
        '数据载入
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        Dim conn As New OleDbConnection(connStr)
        conn.Open()
        Dim selStr As String = "Select * FROM ListOfKD WHERE 快递单号='" & IndexOfKD & "'"
        Dim cmd As New OleDbCommand(selStr, conn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        Do While reader.Read()
            With Form7
                .fgAutoComplete = 0  ' 不允许填充地区选择列表
                ' After the number is set, the courier name in column 1 picks the Form7 menu
                ' handler that switches the waybill template. A name that matches no case leaves
                ' the current template. The switch runs before the fields are filled, so the
                ' visibility checks on the address boxes below see Form7's state after it.
                .KDNumber.Text = reader.GetString(0)

                '根据KDType的内容选择相应快递公司或快递面单
                Select Case reader.GetString(1)
                    Case "申通快递"
                        .meuSTO_Click(sender, e)
                    Case "申通特种"
                        .meuSTO2_Click(sender, e)
                    Case "申通到付"
                        .meuSTO3_Click(sender, e)
                    Case "申通快递(新)"
                        .meuSTO4_Click(sender, e)
                    Case "申通快递(新2)"
                        .meuSTO5_Click(sender, e)
                    Case "圆通快递"
                        .meuYTO_Click(sender, e)
                    Case "圆通快递(新)"
                        .meuYTO2_Click(sender, e)
                    Case "圆通快递(新2)"
                        .meuYTO3_Click(sender, e)
                    Case "圆通快递(新3)"
                        .meuYTO4_Click(sender, e)
                    Case "EMS"
                        .meuEMS_Click(sender, e)
                    Case "天天快递"
                        .meuTTKD_Click(sender, e)
                    Case "天天快递(到付)"
                        .meuTTKD2_Click(sender, e)
                    Case "中通快递"
                        .meuZTO_Click(sender, e)
                    Case "中通快递(新)"
                        .meuZTO2_Click(sender, e)
                    Case "汇通快运"
                        .meuHTKY_Click(sender, e)
                    Case "汇通快运(新)"
                        .meuHTKY2_Click(sender, e)
                    Case "速尔物流"
                        .meuSURE_Click(sender, e)
                    Case "速尔物流(新)"
                        .meuSURE2_Click(sender, e)
                    Case "顺丰快递"
                        .meuSFKD_Click(sender, e)
                    Case "顺丰快递(新)"
                        .meuSFKD2_Click(sender, e)
                    Case "韵达快递"
                        .meuYDKD_Click(sender, e)
                    Case "韵达快递(新)"
                        .meuYDKD2_Click(sender, e)
                    Case "邮政平邮"
                        .meuChinaPost_Click(sender, e)
                    Case "鑫飞鸿快递"
                        .meuULink_Click(sender, e)
                    Case "宅急送"
                        .meuZJS_Click(sender, e)
                    Case "全峰快递"
                        .meuQFKD_Click(sender, e)
                    Case "CCES"
                        .meuCCES_Click(sender, e)
                    Case "亚风速递"
                        .meuAirfex_Click(sender, e)
                    Case "优速快递"
                        .meuUC56_Click(sender, e)
                    Case "全一快递"
                        .meuUnitop_Click(sender, e)
                End Select

                ' Columns 2 to 5 hold the four parts of the send time, in box order.
                .SendTime0.Text = reader.GetString(2)
                .SendTime1.Text = reader.GetString(3)
                .SendTime2.Text = reader.GetString(4)
                .SendTime3.Text = reader.GetString(5)
                .FromName.Text = reader.GetString(6)
                .FromCity.Text = reader.GetString(7)
                .FromCompany.Text = reader.GetString(8)

                '加载地址处理模块
                pathAddr.SetFullAddr(reader.GetString(9))
                ' If both extra sender address boxes are visible, mode 1 splits the stored address
                ' into four parts. Otherwise mode 0 splits it into two. The full address has to be
                ' set before the mode, and both before any getter is read.
                If .FromAddr2.Visible = True And .FromAddr3.Visible = True Then
                    pathAddr.SetAddrMode(1)
                    .FromAddr0.Text = pathAddr.GetAddr0
                    .FromAddr2.Text = pathAddr.GetAddr2
                    .FromAddr3.Text = pathAddr.GetAddr3
                    .FromAddr1.Text = pathAddr.GetAddr1
                Else
                    pathAddr.SetAddrMode(0)
                    .FromAddr0.Text = pathAddr.GetAddr0
                    .FromAddr1.Text = pathAddr.GetAddr1
                End If

                .FromCall0.Text = reader.GetString(10)
                .FromCall1.Text = reader.GetString(11)
                .ToName.Text = reader.GetString(12)
                .ToCity.Text = reader.GetString(13)
                .ToCompany.Text = reader.GetString(14)

                '加载地址处理模块
                pathAddr.SetFullAddr(reader.GetString(15))
                ' Same split for the recipient address from column 15. Calling SetFullAddr again
                ' replaces the sender address still held by the shared pathAddr.
                If .ToAddr2.Visible = True And .ToAddr3.Visible = True Then
                    pathAddr.SetAddrMode(1)
                    .ToAddr0.Text = pathAddr.GetAddr0
                    .ToAddr2.Text = pathAddr.GetAddr2
                    .ToAddr3.Text = pathAddr.GetAddr3
                    .ToAddr1.Text = pathAddr.GetAddr1
                Else
                    pathAddr.SetAddrMode(0)
                    .ToAddr0.Text = pathAddr.GetAddr0
                    .ToAddr1.Text = pathAddr.GetAddr1
                End If

                .ToCall0.Text = reader.GetString(16)
                .ToCall1.Text = reader.GetString(17)

                ' Column 18 is 0 for a document and anything else for goods. Only the matching
                ' checkbox is set to true, and the other is not changed here.
                If reader.GetInt32(18) = 0 Then
                    .ChkIsFile.Checked = True
                Else
                    .ChkIsProduct.Checked = True
                End If
                .ProductNameInKD.Text = reader.GetString(19)
                .ProductNumber.Text = reader.GetString(20)
                ' Flag columns are stored as text. Only "0" clears a box, so "1", an empty string
                ' or any other value checks it.
                .ChkIsExpress.Checked = IIf(reader.GetString(21) = "0", False, True)
                .ChkKeepPrice.Checked = IIf(reader.GetString(22) = "0", False, True)
                ' The insured value goes into AssertValue when that box is visible. Otherwise it
                ' goes into the quick-input box, and Form7's save handler runs if the value is
                ' non-empty or its close handler runs if it is empty.
                If .ChkKeepPrice.Checked Then
                    If .AssertValue.Visible Then
                        .AssertValue.Text = reader.GetString(23)
                    Else
                        .FastInputKeepPrice.Text = reader.GetString(23)
                        If .FastInputKeepPrice.Text <> "" Then
                            Call .CmdSaveFastInputKeepPrice_Click(sender, e)
                        Else
                            Call .CmdCloseFastInputKeepPrice_Click(sender, e)
                        End If
                    End If
                End If
                .ChkNotLimitPost.Checked = IIf(reader.GetString(24) = "0", False, True)
                .ChkPayAfterReceive.Checked = IIf(reader.GetString(25) = "0", False, True)
                ' The cash-on-delivery amount goes into its box, and only when the flag is set.
                If .ChkPayAfterReceive.Checked Then .AfterReceivePrice.Text = reader.GetString(26)

                ' Column 27 chooses the payer: 0 for the sender, anything else for the receiver.
                ' As with column 18, only one box is set.
                If reader.GetInt32(27) = 0 Then
                    .ChkPayBySender.Checked = True
                Else
                    .ChkPayByReceiver.Checked = True
                End If
                .Remark.Text = reader.GetString(28)

            End With
        Loop
        reader.Close()
        conn.Close()
    End Sub

    '打开快递单
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TotalNum As Integer = Me.DataGrid2.Rows.Count - 1
        If TotalNum = 0 Then
            MsgBox("没有可供选择的快递单！", , "提示")
            Exit Sub
        End If

        ' Refuses a missing selection or the blank entry row before anything is loaded.
        If Me.DataGrid2.CurrentRow Is Nothing OrElse Me.DataGrid2.CurrentRow.Index > (TotalNum - 1) Then
            MsgBox("没有选中要打开的快递单!", , )
            Exit Sub
        End If

        ' The cell value reaches LoadKD's String parameter through implicit conversion. The form
        ' closes only after the record has been copied into Form7.
        Call LoadKD(Me.DataGrid2.CurrentRow.Cells(0).Value, sender, e)
        Me.Close()
    End Sub

    '打印当前快递单
    Private Sub meuPrintThisKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuPrintThisKD.Click
        Dim TotalNum As Integer = Me.DataGrid2.Rows.Count - 1
        If TotalNum = 0 Then
            MsgBox("没有可供打印的快递单！", , "提示")
            Exit Sub
        End If

        If Me.DataGrid2.CurrentRow Is Nothing OrElse Me.DataGrid2.CurrentRow.Index > (TotalNum - 1) Then
            MsgBox("没有选中要打印的快递单!", , )
            Exit Sub
        End If

        Call LoadKD(Me.DataGrid2.CurrentRow.Cells(0).Value, sender, e)
        ' Printing follows the load, so Form7 prints the record just copied into it, not whatever
        ' it showed before.
        Call Form7.meuPrintKD_Click(sender, e)
    End Sub

    '打印全部快递单
    Private Sub meuPrintAllKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuPrintAllKD.Click
        Dim TotalNum As Integer = Me.DataGrid2.Rows.Count - 1
        If TotalNum = 0 Then
            MsgBox("没有可供打印的快递单！", , "提示")
            Exit Sub
        End If
        ' The batch flag on Form7 is raised for the whole loop and lowered after the last print.
        Form7.fgBatchKDPrint = 1
        ' Runs through the shown rows in grid order and skips the blank entry row. After a filter,
        ' only the filtered records are printed.
        For i = 0 To TotalNum - 1
            Call LoadKD(Me.DataGrid2.Rows.Item(i).Cells(0).Value, sender, e)
            Call Form7.meuPrintKD_Click(sender, e)
        Next
        Form7.fgBatchKDPrint = 0
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The print-all button shares the context menu's print-all path.
        Call meuPrintAllKD_Click(sender, e)
    End Sub

#End Region

#Region "筛选处理"

    ''' <summary>
    ''' Reloads the grid for the chosen column. An empty search box loads every record.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The grid is emptied before the query runs. The count label is not refreshed by either
        ' filter handler.
        Me.DataGrid2.Rows.Clear()
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        Dim conn As New OleDbConnection(connStr)
        conn.Open()
        Dim selStr As String
        If Trim(TextBox1.Text) = "" Then
            selStr = "SELECT * FROM ListOfKD"
        Else
            ' A column name cannot be a parameter, so the chosen item text is joined into the SQL.
            ' The search value goes in as a parameter with "%" added, which makes it a prefix
            ' match: "SF" becomes "SF%".
            selStr = "select * From ListOfKD where " & ComboBox1.Text & " like ?"
        End If
        Dim cmd As New OleDbCommand(selStr, conn)
        ' The parameter is added only when the SQL has a placeholder, that is, only in the
        ' filtered branch.
        If Trim(TextBox1.Text) <> "" Then cmd.Parameters.AddWithValue("?", Trim(TextBox1.Text) & "%")
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        Do While reader.Read()
            DataGrid2.Rows.Add(reader.GetString(0), reader.GetString(1), reader.GetString(2), reader.GetString(3), reader.GetString(4), reader.GetString(5), reader.GetString(6), reader.GetString(7), reader.GetString(8), reader.GetString(9), reader.GetString(10), reader.GetString(11), reader.GetString(12), reader.GetString(13), reader.GetString(14), reader.GetString(15), reader.GetString(16), reader.GetString(17), CStr(reader.GetInt32(18)), reader.GetString(19), reader.GetString(20), reader.GetString(21), reader.GetString(22), reader.GetString(23), reader.GetString(24), reader.GetString(25), reader.GetString(26), CStr(reader.GetInt32(27)), reader.GetString(28))
        Loop
        reader.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Reloads the grid as the search text changes. It uses the same prefix match as the column
    ''' handler but falls back to all records when no column is chosen, the text is blank, or the
    ''' combo text is not one of the listed items.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Me.DataGrid2.Rows.Clear()
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        Dim conn As New OleDbConnection(connStr)
        conn.Open()
        Dim selStr As String
        Dim useFilter As Boolean = True
        ' The item check keeps typed combo text that is not a known column name out of the SQL. Or
        ' evaluates all three tests every time.
        If Trim(ComboBox1.Text) = "" Or Trim(TextBox1.Text) = "" Or Not ComboBox1.Items.Contains(ComboBox1.Text) Then
            selStr = "SELECT * FROM ListOfKD"
            useFilter = False
        Else
            selStr = "select * From ListOfKD where " & ComboBox1.Text & " like ?"
        End If
        Dim cmd As New OleDbCommand(selStr, conn)
        If useFilter Then cmd.Parameters.AddWithValue("?", Trim(TextBox1.Text) & "%")
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        Do While reader.Read()
            DataGrid2.Rows.Add(reader.GetString(0), reader.GetString(1), reader.GetString(2), reader.GetString(3), reader.GetString(4), reader.GetString(5), reader.GetString(6), reader.GetString(7), reader.GetString(8), reader.GetString(9), reader.GetString(10), reader.GetString(11), reader.GetString(12), reader.GetString(13), reader.GetString(14), reader.GetString(15), reader.GetString(16), reader.GetString(17), CStr(reader.GetInt32(18)), reader.GetString(19), reader.GetString(20), reader.GetString(21), reader.GetString(22), reader.GetString(23), reader.GetString(24), reader.GetString(25), reader.GetString(26), CStr(reader.GetInt32(27)), reader.GetString(28))
        Loop
        reader.Close()
        conn.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The filter controls can be used only while the box is checked. Unchecking it does not
        ' reload or clear the grid.
        If CheckBox1.Checked Then
            TextBox1.Enabled = True
            ComboBox1.Enabled = True
        Else
            TextBox1.Enabled = False
            ComboBox1.Enabled = False
        End If
    End Sub

    Private Sub DataGrid2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid2.MouseDown
        ' A right click opens the print menu at the cursor. The current row is not changed by this
        ' click, so "print this" uses the row that was already selected.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(DataGrid2, e.X, e.Y)
        End If
    End Sub
#End Region
End Class
