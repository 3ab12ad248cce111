Public Class programBarShow
    Private Sub programBarShow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '将Label1的父控件嵌套过来
        Label1.Parent = lblProgress
        ' Transparent only paints the parent's background, which is why Label1 is re-parented onto
        ' the bar, which lies over tmp_lab: the part of the text over the bar is Label1's, the rest
        ' is the same text that tmp_lab shows at the same place below it.
        Label1.BackColor = Color.Transparent
        AddHandler Label1.TextChanged, Sub() tmp_lab.Text = Label1.Text
        '将Label1放置到最前面
        Label1.BringToFront()
        ' Coordinates are now relative to the bar, which starts where tmp_lab does.
        Label1.Location = New Point(0, 0)
    End Sub

    Public Function 进度条简单版(ByVal msg As String, ByVal max As Integer, ByVal value As Integer)
        Application.DoEvents()

        Static nFactor, OldCaption
        nFactor = tmp_lab.Width
        OldCaption = Me.Text
        Me.Text = " "
        If Me.Visible = False Then
            '防止进度条窗口未显示造成死锁
            Me.Show()
        End If
        ' Bar width is the track width scaled by value/max, e.g. 718 / 100 * 50 = 359; max must be
        ' non-zero.
        lblProgress.Width = nFactor / max * value
        lblProgress.Visible = True
        Label1.Text = Format(value / max * 100, "0") + "%  " + msg
        Me.Text = "进度:  " + Format(value / max * 100, "0") + "%  " + msg
        Me.Refresh()
        WordAddIn.Support.GlobalState.WordApplication.StatusBar = "进度:  " + Format(value / max * 100, "0") + "% ..."
        ' Hides only on an exact match, so a value that skips past max leaves the window shown.
        If value = max Then
            Me.Hide()
            Exit Function
        End If
    End Function

    '--------------------------------------------------------------
    ' Description     : Updates the text and width of the progress bar.
    '--------------------------------------------------------------
    Public Function 进度条(ByVal msg As String, ByVal max As Integer, ByVal value As Integer, Optional ByVal sofarmax As Double = 0, Optional ByVal stepNo As Double = 1, Optional ByVal times As Double = 1)
        Application.DoEvents()

        Static nFactor, OldCaption
        nFactor = tmp_lab.Width
        OldCaption = Me.Text
        Me.Text = " "
        If Me.Visible = False Then
            '防止进度条窗口未显示造成死锁
            Me.Show()
        End If
        ' Stage stepNo of times stages, plus the sofarmax stages already done, e.g. times=4,
        ' sofarmax=1, stepNo=1, value=50, max=100: 718 * (0.125 + 0.25) = 269.
        lblProgress.Width = nFactor * (value * stepNo / max / times + sofarmax / times)
        lblProgress.BackColor = Color.FromArgb(176, 255, 98)
        lblProgress.Visible = True
        ' Only the text after the last backslash is shown; a message without one is shown whole.
        Label1.Text = Format(((value * stepNo / max / times) + (sofarmax) / times) * 100, "0") + "%  " + Microsoft.VisualBasic.Right(msg, Len(msg) - InStrRev(msg, "\"))
        Me.Text = "进度:  " + Format(((value * stepNo / max / times) + (sofarmax) / times) * 100, "0") + "%  " + msg
        Me.Refresh()
        ' Counts finished stages as stepNo - 1 and ignores sofarmax, so this can differ from the
        ' window's figure.
        WordAddIn.Support.GlobalState.WordApplication.StatusBar = "进度:  " + Format(((value / max / times) + ((stepNo - 1) / times)) * 100, "0") + "% ..."
        If value = max And (sofarmax + stepNo = times) Then
            Me.Hide()
            Exit Function
        End If
    End Function
End Class
