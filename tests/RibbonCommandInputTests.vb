Imports Word实用工具箱

' Ribbon commands tried as a new user would (no table of contents, the caret outside a table, a
' selection or none, repeated options), each through its ribbon click in the host session.
Public Class RibbonCommandInputTests
    <Fact>
    Public Sub TocLevelOneBoldWithoutTocAsksForOne()
        ' With no TOC field in the document, the command shows exactly one message asking for one.
        Dim d = Host.OpenDocument("a")
        d.Range(0, 0).Select()
        Assert.Contains("请先插入目录", Click("一级目录加粗").Single())
    End Sub

    <Fact>
    Public Sub ThousandsSeparatorsInSelectionThenWholeDocument()
        Dim d = Host.OpenDocument("1234567", "123456", "9876")
        WordToolkit.登录状态 = True
        ' "1234567" and its mark take 0 to 7, so 8 to 14 is exactly "123456". Only it gets a
        ' separator.
        d.Range(8, 14).Select()
        Click("Button5")
        Assert.Equal("1234567" & vbCr & "123,456" & vbCr & "9876" & vbCr, d.Content.Text)
        ' With an empty selection the whole document is processed, so the 4-digit 9876 becomes
        ' 9,876 too.
        d.Range(0, 0).Select()
        Click("Button5")
        Assert.Equal("1,234,567" & vbCr & "123,456" & vbCr & "9,876" & vbCr, d.Content.Text)
    End Sub

    <Fact>
    Public Sub TransposeWithCaretOutsideTableSaysSoAndLeavesDocument()
        ' The "|a|b|" line opens as a one-row table, so the caret at 0 lies outside it.
        Dim d = Host.OpenDocument("x", "|a|b|")
        Dim before = d.Content.Text
        d.Range(0, 0).Select()
        ' The command shows one message that mentions the table, and leaves the text and the table
        ' as they were.
        Assert.Contains("表格", Click("表格行列转置").Single())
        Assert.Equal(before, d.Content.Text)
        Assert.Equal(1, d.Tables.Count)
    End Sub

    <Fact>
    Public Sub TwoOrMoreSpacesAfterOptionsBecomeTabs()
        ' Only the run of two spaces after 苹果 becomes a tab; the single space before C.梨 stays.
        Dim d = Host.OpenDocument("A.苹果  B.白菜 C.梨")
        Click("选项后空格变制表符")
        Assert.Equal("A.苹果" & vbTab & "B.白菜 C.梨" & vbCr, d.Content.Text)
    End Sub

    <Fact>
    Public Sub DuplicateOptionsCheckListsOnlyTheQuestionWithARepeatedOption()
        ' Options that differ within each question: the check reports that it found no repeat.
        Host.OpenDocument("1.题目一", "A.甲", "B.乙", "2.题目二", "A.丙", "B.丁")
        Assert.Contains("没有发现重复选项", Click("重复选项检查").Single())
        ' Question 2's options are joined by a tab, and B uses a full-width dot, yet both read 丙.
        ' The report lists only that question.
        Host.OpenDocument("1.题目一", "A.甲 B.乙", "2.题目二", "A.丙" & vbTab & "B．丙")
        Assert.Equal("Word: 2.题目二" & vbCrLf & " | OK", Click("重复选项检查").Single())
    End Sub
End Class
