Public Class Mytest

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' An empty box makes SetText throw, so nothing is copied then.
        Clipboard.SetText(TextBox1.Text)
    End Sub

End Class
