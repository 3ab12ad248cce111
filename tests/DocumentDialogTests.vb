Imports System.Drawing
Imports Word = Microsoft.Office.Interop.Word
Imports Word实用工具箱

' The document dialogs, each opened as the ribbon opens it (New form, Show) on documents the
' test makes, then driven through its own controls.
Public Class DocumentDialogTests
    ''' <summary>
    ''' Find with True searches nested containers too, and Single throws when no control or more
    ''' than one control has the name, so a renamed or duplicated control fails the test here; the
    ''' cast throws if the control is of another type.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' The file is plain text under whatever extension is given, its lines joined by LF with a
    ''' closing LF: WriteDoc(dir, "a.docx", "A1", "A2") writes "A1\nA2\n"; a ChrW(12) inside a line
    ''' is what these tests count as a page break.
    ''' </summary>
    Private Shared Function WriteDoc(ByVal dir As String, ByVal name As String, ParamArray lines As String()) As String
        Dim path As String = IO.Path.Combine(dir, name)
        IO.File.WriteAllText(path, String.Join(vbLf, lines) & vbLf)
        Return path
    End Function

    ''' <summary>
    ''' A blank w by h bitmap saved as PNG; only its size matters, read back as a width below and
    ''' weighed against the area limit in the deletion test.
    ''' </summary>
    Private Shared Function WritePicture(ByVal dir As String, ByVal name As String, ByVal w As Integer, ByVal h As Integer) As String
        Dim path As String = IO.Path.Combine(dir, name)
        Using b As New Bitmap(w, h)
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    ''' <summary>
    ''' Assigning to the function name sets the result; Close runs after it so the reader lets go of
    ''' the file before the test ends.
    ''' </summary>
    Private Shared Function Pages(ByVal pdf As String) As Integer
        Dim r As New iTextSharp.text.pdf.PdfReader(pdf)
        Pages = r.NumberOfPages
        r.Close()
    End Function

    ' ---- Word转PDF ----

    <Fact>
    Public Sub WordToPdf_MergesTheListedDocumentsPaddingOddOnesToEvenPages()
        Dim dir = Host.NewFolder()
        Assert.NotNull(Host.Session)
        Dim form As New Word转PDF
        form.Show()
        ' a.docx holds one page and b.docx two, split by the form feed.
        form.ListView1.Items.Add(WriteDoc(dir, "a.docx", "one page"))
        form.ListView1.Items.Add(WriteDoc(dir, "b.docx", "page 1", ChrW(12) & "page 2"))
        ' A file path rather than a folder in 保存目录 gives a single merged PDF.
        form.保存目录.Text = IO.Path.Combine(dir, "all.pdf")
        Dim shown = Dialogs.Run(Sub() form.开始处理.PerformClick())
        form.Close()
        ' a's single page is padded to two and b's two pages stay as they are, so 2 + 2 = 4.
        Assert.Equal(4, Pages(IO.Path.Combine(dir, "all.pdf")))
        ' Merging leaves no separate PDF beside each source document.
        Assert.False(IO.File.Exists(IO.Path.Combine(dir, "a.pdf")))
        Assert.Contains(shown, Function(s) s.Contains("处理完成"))
    End Sub

    <Fact>
    Public Sub WordToPdf_OnePdfEachWithoutPaddingAndAnEmptyListIsRefused()
        Dim dir = Host.NewFolder()
        Assert.NotNull(Host.Session)
        Dim form As New Word转PDF
        form.Show()
        ' The empty list is tried before any item is added, and the click only shows the 没有文件可处理
        ' message.
        Assert.Contains(Dialogs.Run(Sub() form.开始处理.PerformClick()), Function(s) s.Contains("没有文件可处理"))
        form.ListView1.Items.Add(WriteDoc(dir, "a.docx", "one page"))
        ' With 生成单个PDF ticked and a folder in the box, each document gets its own PDF named after
        ' it, and a one-page document stays at one page.
        form.生成单个PDF.Checked = True
        form.保存目录.Text = dir
        Dialogs.Run(Sub() form.开始处理.PerformClick())
        form.Close()
        Assert.Equal(1, Pages(IO.Path.Combine(dir, "a.pdf")))
    End Sub

    ' ---- 文档转图片 (gated) ----

    <Fact>
    Public Sub DocToImage_CurrentDocumentGivesOneImageAPageAndTheGateStaysInForce()
        WordToolkit.登录状态 = False
        Dim doc = Host.OpenDocument("page 1", ChrW(12) & "page 2")
        Dim form As New 文档转图片
        form.Show()
        form.处理当前文档.Checked = True
        ' Ticking 处理当前文档 fills 起止页码 from the active document: two pages split by a form feed give
        ' "1-2".
        Assert.Equal("1-2", Ctl(Of TextBox)(form, "起止页码").Text)
        ' The gate is closed again right before the click, so the 请先登录 refusal does not depend on
        ' the earlier assignment.
        WordToolkit.登录状态 = False
        Assert.Contains(Dialogs.Run(Sub() Ctl(Of Button)(form, "开始转换").PerformClick()), Function(s) s.Contains("请先登录"))
        WordToolkit.登录状态 = True
        ' Finally closes the gate even if a conversion throws, so later tests start gated.
        Try
            ' twice: the second conversion still finds the document's temporary PDF
            Dialogs.Run(Sub() Ctl(Of Button)(form, "开始转换").PerformClick(), Sub(f) f.DialogResult = DialogResult.No)
            Dialogs.Run(Sub() Ctl(Of Button)(form, "开始转换").PerformClick(), Sub(f) f.DialogResult = DialogResult.No)
        Finally
            WordToolkit.登录状态 = False
        End Try
        form.Close()
        ' The form joins the folder with "\"; libgdiplus writes that name as given (Mono maps "\" only in
        ' managed IO), so on Linux the images are named "\doc001.Png" inside the folder.
        Dim images = IO.Directory.GetFiles(doc.Path, "*.Png").OrderBy(Function(n) n).ToArray()
        ' Sorting by name puts doc001 before doc002.
        Assert.Equal(2, images.Length)
        Assert.EndsWith("doc001.Png", images(0))
        Assert.EndsWith("doc002.Png", images(1))
        ' After both runs, the temporary doc.~temp.pdf is gone.
        Assert.False(IO.File.Exists(IO.Path.Combine(doc.Path, "doc.~temp.pdf")))
    End Sub

    ' ---- 文档合并 (ribbon 文档合并, merge gated) ----

    <Fact>
    Public Sub DocMerge_InsertsEachFileIntoANewDocumentWithTheChosenBreak()
        WordToolkit.登录状态 = False
        Dim dir = Host.NewFolder()
        WriteDoc(dir, "a.docx", "A1", "A2")
        WriteDoc(dir, "b.docx", "B1")
        ' The count taken here shows that the refused merge opened no new document.
        Dim before = Host.Session.Application.Documents.Count
        Host.Click("文档合并")
        ' Last takes the newest 文档合并, the one this click just opened.
        Dim form = Application.OpenForms.OfType(Of 文档合并)().Last()
        ' ListBox1 holds bare names, so the folder is given with its trailing separator.
        form.TXTPath.Text = dir & IO.Path.DirectorySeparatorChar
        form.ListBox1.Items.AddRange({"a.docx", "b.docx"})
        form.开始合并.Enabled = True
        Assert.Contains(Dialogs.Run(Sub() form.开始合并.PerformClick()), Function(s) s.Contains("请先"))
        ' The gated click left the number of open documents unchanged.
        Assert.Equal(before, Host.Session.Application.Documents.Count)
        WordToolkit.登录状态 = True
        Try
            ' The gate is open only for this one click; Finally closes it again.
            Dialogs.Run(Sub() form.开始合并.PerformClick())
        Finally
            WordToolkit.登录状态 = False
        End Try
        form.Close()
        ' Each paragraph ends in CR: "A1\rA2\r" from a.docx, then the page-break character, then
        ' "B1\r", then the new document's own closing "\r".
        Assert.Equal("A1" & vbCr & "A2" & vbCr & ChrW(12) & "B1" & vbCr & vbCr, Host.Session.Application.ActiveDocument.Content.Text)
    End Sub

    ' ---- 文档分割 (ribbon handler) ----

    <Fact>
    Public Sub DocSplit_SavesEachPageAsADocumentBesideIt()
        ' "page one" and "still one" share the first page; the form feed starts the second.
        Dim doc = Host.OpenDocument("page one", "still one" & ChrW(12) & "page two")
        Dim shown = Host.Click("文档分割")
        ' The pieces are named doc_1, doc_2 beside the document and are read back as LF-ended
        ' lines.
        Assert.Equal("page one" & vbLf & "still one" & vbLf, IO.File.ReadAllText(IO.Path.Combine(doc.Path, "doc_1.docx")))
        Assert.Equal("page two" & vbLf, IO.File.ReadAllText(IO.Path.Combine(doc.Path, "doc_2.docx")))
        ' After splitting, the document the user had open is still the active one.
        Assert.Same(doc, Host.Session.Application.ActiveDocument)
        ' The message reports the page count, 2.
        Assert.Contains(shown, Function(s) s.Contains("2"))
    End Sub

    ' ---- 按Txt列表读取word文档 (INI through the kernel32 stand-in) ----

    <Fact>
    Public Sub TxtList_OpensTheListedDocumentsAndTheNextFormReloadsTheListFromTheIni()
        Dim dir = Host.NewFolder()
        Dim list = IO.Path.Combine(dir, "list.txt")
        ' A blank line and a file that is gone are skipped, when chosen and when reloaded.
        IO.File.WriteAllLines(list, {WriteDoc(dir, "a.docx", "A"), "", IO.Path.Combine(dir, "gone.docx"), WriteDoc(dir, "b.docx", "B")})
        Dim form As New 按Txt列表读取word文档
        form.Show()
        form.选择文本框.Text = list
        ' Clearing first means the count below comes only from reading the list file.
        form.ListView1.Items.Clear()
        ' The file dialog is cancelled: the list named in the box is read.
        Dialogs.Run(Sub() form.选择文件路径.PerformClick(), Sub(f) f.DialogResult = DialogResult.Cancel)
        ' Only a.docx and b.docx remain out of the four lines.
        Assert.Equal(2, form.ListView1.Items.Count)
        Dim shown = Dialogs.Run(Sub() form.批量打开.PerformClick())
        form.Close()
        Assert.Contains(shown, Function(s) s.Contains("2个文档打开完毕"))
        ' The documents open in list order, so the active one is the last, b.docx.
        Assert.Equal("B" & vbCr, Host.Session.Application.ActiveDocument.Content.Text)
        ' A fresh form reloads both the box text and the two list entries from the INI alone.
        Dim again As New 按Txt列表读取word文档
        again.Show()
        Assert.Equal(list, again.选择文本框.Text)
        Assert.Equal(2, again.ListView1.Items.Count)
        again.Close()
        ' A missing file and key give back "1".
        Assert.Equal("1", WordToolkit.INIRead("批量打开", "没有这个键", IO.Path.Combine(dir, "none.ini")))
        ' A section is read whole: each of its entries.
        IO.File.WriteAllText(IO.Path.Combine(dir, "two.ini"), "[s]" & vbCrLf & "a=1" & vbCrLf & "b=2" & vbCrLf & "[t]" & vbCrLf & "c=3" & vbCrLf)
        ' Only section s is returned; t's c=3 is left out.
        Assert.Equal({"a=1", "b=2"}, WordToolkit.GetvalueFromSection("s", IO.Path.Combine(dir, "two.ini")))
    End Sub

    ' ---- 文档内图片提取 ----

    <Fact>
    Public Sub ImageExtract_SavesEachInlinePictureAndPdfModeOnlyThePdfObjects()
        Dim doc = Host.OpenDocument("text", "more")
        Dim pic = WritePicture(doc.Path, "p.png", 40, 20)
        doc.InlineShapes.AddPicture(pic, Range:=doc.Range(0, 0))
        doc.InlineShapes.AddPicture(pic, Range:=doc.Range(5, 5))
        Dim form As New 文档内图片提取
        form.Show()
        ' The first run saves the two PNG pictures, named from the document name and numbered
        ' doc1, doc2.
        Dialogs.Run(Sub() form.开始提取.PerformClick())
        ' Using releases the file, and the width of 40 shows the picture kept its size.
        Using img = Image.FromFile(IO.Path.Combine(doc.Path, "doc2.bmp"))
            Assert.Equal(40, img.Width)
        End Using
        Assert.True(IO.File.Exists(IO.Path.Combine(doc.Path, "doc1.bmp")))
        ' A new folder keeps the PDF-mode output apart, so the listing below holds only what that
        ' mode wrote.
        form.图片保存路径.Text = Host.NewFolder()
        form.RadioButton2.Checked = True
        Dim pdf = IO.Path.Combine(doc.Path, "x.pdf")
        doc.SaveAs2(pdf, Word.WdSaveFormat.wdFormatPDF)
        ' The PDF is embedded as a third inline shape beside the two PNG pictures.
        doc.InlineShapes.AddPicture(pdf, Range:=doc.Range(0, 0))
        Dim shown = Dialogs.Run(Sub()
                                    ' The handler is non-public, so it is invoked through
                                    ' reflection with PictureBox1 as sender, as a click on it
                                    ' would.
                                    form.GetType().GetMethod("切换保存PDF图片模式", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form.PictureBox1, EventArgs.Empty})
                                    form.开始提取.PerformClick()
                                End Sub)
        form.Close()
        ' Only the embedded PDF object is saved, as doc1.jpg; the two PNG pictures are passed over
        ' in this mode.
        Assert.Equal({"doc1.jpg"}, IO.Directory.GetFiles(form.图片保存路径.Text).Select(Function(p) IO.Path.GetFileName(p)).ToArray())
        Assert.Contains(shown, Function(s) s.Contains("1 张"))
        ' A saved .doc document's pictures are named by its file name as well.
        Host.Session.Application.Documents.Open(WriteDoc(Host.NewFolder(), "old.doc", "text"))
        Dim other As New 文档内图片提取
        other.Show()
        other.Close()
        ' The value is read after Close: the new form takes the active .doc document's name
        ' without its extension.
        Assert.Equal("old", other.图片名.Text)
    End Sub

    ' ---- Word文档图片删除 ----

    <Fact>
    Public Sub ImageDelete_DeletesThePicturesOverTheValueOfTheKindsTicked()
        Dim doc = Host.OpenDocument("text")
        Dim big = WritePicture(doc.Path, "big.png", 200, 100)
        Dim small = WritePicture(doc.Path, "small.png", 20, 20)
        doc.InlineShapes.AddPicture(big, Range:=doc.Range(0, 0))
        ' Both go in at position 0, so the small picture ends up before the big one.
        doc.InlineShapes.AddPicture(small, Range:=doc.Range(0, 0))
        doc.Shapes.AddPicture(big)
        Dim form As New Word文档图片删除
        form.Show()
        ' The 20 by 20 picture is under 1000 whether its area is taken in pixels (400) or in
        ' points (225); the 200 by 100 one is over it in either unit.
        form.高度乘以宽度限定值.Text = "1000"
        ' With floating pictures unticked, the floating copy of the big picture survives this run.
        form.浮动图片.Checked = False
        Dialogs.Run(Sub() form.Button1.PerformClick())
        Assert.Equal(1, doc.InlineShapes.Count)
        ' The remaining inline picture is the small one, 15 points wide.
        Assert.Equal(15.0F, doc.InlineShapes(1).Width)
        Assert.Equal(1, doc.Shapes.Count)
        ' ChrW(1) is the remaining inline picture's character, in front of "text".
        Assert.Equal(ChrW(1) & "text" & vbCr, doc.Content.Text)
        ' 删除所有 ignores the size limit; with only 浮动图片 ticked, the floating picture goes and the
        ' inline one stays.
        form.删除所有.Checked = True
        form.嵌入图片.Checked = False
        form.浮动图片.Checked = True
        Dialogs.Run(Sub() form.Button1.PerformClick())
        form.Close()
        Assert.Equal(0, doc.Shapes.Count)
        Assert.Equal(1, doc.InlineShapes.Count)
    End Sub

    ' ---- 章节标题批量设置 (captions, items and patterns are hidden: it runs with the tokens) ----

    <Fact>
    Public Sub ChapterTitles_GivesTheMatchingParagraphsTheLevelStyleAndInsertsTheToc()
        ' "#1 Intro" and "# 2 Body" are expected to match, with or without a space, while "plain
        ' text" is not.
        Dim doc = Host.OpenDocument("#1 Intro", "# 2 Body", "plain text")
        Dim form As New 章节标题批量设置
        form.Show()
        form.光标位置插入目录.Checked = True
        ' 确定 is clicked directly, outside Dialogs.Run.
        form.确定.PerformClick()
        Assert.Equal("#9416", doc.Paragraphs(1).Range.Style)
        Assert.Equal("#9416", doc.Paragraphs(2).Range.Style)
        Assert.Equal("Normal", doc.Paragraphs(3).Range.Style)
        ' With 光标位置插入目录 ticked, the command run is recorded in BuiltInCommands.
        Assert.Contains("Run:#11618", Host.Session.Application.BuiltInCommands)
        ' The form hides itself once it has finished.
        Assert.False(form.Visible)
    End Sub

    ' ---- 试卷重复题目对比 ----

    <Fact>
    Public Sub ExamCompare_ShowsTheQuestionsBothPapersHold()
        Dim dir = Host.NewFolder()
        ' The open paper numbers its questions "1. "; the file written below numbers them "1、",
        ' and 乙题 is the only question the two share.
        Dim open = Host.OpenDocument("1. 甲题", "2. 乙题")
        Dim form As New 试卷重复题目对比
        form.Show()
        form.ComboBox1.Text = open.FullName
        form.ComboBox2.Text = WriteDoc(dir, "b.docx", "1、乙题", "2、丙题")
        ' The count taken here shows that comparing against a closed file leaves no extra document
        ' open.
        Dim count = Host.Session.Application.Documents.Count
        ' The handler is invoked through reflection with Nothing as sender and arguments; the
        ' second comparison goes through PerformClick.
        Dim shown = Dialogs.Run(Sub() form.GetType().GetMethod("开始比较_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {Nothing, Nothing}))
        Assert.Contains(shown, Function(s) s.Contains("重复题目 1 道") AndAlso s.Contains("乙题") AndAlso Not s.Contains("丙题"))
        Assert.Equal(count, Host.Session.Application.Documents.Count)
        ' With the boxes swapped and the other paper holding only 丁题, nothing is shared.
        form.ComboBox2.Text = open.FullName
        form.ComboBox1.Text = WriteDoc(dir, "c.docx", "1. 丁题")
        Assert.Contains(Dialogs.Run(Sub() form.开始比较.PerformClick()), Function(s) s.Contains("没有重复题目"))
        ' Choosing a paper in one box lists the open documents in the other as well.
        form.ComboBox1.Items.Add(open.FullName)
        ' Selecting in ComboBox1 fills ComboBox2's items with the open documents.
        form.ComboBox1.SelectedIndex = 0
        Assert.Contains(open.FullName, form.ComboBox2.Items.Cast(Of String)())
        form.Close()
    End Sub
End Class
