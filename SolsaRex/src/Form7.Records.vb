' These handlers keep the waybill form's data in an Access file, reached through the Jet OLE DB
' provider at AppPath/mdb/KD print.mdb. Typing a waybill number runs a prefix search and fills a
' dropdown grid under the field. Three save handlers each write one record, a sender, a recipient
' or a whole waybill: they look up the record's key, ask before overwriting a match, and otherwise
' insert a new row. Each handler opens and closes its own connection, so no database state is kept
' between calls. The menu and button handlers only open the management forms or pass a click on to
' another handler.
Imports System.Data.OleDb
Imports System.Drawing.Printing


Imports System.Runtime.InteropServices
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

#Region "精精汇" '表单控件
    ''' <summary>
    ''' Runs on every change to the waybill number, so each keystroke reruns the search. It hides
    ''' ListBox1, then either refills DataGrid2 with matching waybills or hides it when the trimmed
    ''' text is blank.
    ''' </summary>
    Private Sub KDNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KDNumber.TextChanged
        ListBox1.Visible = False
        If Trim(KDNumber.Text) <> "" Then

            ' Old results are cleared only here. A blank number hides the grid but leaves its last
            ' rows in place until the next search.
            DataGrid2.Rows.Clear()
            DataGrid2.Left = KDNumber.Left
            DataGrid2.Top = KDNumber.Top + KDNumber.Height
            ' The grid starts under the text box and reaches the right edge of Image1. For
            ' example, KDNumber.Left 100 with Image1.Left 50 and Width 600 gives a width of 550.
            DataGrid2.Width = Image1.Left + Image1.Width - DataGrid2.Left

            Dim KDCompany As String  '查询快递单：快递公司
            ' The search is limited to the courier chosen on the form. A Nothing result is sent as
            ' an empty string, which matches only rows whose company column is empty.
            KDCompany = GetKDCrop()

            Dim strconn As String
            strconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            Dim conn As New System.Data.OleDb.OleDbConnection(strconn)

            Dim Comm1 As OleDbCommand          '定义命令
            Dim DataReader1 As OleDbDataReader      '定义数据读取器
            Dim strSQL As String

            conn.Open()     '打开连接

            '查询ListOfKD 
            strSQL = "SELECT * FROM ListOfKD where 快递单号 like ? and 快递公司=?"
            Comm1 = New OleDbCommand(strSQL, conn)           '创建命令对象
            ' OleDb binds "?" parameters by position, not by name, so the order of these
            ' AddWithValue calls must follow the placeholders. The appended % makes LIKE a prefix
            ' match: typing 123 finds 1234 and 12399 for the same courier.
            Comm1.Parameters.AddWithValue("?", Trim(KDNumber.Text) & "%")
            Comm1.Parameters.AddWithValue("?", If(KDCompany, ""))
            DataReader1 = Comm1.ExecuteReader()     '创建数据阅读器
            '--use loop to read the records into datagrid
            While DataReader1.Read()
                ' Columns are read by position 0 to 28 into the grid's columns in the same order.
                ' Ordinals 18 and 27 are read as Int32 and turned into text. They sit at the
                ' places of 内件属性 and 付款方式 in the insert's column list below, the two fields saved
                ' as the integers 0 or 1. GetString needs a non-null value, so every other column
                ' of a matched row must hold text.
                DataGrid2.Rows.Add(DataReader1.GetString(0), DataReader1.GetString(1), _
                                   DataReader1.GetString(2), DataReader1.GetString(3), _
                                   DataReader1.GetString(4), DataReader1.GetString(5), _
                                   DataReader1.GetString(6), DataReader1.GetString(7), _
                                   DataReader1.GetString(8), DataReader1.GetString(9), _
                                   DataReader1.GetString(10), DataReader1.GetString(11), _
                                   DataReader1.GetString(12), DataReader1.GetString(13), _
                                   DataReader1.GetString(14), DataReader1.GetString(15), _
                                   DataReader1.GetString(16), DataReader1.GetString(17), _
                                   CStr(DataReader1.GetInt32(18)), _
                                   DataReader1.GetString(19), DataReader1.GetString(20), _
                                   DataReader1.GetString(21), DataReader1.GetString(22), _
                                   DataReader1.GetString(23), DataReader1.GetString(24), _
                                   DataReader1.GetString(25), DataReader1.GetString(26), CStr(DataReader1.GetInt32(27)), DataReader1.GetString(28))
            End While

            DataReader1.Close()
            conn.Close()

            ' The grid's visibility changes here only when fgAutoComplete is 1; with any other
            ' value it keeps its previous state. Because one row is subtracted, the grid shows
            ' only when Rows.Count is at least 2.
            If fgAutoComplete = 1 Then
                If (DataGrid2.Rows.Count - 1) > 0 Then
                    DataGrid2.Visible = True
                Else
                    DataGrid2.Visible = False
                End If

            End If
        Else
            ' With a blank number there is nothing to suggest, so the dropdown is hidden whatever
            ' fgAutoComplete holds.
            DataGrid2.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Opens Form9 modelessly through its default instance, so this form stays usable while it is
    ''' open.
    ''' </summary>
    Private Sub meuKDmanage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuKDmanage.Click

        Form9.Show()
    End Sub

    ''' <summary>
    ''' The toolbar button reuses the menu handler, so both ways of opening Form9 behave the same.
    ''' </summary>
    Private Sub CmdKDManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdKDManage.Click
        meuKDmanage_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows Form91 modelessly through its default instance.
    ''' </summary>
    Private Sub meuSenderManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSenderManage.Click

        Form91.Show()
    End Sub

    ''' <summary>
    ''' Passes the button click on to the menu handler for Form91.
    ''' </summary>
    Private Sub CmdSenderManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSenderManage.Click
        meuSenderManage_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows Form92 modelessly through its default instance.
    ''' </summary>
    Private Sub meuReceiverManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuReceiverManage.Click

        Form92.Show()
    End Sub

    ''' <summary>
    ''' Passes the button click on to the menu handler for Form92.
    ''' </summary>
    Private Sub CmdReceiverManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReceiverManage.Click
        meuReceiverManage_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Saves the sender block as a SendAddr row keyed by the trimmed sender name and trimmed
    ''' company. A blank name stops the save and returns focus to the field. A blank company is
    ''' still a valid key and matches only rows whose company is empty.
    ''' </summary>
    Private Sub meuSaveSender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSaveSender.Click
        If Trim(FromName.Text) = "" Then
            MsgBox("请填写发件人姓名！", MsgBoxStyle.OkOnly, "提示")
            FromName.Focus()

        Else
            Dim fromAddrS As String
            Dim strconn As String
            strconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            Dim conn As New System.Data.OleDb.OleDbConnection(strconn)

            Dim Comm1 As OleDbCommand          '定义命令
            Dim DataReader1 As OleDbDataReader      '定义数据读取器
            Dim strSQL As String

            conn.Open()     '打开连接

            '查询SendAddr 
            strSQL = "SELECT * FROM SendAddr where 寄件人姓名=? and 单位名称=?"
            Comm1 = New OleDbCommand(strSQL, conn)           '创建命令对象
            Comm1.Parameters.AddWithValue("?", Trim(FromName.Text))
            Comm1.Parameters.AddWithValue("?", Trim(FromCompany.Text))
            DataReader1 = Comm1.ExecuteReader()     '创建数据阅读器

            ' The stored address depends on which address controls are shown. When FromAddr2 and
            ' FromAddr3 are both visible, ForceReBuildAddr0 gets the first three parts and
            ' FromAddr1 is appended. Otherwise FromAddr0 and FromAddr1 are joined with no
            ' separator, so "A" and "B" give "AB".
            If FromAddr2.Visible And FromAddr3.Visible Then
                fromAddrS = pathAddr.ForceReBuildAddr0(FromAddr0.Text, FromAddr2.Text, FromAddr3.Text) & FromAddr1.Text
                
            Else
                fromAddrS = FromAddr0.Text & FromAddr1.Text
            End If

            '--如果查询阅读器中有找到记录
            '--更新发件人信息
            If DataReader1.HasRows Then
                ' The reader must be closed before the prompt and before another command runs on
                ' the same connection, because an OleDb connection with an open reader rejects
                ' further commands.
                DataReader1.Close()
                If MsgBox("发件人『" & Trim(FromCompany.Text) & " - " & Trim(FromName.Text) & "』已存在，你确定要更新该发件人的信息吗？" _
    , MsgBoxStyle.YesNo, "提示") = vbNo Then
                    ' Choosing No closes the connection and leaves the stored sender unchanged.
                    conn.Close()
                    Exit Sub
                End If

                ' Only the city, address and two phone numbers are overwritten. The name and
                ' company are the key and stay as they are.
                strSQL = "Update SendAddr Set " & _
                         "始发地=?," & _
                         "寄件地址=?," & _
                         "联系电话1=?," & _
                         "联系电话2=? " & _
                         "WHERE 寄件人姓名=? and 单位名称=?"



                Comm1 = New OleDbCommand(strSQL, conn)
                Comm1.Parameters.AddWithValue("?", FromCity.Text)
                Comm1.Parameters.AddWithValue("?", fromAddrS)
                Comm1.Parameters.AddWithValue("?", FromCall0.Text)
                Comm1.Parameters.AddWithValue("?", FromCall1.Text)
                Comm1.Parameters.AddWithValue("?", Trim(FromName.Text))
                Comm1.Parameters.AddWithValue("?", Trim(FromCompany.Text))
                Comm1.ExecuteNonQuery()
                MsgBox("发件人更新完毕!")
            Else
                ' No match was found, so a new 编号 is needed. It is one more than the largest
                ' number among all existing rows.
                DataReader1.Close()
                strSQL = "SELECT * FROM SendAddr"
                Comm1 = New OleDbCommand(strSQL, conn)           '创建命令对象
                DataReader1 = Comm1.ExecuteReader()

                Dim maxNum As Integer
                Do While DataReader1.Read()
                    ' Column 0 holds the number as text. Int parses it and drops any fraction, so
                    ' every row must hold numeric text there. maxNum starts at 0, so an empty
                    ' table gives 1, and rows "1", "7" and "3" give 8.
                    If Int(DataReader1.GetString(0)) > maxNum Then
                        maxNum = Int(DataReader1.GetString(0))
                    End If
                Loop
                DataReader1.Close()

                Dim recordNum As Integer
                recordNum = maxNum + 1

                strSQL = "Insert Into SendAddr (" & _
                                                 "编号,寄件人姓名,始发地,单位名称,寄件地址,联系电话1,联系电话2" & _
                                     ") Values (?, ?, ?, ?, ?, ?, ?)"


                Comm1 = New OleDbCommand(strSQL, conn)
                ' The new number is stored as text to match the way column 0 is read back above.
                Comm1.Parameters.AddWithValue("?", CStr(recordNum))
                Comm1.Parameters.AddWithValue("?", Trim(FromName.Text))
                Comm1.Parameters.AddWithValue("?", FromCity.Text)
                Comm1.Parameters.AddWithValue("?", Trim(FromCompany.Text))
                Comm1.Parameters.AddWithValue("?", fromAddrS)
                Comm1.Parameters.AddWithValue("?", FromCall0.Text)
                Comm1.Parameters.AddWithValue("?", FromCall1.Text)
                Comm1.ExecuteNonQuery()
                MsgBox("发件人保存完毕!")
            End If

            ' Both branches have already closed the reader, so closing the connection here is what
            ' ends this handler's database use.
            DataReader1.Close()
            conn.Close()

        End If
    End Sub

    ''' <summary>
    ''' A click on the background image hides every popup the form shows: both grids, the product
    ''' info box and ListBox1.
    ''' </summary>
    Private Sub Image1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Image1.MouseDown
        DataGrid1.Visible = False
        DataGrid2.Visible = False
        txtProductInfo.Visible = False
        ListBox1.Visible = False
    End Sub

    Private Sub Form7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Clicks on the form itself are sent to the same handler, so a click anywhere outside a
        ' control closes the popups.
        Image1_MouseDown(sender, e)
    End Sub

    ''' <summary>
    ''' Mirrors the sender save for RecipientsAddr, keyed by the trimmed recipient name and trimmed
    ''' company and writing the 目的地 and 收件地址 columns.
    ''' </summary>
    Private Sub meuSaveReceiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSaveReceiver.Click
        If Trim(ToName.Text) = "" Then
            MsgBox("请填写收件人姓名！", MsgBoxStyle.OkOnly, "提示")
            ToName.Focus()

        Else
            Dim toaddrS As String
            Dim strconn As String
            strconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            Dim conn As New System.Data.OleDb.OleDbConnection(strconn)

            Dim Comm1 As OleDbCommand          '定义命令
            Dim DataReader1 As OleDbDataReader      '定义数据读取器
            Dim strSQL As String

            conn.Open()     '打开连接

            '查询RecipientsAddr 
            strSQL = "SELECT * FROM RecipientsAddr where 收件人姓名=? and 单位名称=?"
            Comm1 = New OleDbCommand(strSQL, conn)           '创建命令对象
            Comm1.Parameters.AddWithValue("?", Trim(ToName.Text))
            Comm1.Parameters.AddWithValue("?", Trim(ToCompany.Text))
            DataReader1 = Comm1.ExecuteReader()     '创建数据阅读器

            ' The recipient address is built by the same rule as the sender's, using the ToAddr
            ' controls.
            If ToAddr2.Visible And ToAddr3.Visible Then
                toaddrS = pathAddr.ForceReBuildAddr0(ToAddr0.Text, ToAddr2.Text, ToAddr3.Text) & ToAddr1.Text

            Else
                toaddrS = ToAddr0.Text & ToAddr1.Text
            End If

            '--如果查询阅读器中有找到记录
            '--更新收件人信息
            If DataReader1.HasRows Then
                ' The reader is closed before prompting, for the same reason as in the sender
                ' save.
                DataReader1.Close()
                If MsgBox("收件人『" & Trim(ToCompany.Text) & " - " & Trim(ToName.Text) & "』已存在，你确定要更新该收件人的信息吗？" _
    , MsgBoxStyle.YesNo, "提示") = vbNo Then
                    conn.Close()
                    Exit Sub
                End If

                ' As with senders, the name and company act as the key, and only the destination,
                ' address and phones change.
                strSQL = "Update RecipientsAddr Set " & _
                         "目的地=?," & _
                         "收件地址=?," & _
                         "联系电话1=?," & _
                         "联系电话2=? " & _
                         "WHERE 收件人姓名=? and 单位名称=?"



                Comm1 = New OleDbCommand(strSQL, conn)
                Comm1.Parameters.AddWithValue("?", ToCity.Text)
                Comm1.Parameters.AddWithValue("?", toaddrS)
                Comm1.Parameters.AddWithValue("?", ToCall0.Text)
                Comm1.Parameters.AddWithValue("?", ToCall1.Text)
                Comm1.Parameters.AddWithValue("?", Trim(ToName.Text))
                Comm1.Parameters.AddWithValue("?", Trim(ToCompany.Text))
                Comm1.ExecuteNonQuery()
                MsgBox("收件人更新完毕!")
            Else
                ' The recipient number is the largest existing 编号 plus one and is counted apart
                ' from SendAddr, so a sender and a recipient can share the same number.
                DataReader1.Close()
                strSQL = "SELECT * FROM RecipientsAddr"
                Comm1 = New OleDbCommand(strSQL, conn)           '创建命令对象
                DataReader1 = Comm1.ExecuteReader()

                Dim maxNum As Integer
                Do While DataReader1.Read()
                    If Int(DataReader1.GetString(0)) > maxNum Then
                        maxNum = Int(DataReader1.GetString(0))
                    End If
                Loop
                DataReader1.Close()

                Dim recordNum As Integer
                recordNum = maxNum + 1

                strSQL = "Insert Into RecipientsAddr (" & _
                                                 "编号,收件人姓名,目的地,单位名称,收件地址,联系电话1,联系电话2" & _
                                     ") Values (?, ?, ?, ?, ?, ?, ?)"

                Comm1 = New OleDbCommand(strSQL, conn)
                ' The new number is stored as text, as the loop above expects when it reads
                ' numbers back.
                Comm1.Parameters.AddWithValue("?", CStr(recordNum))
                Comm1.Parameters.AddWithValue("?", Trim(ToName.Text))
                Comm1.Parameters.AddWithValue("?", ToCity.Text)
                Comm1.Parameters.AddWithValue("?", Trim(ToCompany.Text))
                Comm1.Parameters.AddWithValue("?", toaddrS)
                Comm1.Parameters.AddWithValue("?", ToCall0.Text)
                Comm1.Parameters.AddWithValue("?", ToCall1.Text)
                Comm1.ExecuteNonQuery()
                MsgBox("收件人保存完毕!")
            End If

            DataReader1.Close()
            conn.Close()

        End If

    End Sub

    ''' <summary>
    ''' Saves the whole waybill to ListOfKD, keyed by the trimmed number and the selected courier.
    ''' The lookup is an exact match, unlike the prefix search in KDNumber_TextChanged. A blank
    ''' number stops the save.
    ''' </summary>
    Private Sub meuSaveKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSaveKD.Click
        If Trim(KDNumber.Text) = "" Then
            MsgBox("请填写快递单号！", MsgBoxStyle.OkOnly, "提示")
            KDNumber.Focus()
        Else


            Dim KDCompany As String  '查询快递单：快递公司
            ' The courier selected now is read once here for the lookup, the prompt and the WHERE
            ' clause.
            KDCompany = GetKDCrop()

            Dim fromAddrS, toaddrS As String
            Dim strconn As String
            strconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
            Dim conn As New System.Data.OleDb.OleDbConnection(strconn)

            Dim Comm1 As OleDbCommand          '定义命令
            Dim DataReader1 As OleDbDataReader      '定义数据读取器
            Dim strSQL As String

            conn.Open()     '打开连接

            '查询ListOfKD 
            strSQL = "SELECT * FROM ListOfKD where 快递单号=? and 快递公司=?"
            Comm1 = New OleDbCommand(strSQL, conn)           '创建命令对象
            Comm1.Parameters.AddWithValue("?", Trim(KDNumber.Text))
            Comm1.Parameters.AddWithValue("?", If(KDCompany, ""))
            DataReader1 = Comm1.ExecuteReader()     '创建数据阅读器


            ' Both addresses are built before deciding between update and insert, so either branch
            ' stores the same strings.
            If FromAddr2.Visible And FromAddr3.Visible Then
                fromAddrS = pathAddr.ForceReBuildAddr0(FromAddr0.Text, FromAddr2.Text, FromAddr3.Text) & FromAddr1.Text

            Else
                fromAddrS = FromAddr0.Text & FromAddr1.Text
            End If

            '获取收件人地址
            If ToAddr2.Visible And ToAddr3.Visible Then
                ' Built by the same rule as the sender address, from the ToAddr controls.
                toaddrS = pathAddr.ForceReBuildAddr0(ToAddr0.Text, ToAddr2.Text, ToAddr3.Text) & ToAddr1.Text
                
            Else
                toaddrS = ToAddr0.Text & ToAddr1.Text

            End If

            '--如果查询阅读器中有找到记录
            '--更新快递单信息
            If DataReader1.HasRows Then
                ' The reader is closed before the prompt so the connection can run the update
                ' afterwards.
                DataReader1.Close()
                If MsgBox("快递单『" & KDCompany & " - " & Trim(KDNumber.Text) & "』已存在，你确定要更新该快递单的信息吗？" _
    , MsgBoxStyle.YesNo, "提示") = vbNo Then
                    ' Declining closes the connection and leaves the stored waybill unchanged.
                    conn.Close()
                    Exit Sub
                End If

                strSQL = "Update ListOfKD Set " & _
                         "快递公司=?," & _
                         "年=?," & _
                         "月=?," & _
                         "日=?," & _
                         "时=?," & _
                         "寄件人姓名=?," & _
                         "始发地=?," & _
                         "单位名称_寄件人=?," & _
                         "寄件地址=?," & _
                         "联系电话1_寄件人=?," & _
                         "联系电话2_寄件人=?, " & _
                         "收件人姓名=?," & _
                         "目的地=?," & _
                         "单位名称_收件人=?," & _
                         "收件地址=?," & _
                         "联系电话1_收件人=?," & _
                         "联系电话2_收件人=?, " & _
                         "内件属性=?, " & _
                         "内件品名=?, " & _
                         "内件数量=?, " & _
                         "加急=?, " & _
                         "保价=?, " & _
                         "保价金额=?, " & _
                         "禁寄品=?, " & _
                         "代收货款=?, " & _
                         "代收金额=?, " & _
                         "付款方式=?, " & _
                         "备注=? " & _
                         "WHERE 快递单号=? and 快递公司=?"


                ' There are thirty values: the twenty-eight SET columns in order, then the waybill
                ' number and the courier company for WHERE, the same pair the lookup matched, so a
                ' waybill of another courier with the same number is left alone.
                Comm1 = New OleDbCommand(strSQL, conn)
                ' The courier value written to the SET clause is fetched again from GetKDCrop,
                ' with Nothing sent as an empty string. It equals the WHERE value unless the
                ' selection changes between the two calls.
                Comm1.Parameters.AddWithValue("?", If(GetKDCrop(), ""))
                ' The four send-time boxes fill the year, month, day and hour columns as text.
                Comm1.Parameters.AddWithValue("?", SendTime0.Text)
                Comm1.Parameters.AddWithValue("?", SendTime1.Text)
                Comm1.Parameters.AddWithValue("?", SendTime2.Text)
                Comm1.Parameters.AddWithValue("?", SendTime3.Text)
                ' Names and companies are written here untrimmed, while the sender and recipient
                ' saves trim them, so the same person can be stored with different spacing in the
                ' two tables.
                Comm1.Parameters.AddWithValue("?", FromName.Text)
                Comm1.Parameters.AddWithValue("?", FromCity.Text)
                Comm1.Parameters.AddWithValue("?", Me.FromCompany.Text)
                Comm1.Parameters.AddWithValue("?", fromAddrS)
                Comm1.Parameters.AddWithValue("?", FromCall0.Text)
                Comm1.Parameters.AddWithValue("?", FromCall1.Text)
                Comm1.Parameters.AddWithValue("?", ToName.Text)
                Comm1.Parameters.AddWithValue("?", ToCity.Text)
                Comm1.Parameters.AddWithValue("?", ToCompany.Text)
                Comm1.Parameters.AddWithValue("?", toaddrS)
                Comm1.Parameters.AddWithValue("?", ToCall0.Text)
                Comm1.Parameters.AddWithValue("?", ToCall1.Text)
                ' The 内件属性 value is inverted: a checked ChkIsFile stores 0 and an unchecked one
                ' stores 1.
                Comm1.Parameters.AddWithValue("?", IIf(ChkIsFile.Checked = True, 0, 1))
                Comm1.Parameters.AddWithValue("?", ProductNameInKD.Text)
                Comm1.Parameters.AddWithValue("?", ProductNumber.Text)
                ' CStr of a CheckState gives its number as text: "0" for Unchecked, "1" for
                ' Checked and "2" for Indeterminate. The same applies to the other three
                ' CheckState columns.
                Comm1.Parameters.AddWithValue("?", CStr(ChkIsExpress.CheckState))
                Comm1.Parameters.AddWithValue("?", CStr(ChkKeepPrice.CheckState))
                Comm1.Parameters.AddWithValue("?", AssertValue.Text)
                Comm1.Parameters.AddWithValue("?", CStr(ChkNotLimitPost.CheckState))
                Comm1.Parameters.AddWithValue("?", CStr(ChkPayAfterReceive.CheckState))
                Comm1.Parameters.AddWithValue("?", AfterReceivePrice.Text)
                ' 付款方式 is inverted like 内件属性: a checked ChkPayBySender stores 0, otherwise 1.
                Comm1.Parameters.AddWithValue("?", IIf(ChkPayBySender.Checked = True, 0, 1))
                ' A blank remark is stored as "无", so this path never leaves the remark column
                ' empty.
                Comm1.Parameters.AddWithValue("?", IIf(Trim(Remark.Text) = "", "无", Trim(Remark.Text)))
                Comm1.Parameters.AddWithValue("?", Trim(KDNumber.Text))
                Comm1.Parameters.AddWithValue("?", If(KDCompany, ""))
                Comm1.ExecuteNonQuery()
                MsgBox("快递单更新完毕!")
            Else
                DataReader1.Close()
                '保存快递单
                strSQL = "Insert Into ListOfKD (" & _
                                                 "快递单号,快递公司,年,月,日,时," & _
                                                 "寄件人姓名,始发地,单位名称_寄件人,寄件地址,联系电话1_寄件人,联系电话2_寄件人," & _
                                                 "收件人姓名,目的地,单位名称_收件人,收件地址,联系电话1_收件人,联系电话2_收件人," & _
                                                 "内件属性,内件品名,内件数量,加急,保价,保价金额,禁寄品," & _
                                                 "代收货款,代收金额,付款方式,备注" & _
                                     ") Values (" & _
                                                 "?, ?, ?, ?, ?, ?, " & _
                                                 "?, ?, ?, ?, ?, ?, " & _
                                                 "?, ?, ?, ?, ?, ?, " & _
                                                 "?, ?, ?, ?, ?, ?, ?, " & _
                                                 "?, ?, ?, ?" & _
                                                 ")"


                ' There are twenty-nine values, in the same order as the column list above. The
                ' waybill number is stored trimmed, as the lookups match it.
                Comm1 = New OleDbCommand(strSQL, conn)
                ' Apart from the number coming first, the values follow the same order and
                ' conversions as the update above.
                Comm1.Parameters.AddWithValue("?", Trim(KDNumber.Text))
                Comm1.Parameters.AddWithValue("?", If(GetKDCrop(), ""))
                Comm1.Parameters.AddWithValue("?", SendTime0.Text)
                Comm1.Parameters.AddWithValue("?", SendTime1.Text)
                Comm1.Parameters.AddWithValue("?", SendTime2.Text)
                Comm1.Parameters.AddWithValue("?", SendTime3.Text)
                Comm1.Parameters.AddWithValue("?", FromName.Text)
                Comm1.Parameters.AddWithValue("?", FromCity.Text)
                Comm1.Parameters.AddWithValue("?", Me.FromCompany.Text)
                Comm1.Parameters.AddWithValue("?", fromAddrS)
                Comm1.Parameters.AddWithValue("?", FromCall0.Text)
                Comm1.Parameters.AddWithValue("?", FromCall1.Text)
                Comm1.Parameters.AddWithValue("?", ToName.Text)
                Comm1.Parameters.AddWithValue("?", ToCity.Text)
                Comm1.Parameters.AddWithValue("?", ToCompany.Text)
                Comm1.Parameters.AddWithValue("?", toaddrS)
                Comm1.Parameters.AddWithValue("?", ToCall0.Text)
                Comm1.Parameters.AddWithValue("?", ToCall1.Text)
                ' 内件属性 here is the same 0 or 1 integer that the search handler reads with GetInt32
                ' at ordinal 18.
                Comm1.Parameters.AddWithValue("?", IIf(ChkIsFile.Checked = True, 0, 1))
                Comm1.Parameters.AddWithValue("?", ProductNameInKD.Text)
                Comm1.Parameters.AddWithValue("?", ProductNumber.Text)
                Comm1.Parameters.AddWithValue("?", CStr(ChkIsExpress.CheckState))
                Comm1.Parameters.AddWithValue("?", CStr(ChkKeepPrice.CheckState))
                Comm1.Parameters.AddWithValue("?", AssertValue.Text)
                Comm1.Parameters.AddWithValue("?", CStr(ChkNotLimitPost.CheckState))
                Comm1.Parameters.AddWithValue("?", CStr(ChkPayAfterReceive.CheckState))
                Comm1.Parameters.AddWithValue("?", AfterReceivePrice.Text)
                ' 付款方式 is the integer that the search handler reads at ordinal 27.
                Comm1.Parameters.AddWithValue("?", IIf(ChkPayBySender.Checked = True, 0, 1))
                ' The "无" default keeps the last column filled with text, which the search handler
                ' reads with GetString.
                Comm1.Parameters.AddWithValue("?", IIf(Trim(Remark.Text) = "", "无", Trim(Remark.Text)))
                Comm1.ExecuteNonQuery()
                MsgBox("快递单保存完毕!")
            End If

            ' Both branches have already closed the reader. Closing the connection ends this
            ' handler's use of the database.
            DataReader1.Close()
            conn.Close()

        End If
    End Sub


#End Region

End Class
