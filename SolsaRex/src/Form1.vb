''' <summary>
''' Start window: the first button hides it and opens Form7 modally, and the second ends the
''' program.
''' </summary>
Public Class Form1
    '试用:未注册状态下进入主窗口,每张快递单都打印未注册提示.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
        Form7.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub
End Class
