''' <summary>
''' Shows the remote update text file in the embedded browser when the form loads.
''' </summary>
Public Class Updates
    Private Sub Updates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate("http://updates.example/update.txt")
    End Sub
End Class
