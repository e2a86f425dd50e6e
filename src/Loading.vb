''' <summary>
''' Clicking Button1 on this form opens the Updates window.
''' </summary>
Public Class Loading
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Show is modeless, so this form stays usable meanwhile.
        Updates.Show()
    End Sub
End Class
