' Lists the recipient address records from the RecipientsAddr table of the Jet database under
' AppPath in a grid, and lets the user delete one or copy one into Form7's recipient fields. Each
' handler opens its own connection and closes it before returning. The delete and select handlers
' identify a record by the text in the grid row's first cell and match it against the 编号 column.
' Selecting splits the stored address through the form-level pathAddr helper, which is released
' when the form closes.
Imports System.Data.OleDb

Public Class Form92
    Dim pathAddr As New ClsAddrHandle

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Form92_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        pathAddr = Nothing
    End Sub

    Private Sub Form92_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objConn As OleDbConnection
        Dim strConn, strCmdText As String
        Dim objCmd As OleDbCommand
        Dim objDR As OleDbDataReader

        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        objConn = New OleDbConnection(strConn)
        objConn.Open()
        strCmdText = "SELECT * FROM RecipientsAddr"
        objCmd = New OleDbCommand(strCmdText, objConn)
        objDR = objCmd.ExecuteReader()

        Do While objDR.Read
            ' Each of the first seven columns is read as text; a null value gives "".
            Me.DataGrid1.Rows.Add(objDR(0).ToString, objDR(1).ToString, objDR(2).ToString, objDR(3).ToString, objDR(4).ToString, objDR(5).ToString, objDR(6).ToString)
        Loop
        objDR.Close()
        objConn.Close()
        ' Deletion is blocked only when Form7's fast-print flag is 1 and the saved
        ' NormalKDmodeInProcess setting is "1".
        If Form7.fgFastKDPrint = 1 AndAlso GetSetting(AppExeName, "Setting", "NormalKDmodeInProcess", "") = "1" Then
            Button2.Enabled = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The last grid row is not counted as a record. For example, three records plus that row
        ' give Count 4 and rowCount 3, so only indices 0 to 2 pass the check below.
        Dim rowCount As Integer = DataGrid1.Rows.Count - 1

        If rowCount = 0 Then
            MsgBox("没有可供删除的收件人！")
            Exit Sub
        End If

        If DataGrid1.CurrentRow Is Nothing OrElse DataGrid1.CurrentRow.Index > rowCount - 1 Then
            MsgBox("没有选中要删除的收件人!")
            Exit Sub
        End If

        ' 禁用 Button2 
        Me.Button2.Enabled = False

        ' 连接到数据库
        Dim strConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        Dim objConn As OleDbConnection = New OleDbConnection(strConn)
        objConn.Open()

        Dim strCmdText As String = "DELETE FROM RecipientsAddr WHERE 编号=?"
        Dim objCmd As OleDbCommand = New OleDbCommand(strCmdText, objConn)
        ' OleDb binds "?" placeholders by position, so the parameter name has no effect on
        ' matching.
        objCmd.Parameters.AddWithValue("编号", DataGrid1.CurrentRow.Cells(0).Value.ToString)
        objCmd.ExecuteNonQuery()

        objConn.Close()

        ' The grid row is removed only after the database delete has run, so the grid and the
        ' table stay in step.
        DataGrid1.Rows.Remove(DataGrid1.CurrentRow)
        DataGrid1.Refresh()
        ' 恢复按钮
        Me.Button2.Enabled = True

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rowCount As Integer = DataGrid1.Rows.Count - 1

        If rowCount = 0 Then
            MsgBox("没有可供选择的收件人！", 0, "提示")
            Exit Sub
        End If

        If DataGrid1.CurrentRow Is Nothing OrElse DataGrid1.CurrentRow.Index > rowCount - 1 Then
            MsgBox("没有选中收件人!")
            Exit Sub
        End If

        ' 连接到数据库 
        Dim strConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        Dim objConn As OleDbConnection = New OleDbConnection(strConn)
        objConn.Open()

        ' 检索
        Dim strCmdText As String = "Select * FROM RecipientsAddr WHERE 编号=?"
        Dim objCmd As OleDbCommand = New OleDbCommand(strCmdText, objConn)
        objCmd.Parameters.AddWithValue("编号", DataGrid1.CurrentRow.Cells(0).Value.ToString)
        Dim objDR As OleDbDataReader = objCmd.ExecuteReader()


        ' 填入收件人信息
        Do While objDR.Read
            ' If no stored record matches the key, the loop body never runs and Form7 is left
            ' unchanged, but this form still closes.
            With Form7
                .fgAutoComplete = 0
                .ToName.Text = objDR(1).ToString 'Name
                .ToCity.Text = objDR(2).ToString 'City
                .ToCompany.Text = objDR(3).ToString '单位
                ' The full address must be stored before the mode is set and the parts are read
                ' back. The mode follows Form7's layout: four parts when both extra address boxes
                ' are visible, otherwise two.
                pathAddr.SetFullAddr(objDR(4).ToString) 'Address
                If .ToAddr2.Visible And .ToAddr3.Visible Then
                    pathAddr.SetAddrMode(1) 'I.e., provide 4 addr textbox ..
                    .ToAddr0.Text = pathAddr.GetAddr0
                    .ToAddr2.Text = pathAddr.GetAddr2
                    .ToAddr3.Text = pathAddr.GetAddr3
                    .ToAddr1.Text = pathAddr.GetAddr1
                Else
                    pathAddr.SetAddrMode(0) 'I.e., provide only 2 addr textbox ..
                    .ToAddr0.Text = pathAddr.GetAddr0
                    .ToAddr1.Text = pathAddr.GetAddr1
                End If
                .ToCall0.Text = objDR(5).ToString '电话1
                .ToCall1.Text = objDR(6).ToString '电话2 
            End With
        Loop

        ' Close 
        objDR.Close()
        objConn.Close()

        ' The form closes after a successful selection so that control returns to Form7 with its
        ' fields filled.
        Me.Close()

    End Sub
End Class
