Imports Word实用工具箱
Imports Word = Microsoft.Office.Interop.Word

' Question and paragraph commands (B-type options, pasting without blank lines, paragraph spacing)
' tried on input made for each edge case.
Public Class QuestionAndParagraphInputTests
    <Fact>
    Public Sub BTypeOptionsGoOnlyToStemsOfTheirGroup()
        ' A.甲 is shared; 答案：A takes nothing, the heading ends the group, 3.丙题's own A.丙 stays.
        Dim doc = Host.OpenDocument("A.甲", "1.甲题", "答案：A", "二、判断题", "2.乙题", "3.丙题", "A.丙", "4.丁题")
        Host.Click("B型题转A型题")
        Assert.Equal(Join({"1.甲题", "A.甲", "答案：A", "二、判断题", "2.乙题", "3.丙题", "A.丙", "4.丁题", ""}, vbCr), doc.Content.Text)
    End Sub

    <Fact>
    Public Sub PasteWithoutBlankLinesTakesWindowsLineEnds()
        Dim doc = Host.OpenDocument("x")
        doc.Range(1, 1).Select()
        Clipboard.SetText("a b" & vbCrLf & "  " & vbCrLf & vbCrLf & "c")
        WordToolkit.登录状态 = False
        Host.Click("无格式粘贴及删除空行")
        Assert.Equal("x" & vbCr, doc.Content.Text)
        WordToolkit.登录状态 = True
        Host.Click("无格式粘贴及删除空行")
        Assert.Equal("xa b" & vbCr & "c" & vbCr, doc.Content.Text)
        Clipboard.SetText(" " & vbCrLf & vbCrLf)
        Host.Click("无格式粘贴及删除空行")
        Assert.Equal("xa b" & vbCr & "c" & vbCr, doc.Content.Text)
    End Sub

    <Fact>
    Public Sub PasteIntoBlankParagraphLeavesNoBlankAtItsEdges()
        Dim doc = Host.OpenDocument("a", "", "b")
        doc.Range(2, 2).Select()
        Clipboard.SetText(vbLf & "x" & vbLf)
        Host.Click("无空行粘贴")
        Assert.Equal("a" & vbCr & "x" & vbCr & "b" & vbCr, doc.Content.Text)
    End Sub

    <Fact>
    Public Sub ParagraphSpacingDownStopsAtZero()
        Dim doc = Host.OpenDocument("a")
        doc.Range(0, 0).Select()
        Host.Click("段落间距减小")
        Assert.Equal(0.0!, doc.Paragraphs(1).Format.LineUnitBefore)
        Assert.Equal(0.0!, doc.Paragraphs(1).Format.LineUnitAfter)
    End Sub
End Class
