''' <summary>
''' Both the link label and the picture box open a fixed web address through the shell's default
''' "open" action, and the button only closes the form. The form's window handle is passed as the
''' owner window.
''' </summary>
Public Class Form99
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        shellexecute(Me.Handle.ToInt32, "open", "http://www.pelnotra.example/soft", "", "", SW_SHOW)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        shellexecute(Me.Handle.ToInt32, "open", "http://www.pelnotra.example", "", "", SW_SHOW)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
