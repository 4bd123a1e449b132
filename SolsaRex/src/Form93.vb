''' <summary>
''' Keeps the embedded browser sized to the form's current dimensions.
''' </summary>
Public Class Form93

    Private Sub Form93_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        WebBrowser1.Width = Me.Width - 32
        WebBrowser1.Height = Me.Height - 51
    End Sub

End Class
