Imports WordAddIn.Support

''' <summary>
''' The modeless prompt 选项顺序不规范检测 shows at each hit: "next" goes on to the next hit, "stop" ends
''' the check. The caller waits while GlobalState.WaitingForChoice is True and stops when
''' GlobalState.ContinueCheck is 0; closing the window counts as stop.
''' </summary>
Public Class 查找替换选择
    Inherits System.Windows.Forms.Form
    Friend WithEvents 下一个 As New Button With {.Text = "下一个", .Location = New Point(12, 12), .Size = New Size(90, 28)}
    Friend WithEvents 停止 As New Button With {.Text = "停止", .Location = New Point(112, 12), .Size = New Size(90, 28)}

    Public Sub New()
        Text = "选项次序检查"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ClientSize = New Size(214, 52)
        TopMost = True
        Controls.Add(下一个)
        Controls.Add(停止)
    End Sub

    Private Sub OnNext(sender As Object, e As EventArgs) Handles 下一个.Click
        GlobalState.ContinueCheck = 1
        GlobalState.WaitingForChoice = False
    End Sub

    Private Sub OnStop(sender As Object, e As EventArgs) Handles 停止.Click
        Hide()
        GlobalState.ContinueCheck = 0
        GlobalState.WaitingForChoice = False
    End Sub

    Private Sub OnPromptClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If GlobalState.WaitingForChoice Then
            GlobalState.ContinueCheck = 0
            GlobalState.WaitingForChoice = False
        End If
    End Sub
End Class
