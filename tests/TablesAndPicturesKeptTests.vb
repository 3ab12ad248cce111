Imports System.Drawing
Imports Word = Microsoft.Office.Interop.Word
Imports Word实用工具箱

' Tables, pictures, cells and page numbers kept through the jobs' saves, copies and deletes, and
' 文档分割 copying each page's tables and pictures.
Public Class TablesAndPicturesKeptTests
    ''' <summary>
    ''' Unlike the other test class's helper, this one returns the bare path of an 8×4 PNG, and the
    ''' callers build the "![](path)" line themselves.
    ''' </summary>
    Private Shared Function Picture() As String
        Dim path As String = IO.Path.Combine(Host.NewFolder(), "pic.png")
        Using b As New Bitmap(8, 4)
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    <Fact>
    Public Sub ARunOnATableAndAPictureSavesBoth()
        Dim pic = Picture()
        Dim doc = Host.OpenDocument("|a|b|", "![](" & pic & ")")
        ' 登录状态 is set only around the job and then reset, so later tests start with it False.
        WordToolkit.登录状态 = True
        Host.Click("全文三线表")
        WordToolkit.登录状态 = False
        doc.Save()
        ' After saving, the file reads back in the same line format OpenDocument wrote, so neither
        ' the table nor the picture was lost.
        Assert.Equal("|a|b|" & vbLf & "![](" & pic & ")" & vbLf, IO.File.ReadAllText(doc.FullName))
    End Sub

    <Fact>
    Public Sub BatchLocateWithoutAListKeepsTheReportTablesCells()
        ' The current directory is switched to the folder holding the empty 检查文件.doc, and it is
        ' restored in Finally even if the run throws.
        Dim dir = Host.NewFolder(), cwd = Environment.CurrentDirectory
        IO.File.WriteAllText(IO.Path.Combine(dir, "检查文件.doc"), "")
        Dim f = Opened(Of 批量查找替换)("Group8")
        Environment.CurrentDirectory = dir
        WordToolkit.登录状态 = True
        Try
            f.文件批量查找定位.Checked = True
            Dialogs.Run(Sub() f.开始执行.PerformClick())
        Finally
            WordToolkit.登录状态 = False
            Environment.CurrentDirectory = cwd
        End Try
        f.Close()
        ' The report is the last open document that has a table, with 40 cells, and its cell text
        ' ends with the vbCr cell mark.
        Dim table = Host.Session.Application.Documents.Last(Function(d) d.Tables.Count > 0).Tables(1)
        Assert.Equal(40, table.Range.Cells.Count)
        Assert.Equal("未查找到关键字" & vbCr, table.Cell(1, 2).Range.Text)
    End Sub

    <Fact>
    Public Sub DeletingPageNumbersRemovesTheArabicOnes()
        Dim doc = Host.OpenDocument("a")
        ' A cursor at position 0 gives the page-number job a place in the first section before the
        ' numbers are deleted again.
        doc.Range(0, 0).Select()
        WordToolkit.登录状态 = True
        Host.Click("阿拉伯格式页码")
        WordToolkit.登录状态 = False
        Host.Click("删除页码")
        Assert.Equal(0, doc.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers.Count)
    End Sub

    <Fact>
    Public Sub DocMergeKeepsAFilesTable()
        Dim dir = Host.NewFolder()
        IO.File.WriteAllText(IO.Path.Combine(dir, "a.docx"), "A1" & vbLf & "|x|y|" & vbLf)
        Dim form = Opened(Of 文档合并)("文档合并")
        ' The path must end in a separator because the list holds only the file name, a.docx.
        form.TXTPath.Text = dir & IO.Path.DirectorySeparatorChar
        form.ListBox1.Items.Add("a.docx")
        WordToolkit.登录状态 = True
        Dialogs.Run(Sub() form.开始合并.PerformClick())
        WordToolkit.登录状态 = False
        form.Close()
        Assert.Equal("y" & vbCr, Host.Session.Application.ActiveDocument.Tables(1).Cell(1, 2).Range.Text)
    End Sub

    <Fact>
    Public Sub DocSplitKeepsAPagesTableAndPicture()
        Dim pic = Picture()
        ' ChrW(12) starts a second page, so doc_1.docx, saved beside the document, must hold the
        ' first page's table and picture.
        Dim doc = Host.OpenDocument("|a|b|", "![](" & pic & ")", ChrW(12) & "two")
        Host.Click("文档分割")
        Assert.Equal("|a|b|" & vbLf & "![](" & pic & ")" & vbLf, IO.File.ReadAllText(IO.Path.Combine(doc.Path, "doc_1.docx")))
    End Sub
End Class
