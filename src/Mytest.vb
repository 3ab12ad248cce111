Public Class Mytest

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' SetText refuses empty text: an empty box copies nothing.
        If TextBox1.Text <> "" Then Clipboard.SetText(TextBox1.Text)
    End Sub

End Class
