' Lists sender records from the SendAddr table of the Access file under AppPath and lets the user
' delete one, mark one as the default sender, clear the default, or copy one into the sender
' fields of Form7. The default sender's key is kept in the DefaultSender setting and shown as the
' single row of DataGrid2, with "0" meaning no default. Each handler opens and closes its own
' connection to the same file. Both grids use the table's seven columns in order, and column 0
' holds the key 编号, which the delete, default and select actions match on.
Imports System.Data.OleDb

Public Class Form91
    ''' <summary>
    ''' Splits the full address text of a record into the address fields Button1 fills on Form7; the
    ''' reference is dropped when the form closes.
    ''' </summary>
    Dim pathAddr As New ClsAddrHandle

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Form91_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        pathAddr = Nothing
    End Sub

    '加载发件人信息
    Private Sub Form91_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim defsender As String
        Dim strConn As String ' 连接字符串
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        Dim objConn As New OleDb.OleDbConnection(strConn)    ' 创建数据库连接对象
        objConn.Open()                                       ' 打开数据库连接

        Dim strSQL As String         ' SQL 语句
        Dim objCmd As OleDbCommand   ' 创建 OleDbCommand 对象 
        Dim objReader As OleDbDataReader  ' 创建 OleDbDataReader
        strSQL = "SELECT * FROM SendAddr"
        objCmd = New OleDbCommand(strSQL, objConn)  ' 初始化 OleDbCommand 对象引用
        objReader = objCmd.ExecuteReader()

        Do While objReader.Read()
            ' All seven columns are shown as text; a null value shows as "".
            DataGrid1.Rows.Add(New Object() {objReader(0).ToString, objReader(1).ToString, objReader(2).ToString, objReader(3).ToString, objReader(4).ToString, objReader(5).ToString, objReader(6).ToString})
        Loop

        ' If nothing was saved, "0" is used, which is also what Button5 writes, so DataGrid2 gets
        ' a row only when a record's 编号 matches the stored value.
        defsender = GetSetting(AppExeName, "Setting", "DefaultSender", "0")
        strSQL = "SELECT * FROM SendAddr WHERE 编号=?"
        objCmd = New OleDbCommand(strSQL, objConn)  ' 初始化 OleDbCommand 对象引用
        objCmd.Parameters.AddWithValue("@编号", defsender)
        objReader = objCmd.ExecuteReader()
        Do While objReader.Read()
            DataGrid2.Rows.Add(New Object() {objReader(0).ToString, objReader(1).ToString, objReader(2).ToString, objReader(3).ToString, objReader(4).ToString, objReader(5).ToString, objReader(6).ToString})
        Loop

        objReader.Close()
        objConn.Close()

        '一键式单件离线快递填单模式
        If Form7.fgFastKDPrint = 1 Then
            If GetSetting(AppExeName, "Setting", "NormalKDmodeInProcess", "") = "1" Then
                Button2.Enabled = False
                Button4.Enabled = False
                Button5.Enabled = False
            End If
        End If

    End Sub

    '删除发件人记录
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim strConn As String ' 连接字符串
        Dim objConn As OleDbConnection ' 创建数据库连接对象
        Dim strSQL As String         ' SQL 语句
        Dim objCmd As OleDbCommand   ' 创建 OleDbCommand 对象
        Dim rowCounts As Integer   ' 发件人记录条数
        ' The grid's last row is not counted as a record: with 3 records shown, Rows.Count is 4
        ' and rowCounts is 3, so a grid holding only that last row gives 0 and the handler stops.
        rowCounts = DataGrid1.Rows.Count - 1
        If rowCounts = 0 Then
            MsgBox("没有可供删除的发件人！")
            Exit Sub
        End If

        ' Valid record rows have indexes 0 to rowCounts - 1; with rowCounts 3, a current row at
        ' index 3 is the uncounted last row and is rejected.
        If DataGrid1.CurrentRow Is Nothing OrElse DataGrid1.CurrentRow.Index > (rowCounts - 1) Then
            MsgBox("没有选中要删除的发件人！")
            Exit Sub
        End If

        ' The button stays disabled while the delete runs and is enabled again only after the grid
        ' is updated.
        Button2.Enabled = False
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        objConn = New OleDb.OleDbConnection(strConn)
        objConn.Open()

        strSQL = "DELETE FROM SendAddr WHERE 编号=?"
        objCmd = New OleDbCommand(strSQL, objConn)  ' 初始化 OleDbCommand 对象引用
        objCmd.Parameters.AddWithValue("@编号", DataGrid1.CurrentRow.Cells(0).Value.ToString)
        objCmd.ExecuteNonQuery()
        objConn.Close()
        ' The grid row is removed only after ExecuteNonQuery returns, so an exception from the
        ' database leaves the grid unchanged.
        DataGrid1.Rows.Remove(DataGrid1.CurrentRow)
        DataGrid1.Refresh()
        Button2.Enabled = True
    End Sub

    '设为默认发件人
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim rowCounts As Integer   ' 发件人记录条数
        rowCounts = DataGrid1.Rows.Count - 1
        If rowCounts = 0 Then
            MsgBox("没有可供选择的发件人！")
            Exit Sub
        End If
        If DataGrid1.CurrentRow Is Nothing OrElse DataGrid1.CurrentRow.Index > (rowCounts - 1) Then
            MsgBox("没有选中要设定的发件人!")
            Exit Sub
        End If

        ' DataGrid2 holds at most one real row; if it already has one, the user must clear the
        ' default with Button5 before choosing another.
        rowCounts = DataGrid2.RowCount - 1
        If rowCounts = 0 Then
            '设定默认发件人
            SaveSetting(AppExeName, "Setting", "DefaultSender", DataGrid1.CurrentRow.Cells(0).Value.ToString)
            DataGrid2.Rows.Add(New Object() {DataGrid1.CurrentRow.Cells(0).Value.ToString, DataGrid1.CurrentRow.Cells(1).Value.ToString, _
                DataGrid1.CurrentRow.Cells(2).Value.ToString, DataGrid1.CurrentRow.Cells(3).Value.ToString, DataGrid1.CurrentRow.Cells(4).Value.ToString, _
                DataGrid1.CurrentRow.Cells(5).Value.ToString, DataGrid1.CurrentRow.Cells(6).Value.ToString})
        Else
            MsgBox("您已经设定了默认的发件人！")
        End If
    End Sub

    '取消默认发件人
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim rowCounts As Integer   ' 发件人记录条数
        rowCounts = DataGrid2.Rows.Count - 1
        If rowCounts = 0 Then
            MsgBox("还没有设定默认的发件人！")
            Exit Sub
        Else
            '取消默认发件人
            SaveSetting(AppExeName, "Setting", "DefaultSender", "0")
            DataGrid2.Rows.Clear()
            Exit Sub
        End If
    End Sub

    '选取要寄件的发件人，自动填入发件人信息
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strConn As String ' 连接字符串
        Dim objConn As OleDbConnection ' 创建数据库连接对象
        Dim strSQL As String         ' SQL 语句
        Dim objCmd As OleDbCommand   ' 创建 OleDbCommand 对象
        Dim objReader As OleDbDataReader  ' 创建 OleDbDataReader
        Dim rowCounts As Integer   ' 发件人记录条数
        rowCounts = DataGrid1.Rows.Count - 1
        If rowCounts = 0 Then
            MsgBox("没有可供选择的发件人！", , "提示")
            Exit Sub
        End If

        If DataGrid1.CurrentRow Is Nothing OrElse DataGrid1.CurrentRow.Index > (rowCounts - 1) Then
            MsgBox("没有选中发件人!")
            Exit Sub
        End If

        '检索数据库发件人信息
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        objConn = New OleDb.OleDbConnection(strConn)
        objConn.Open()

        ' The record is read again from the database by its key instead of being taken from the
        ' grid cells.
        strSQL = "Select * FROM SendAddr WHERE 编号=?"

        objCmd = New OleDbCommand(strSQL, objConn)  ' 初始化 OleDbCommand 对象引用
        objCmd.Parameters.AddWithValue("@编号", DataGrid1.CurrentRow.Cells(0).Value.ToString)
        objReader = objCmd.ExecuteReader()
        Do While objReader.Read()
            With Form7
                .fgAutoComplete = 0
                .FromName.Text = objReader(1).ToString
                .FromCity.Text = objReader(2).ToString
                .FromCompany.Text = objReader(3).ToString

                ' Column 4 holds the whole address; mode 1 splits it into four parts when
                ' FromAddr2 and FromAddr3 are visible, otherwise mode 0 gives two parts.
                pathAddr.SetFullAddr(objReader(4).ToString)

                If .FromAddr2.Visible And .FromAddr3.Visible Then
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
                ' Columns 5 and 6 go to the two phone fields.
                .FromCall0.Text = objReader(5).ToString
                .FromCall1.Text = objReader(6).ToString
            End With
        Loop
        objReader.Close()
        objConn.Close()

        '一键式单件离线快递填单模式
        If Form7.fgFastKDPrint = 0 OrElse (Form7.fgFastKDPrint = 1 AndAlso GetSetting(AppExeName, "Setting", "NormalKDmodeInProcess", "") = "0") Then
            SaveSetting(AppExeName, "Setting", "CurrSender", DataGrid1.CurrentRow.Cells(0).Value.ToString)
        End If

        ' The form closes only after a sender was found and copied; the early exits above keep it
        ' open.
        Me.Close()
    End Sub
End Class
