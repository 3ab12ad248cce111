Imports System.Drawing
Imports Word实用工具箱

' The find dialogs and the exam comparison, picture deletion and chapter title dialogs, each opened as
' the ribbon opens it.
Public Class RibbonDialogTests
    ' ---- 批量查找替换 (Group8's launcher) ----

    <Fact>
    Public Sub BatchFindReplace_PickedAndDroppedFilesMoveUpWithoutDuplicates()
        Dim dir = Host.NewFolder()
        Dim files = {"a.docx", "b.docx", "c.docx"}.Select(Function(n) IO.Path.Combine(dir, n)).ToArray()
        Dim f = Opened(Of 批量查找替换)("Group8")
        ' Answers the open-file dialog: it types the path into the dialog's last ComboBox and
        ' presses the button whose text, with the & mnemonic removed, is "Open".
        Dim pick = Sub(p As String) Dialogs.Run(Sub() f.选择按钮.PerformClick(), Sub(d)
                                                                               ControlsOf(d).Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = p
                                                                               ControlsOf(d).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                                                           End Sub)
        For Each p In files
            ' The picked and dropped files must exist.
            IO.File.WriteAllText(p, "x" & vbLf)
        Next
        pick(files(0))
        DropFiles(f, "文件列表_DragDrop", f.文件列表, files(1))
        pick(files(2))
        f.文件列表.SelectedIndex = 2
        ' Moving the third entry up gives a, c, b. There are still three entries, so picking and
        ' dropping added no duplicates.
        f.上移.PerformClick()
        Assert.Equal({"a.docx", "c.docx", "b.docx"}, f.文件列表.Items.Cast(Of String)().ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub BatchFindReplace_WithoutAListSaysTheCheckFileIsMissing()
        Dim f = Opened(Of 批量查找替换)("Group8")
        ' Logged in for the run only. Finally restores the logged-out state so the next test
        ' starts as the others expect.
        WordToolkit.登录状态 = True
        Try
            ' With no list loaded, starting reports that the check file is missing.
            Assert.Contains(Dialogs.Run(Sub() f.开始执行.PerformClick()), Function(s) s.Contains("未发现检查文件！"))
        Finally
            WordToolkit.登录状态 = False
            f.Close()
        End Try
    End Sub

    ' ---- strongFind (查找替换) ----

    <Fact>
    Public Sub StrongFind_NetFindAllEndsCleanlyAndEnhancedIsUntickedWithoutLicence()
        WordToolkit.登录状态 = False
        Host.OpenDocument("a1 b22")
        Dim f = Opened(Of strongFind)("查找替换")
        ' Logged out, ticking 加强版 shows exactly one dialog and is undone.
        Assert.Single(Dialogs.Run(Sub() f.加强版.Checked = True))
        Assert.False(f.加强版.Checked)
        WordToolkit.登录状态 = True
        Try
            ' In "a1 b22", \d+ matches "1" at 1 and "22" at 4–6. The label reports 2 matches, the
            ' first being 1, and the selection spans from 1 to 6.
            f.TextBox3.Text = "\d+"
            f.Button4.PerformClick()
        Finally
            WordToolkit.登录状态 = False
            f.Close()
        End Try
        Assert.Equal("搜索到2处匹配,第一处为1", f.Label6.Text)
        Assert.Equal({1, 6}, {Host.Session.Application.Selection.Start, Host.Session.Application.Selection.End})
    End Sub

    ' ---- the other dialogs ----

    <Fact>
    Public Sub ExamCompare_SaysWhichPaperIsMissing()
        Dim paper = Host.OpenDocument("1. 甲题").FullName
        Dim f = Opened(Of 试卷重复题目对比)("两个试卷重复题目检查")
        ' Only the second box is filled, so the first paper is reported missing.
        f.ComboBox2.Text = paper
        Assert.Contains(Dialogs.Run(Sub() f.开始比较.PerformClick()), Function(s) s.Contains("未找到试卷一"))
        f.ComboBox1.Text = paper
        ' A path in a fresh folder that names no file, so the second paper is reported missing.
        f.ComboBox2.Text = IO.Path.Combine(Host.NewFolder(), "none.docx")
        Assert.Contains(Dialogs.Run(Sub() f.开始比较.PerformClick()), Function(s) s.Contains("未找到试卷二"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ImageDelete_AsksForTheValueWhenItsBoxIsEmpty()
        Dim doc = Host.OpenDocument("text")
        Dim pic = IO.Path.Combine(doc.Path, "p.png")
        Using b As New Bitmap(20, 20)
            b.Save(pic, Imaging.ImageFormat.Png)
        End Using
        doc.InlineShapes.AddPicture(pic, Range:=doc.Range(0, 0))
        Dim f = Opened(Of Word文档图片删除)("删除小图片")
        ' With the value box empty, the button asks for the value and the picture is kept (467).
        Dim shown = Dialogs.Run(Sub() f.Button1.PerformClick())
        f.Close()
        Assert.Contains(shown, Function(s) s.Contains("请输入限定值"))
        Assert.Equal(1, doc.InlineShapes.Count)
    End Sub

    <Fact>
    Public Sub ChapterTitles_UnlinkTheFieldsOfTheStyledParagraphsOnlyWhenTicked()
        Dim doc = Host.OpenDocument("#1 Intro ", "plain ")
        ' The field at 16, at the end of "plain ", is added before the one at 9. Adding at 9 first
        ' would move the text that 16 points to.
        doc.Fields.Add(doc.Range(16, 16), , "SEQ b")
        doc.Fields.Add(doc.Range(9, 9), , "SEQ a")
        WordToolkit.登录状态 = True
        Try
            Dim f = Opened(Of 章节标题批量设置)("自动设置章节标题")
            ' Unticked, the run leaves both fields in place.
            f.处理域.Checked = False
            f.确定.PerformClick()
            Assert.Equal(2, doc.Fields.Count)
            ' A second run with the form's defaults unlinks fields.
            Opened(Of 章节标题批量设置)("自动设置章节标题").确定.PerformClick()
        Finally
            WordToolkit.登录状态 = False
        End Try
        ' The SEQ field of the styled paragraph became the plain text "1". The field in "plain "
        ' remains (487).
        Assert.Equal("#1 Intro 1" & vbCr, doc.Paragraphs(1).Range.Text)
        Assert.Equal("#9416", doc.Paragraphs(1).Range.Style)
        Assert.Equal(1, doc.Fields.Count)
    End Sub
End Class
