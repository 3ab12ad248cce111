Imports System.Text.RegularExpressions
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Word实用工具箱

' The PDF tools: each form opened by its ribbon control, fed small PDFs and pictures made
' here; the files written are read back with iTextSharp.
Public Class PdfToolTests
    ''' <summary>
    ''' Each test gets its own empty folder, because xUnit builds a new instance of the class for
    ''' every test. The tests that list the folder's files rely on this.
    ''' </summary>
    Private ReadOnly Dir As String = Host.NewFolder()
    ''' <summary>
    ''' Holds the dialog texts captured while RunSplit clicked the start button. Tests read it after
    ''' RunSplit returns.
    ''' </summary>
    Private Shown As List(Of String)
    ''' <summary>
    ''' Dialog handler passed to Dialogs.Run: it gives whatever form it is handed the result No, so
    ''' a question asked after a job does not hold the test up.
    ''' </summary>
    Private Shared ReadOnly No As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.No

    ''' <summary>A PDF of the given pages, each page holding the text "Page n".</summary>
    Private Function MakePdf(ByVal name As String, ByVal pages As Integer) As String
        ' FileMode.Create empties an existing file of this name. That is how a test plants a
        ' larger file under the name a tool will write to.
        Dim path As String = IO.Path.Combine(Dir, name)
        Dim doc As New Document(PageSize.A4)
        Using fs As New FileStream(path, FileMode.Create)
            ' Binds the writer to the document and the stream. It must come before Open, or
            ' nothing is written to fs.
            PdfWriter.GetInstance(doc, fs)
            doc.Open()
            For i = 1 To pages
                ' On the first pass the current page is still empty, and iText does not add an
                ' empty page. So the file has exactly `pages` pages, and page i holds "Page i".
                doc.NewPage()
                doc.Add(New Paragraph("Page " & i))
            Next
            ' Closing the document before the Using ends lets iText finish the file while the
            ' stream is still open.
            doc.Close()
        End Using
        Return path
    End Function

    ''' <summary>Each page's content (its own stream and the forms it draws), decoded.</summary>
    Private Shared Function Contents(ByVal path As String, Optional ByVal password As String = Nothing) As String()
        ' The password is passed as UTF-8 bytes. Nothing opens the file without a password.
        Dim r As PdfReader = If(password Is Nothing, New PdfReader(path), New PdfReader(path, Text.Encoding.UTF8.GetBytes(password)))
        ' VB array bounds are inclusive, so an upper bound of NumberOfPages - 1 gives one slot per
        ' page.
        Dim result(r.NumberOfPages - 1) As String
        For n = 1 To r.NumberOfPages
            ' Decoding the raw bytes with the default encoding keeps the ASCII operators and
            ' literal strings readable to a regex.
            Dim s As String = Text.Encoding.Default.GetString(r.GetPageContent(n))
            ' Text drawn through a form XObject is not in the page's own stream, so the decoded
            ' stream of each such form is appended. The ?. gives Nothing for a page without
            ' resources.
            Dim xo = r.GetPageN(n).GetAsDict(PdfName.Resources)?.GetAsDict(PdfName.Xobject)
            If xo IsNot Nothing Then
                For Each k As PdfName In xo.Keys
                    ' GetPdfObject resolves an indirect reference. TryCast leaves Nothing for an
                    ' entry that is not a stream.
                    Dim st = TryCast(PdfReader.GetPdfObject(xo.Get(k)), PrStream)
                    ' Only subtype /Form is appended, so image XObjects add nothing.
                    If st IsNot Nothing AndAlso PdfName.Form.Equals(st.Get(PdfName.Subtype)) Then s &= Text.Encoding.Default.GetString(PdfReader.GetStreamBytes(st))
                Next
            End If
            result(n - 1) = s
        Next
        ' Closing the reader releases the file, so a later open with FileShare.None or a directory
        ' listing is not disturbed.
        r.Close()
        Return result
    End Function

    ''' <summary>The "Page n" texts of the file's pages, in order: "1,2,6".</summary>
    Private Shared Function PagesOf(ByVal path As String, Optional ByVal password As String = Nothing) As String
        ' Takes the first "Page n" of each page. A page without one gives an empty entry, so a
        ' blank page inside a merge shows as "1,2,3,,1,2".
        Return String.Join(",", Contents(path, password).Select(Function(c) Regex.Match(c, "Page (\d+)").Groups(1).Value))
    End Function

    ''' <summary>
    ''' Logs in, opens the split form through its ribbon control, feeds it an 8-page in.pdf, and
    ''' sets the output to Dir\分割 (no extension). It then ticks the mode, lets the caller fill the
    ''' mode's boxes, and clicks start with every dialog answered No. It returns the closed form so
    ''' a test can still read its labels.
    ''' </summary>
    Private Function RunSplit(ByVal mode As Func(Of PDF分割器, RadioButton), ByVal fill As Action(Of PDF分割器)) As PDF分割器
        ' Without the login flag the split modes are refused (see
        ' SplitModesStayGatedByTheLicence).
        WordToolkit.登录状态 = True
        Dim frm = Opened(Of PDF分割器)("PDF分割")
        frm.待分割PDF.Text = MakePdf("in.pdf", 8)
        frm.分割后PDF保存路径.Text = IO.Path.Combine(Dir, "分割")
        mode(frm).Checked = True
        fill(frm)
        Shown = Dialogs.Run(Sub() frm.开始分割.PerformClick(), No)
        frm.Close()
        Return frm
    End Function

    <Fact>
    Public Sub SplitKeepsTheRangeOfPages()
        RunSplit(Function(f) f.保留页面, Sub(f)
                                       f.保留页开始.Text = "3"
                                       f.保留页结束.Text = "5"
                                   End Sub)
        ' Pages 3 to 5 of 8, both ends included.
        Assert.Equal("3,4,5", PagesOf(IO.Path.Combine(Dir, "分割")))
    End Sub

    <Fact>
    Public Sub SplitByFreeRuleRunsToTheLastPage()
        ' Only "6-" is a usable range start; whatever follows is no number. The kept pages still
        ' run from 6 to the last page, 8.
        RunSplit(Function(f) f.自由保留, Sub(f) f.自由保留Text.Text = "6-eval(0&,@page! format=a:b)")
        Assert.Equal("6,7,8", PagesOf(IO.Path.Combine(Dir, "分割")))
    End Sub

    <Fact>
    Public Sub SplitByFreeRuleTakesPagesAndRangesApartByCommas()
        RunSplit(Function(f) f.自由保留, Sub(f) f.自由保留Text.Text = "1,3,5-6")
        ' Single pages and a range mix freely: 1, 3, then 5 to 6.
        Assert.Equal("1,3,5,6", PagesOf(IO.Path.Combine(Dir, "分割")))
    End Sub

    ' A kept range that runs backwards copies no page: the split says it failed, shows no success and
    ' leaves its file free.
    <Fact>
    Public Sub SplitThatCopiesNoPageFailsAndFreesItsFile()
        Dim frm = RunSplit(Function(f) f.保留页面, Sub(f)
                                                   f.保留页开始.Text = "5"
                                                   f.保留页结束.Text = "3"
                                               End Sub)
        ' The failure shows in the form's status label, not in a dialog.
        Assert.Equal("线程结束，文档分割失败", frm.分割信息.Text)
        Assert.Empty(Shown)
        ' FileShare.None makes Open throw while any handle on the file is still open. Getting past
        ' this line shows the split released its output.
        IO.File.Open(IO.Path.Combine(Dir, "分割"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    <Fact>
    Public Sub SplitDeletesTheRangeOfPages()
        RunSplit(Function(f) f.删除页面, Sub(f)
                                       f.删除页开始.Text = "3"
                                       f.删除页结束.Text = "5"
                                   End Sub)
        ' Deleting 3 to 5 from 8 pages leaves 1,2 and 6 to 8, in order.
        Assert.Equal("1,2,6,7,8", PagesOf(IO.Path.Combine(Dir, "分割")))
    End Sub

    <Fact>
    Public Sub SplitEveryThreePagesIntoNumberedFiles()
        RunSplit(Function(f) f.按页分割, Sub(f) f.隔几页.Text = "3")
        ' Chunks are named after the output with "_第" and a three-digit index. 8 pages taken 3 at
        ' a time give three files, the last holding only 7 and 8.
        Assert.Equal("1,2,3", PagesOf(IO.Path.Combine(Dir, "分割_第001")))
        Assert.Equal("4,5,6", PagesOf(IO.Path.Combine(Dir, "分割_第002")))
        Assert.Equal("7,8", PagesOf(IO.Path.Combine(Dir, "分割_第003")))
    End Sub

    <Fact>
    Public Sub SplitModesStayGatedByTheLicence()
        ' Logged out, so both the mode choice and the start button should refuse.
        WordToolkit.登录状态 = False
        Dim frm = Opened(Of PDF分割器)("PDF分割")
        ' Ticking the gated mode shows a dialog and unticks it again, as the next assertion
        ' checks.
        Dim shown = Dialogs.Run(Sub() frm.删除页面.Checked = True)
        Assert.False(frm.删除页面.Checked)
        ' The second click's dialogs are appended to the same list, so the count covers both
        ' actions.
        shown.AddRange(Dialogs.Run(Sub() frm.开始分割.PerformClick()))
        frm.Close()
        Assert.Equal(2, shown.Count)
        Assert.All(shown, Sub(s) Assert.Contains("本功能仅限VIP", s))
    End Sub

    ''' <summary>
    ''' Opens the merge form through ribbon control "Button2" and adds one grid row per file, with
    ''' the path in column 0.
    ''' </summary>
    Private Function MergeForm(ParamArray files As String()) As PDF合并工具
        Dim frm = Opened(Of PDF合并工具)("Button2")
        For Each f In files
            Dim i As Integer = frm.DataGridView1.Rows.Add()
            frm.DataGridView1.Rows(i).Cells(0).Value = f
        Next
        Return frm
    End Function

    <Fact>
    Public Sub MergeJoinsTheRowsWithTheirRangesAndCopies()
        ' a.pdf has 3 pages and b.pdf has 2, so every page of the result can be told apart by its
        ' source page number.
        Dim frm = MergeForm(MakePdf("a.pdf", 3), MakePdf("b.pdf", 2))
        ' Column 3 holds a page range. "2-j" starts at 2 and has no numeric end, so a contributes
        ' pages 2 and 3.
        frm.DataGridView1.Rows(0).Cells(3).Value = "2-j"
        ' Column 2 holds a copy count. b is taken twice, giving 1,2,1,2 after a's 2,3.
        frm.DataGridView1.Rows(1).Cells(2).Value = "2"
        ' Switched off so no blank page is inserted after any selection.
        frm.智能加页.Checked = False
        Dim shown = Dialogs.Run(Sub() frm.合并.PerformClick())
        frm.Close()
        ' The output is named after the first row's file with "-合并" added, in that file's folder.
        Dim merged As String = IO.Path.Combine(Dir, "a-合并.pdf")
        ' Single checks that exactly one message was shown, and that it names the output file.
        Assert.Contains("a-合并.pdf", shown.Single())
        Assert.Equal("2,3,1,2,1,2", PagesOf(merged))
    End Sub

    <Fact>
    Public Sub MergeAddsABlankPageAfterAnOddSelection()
        Dim frm = MergeForm(MakePdf("a.pdf", 3), MakePdf("b.pdf", 2))
        ' With 智能加页 left at its default, a's three pages are an odd count. A blank page follows
        ' them, which PagesOf shows as the empty entry in "1,2,3,,1,2".
        Dialogs.Run(Sub() frm.合并.PerformClick())
        frm.Close()
        Assert.Equal("1,2,3,,1,2", PagesOf(IO.Path.Combine(Dir, "a-合并.pdf")))
    End Sub

    <Fact>
    Public Sub EncryptWritesAPasswordProtectedCopyOfEachRow()
        WordToolkit.登录状态 = True
        ' A 40-page file sits under the name the encryption will write. The page list at 170 and
        ' IsRebuilt at 173 show the new file replaced it whole.
        Dim path As String = MakePdf("a-加密.pdf", 40) ' a larger output of an earlier run
        Dim frm = MergeForm()
        ' With an empty grid the encrypt button reports that there is nothing to encrypt, and
        ' shows exactly one dialog.
        Assert.Contains("没有文件可加密", Dialogs.Run(Sub() frm.PDF加密.PerformClick()).Single())
        ' Rows.Add returns the new row's index, which is used at once to fill column 0.
        frm.DataGridView1.Rows(frm.DataGridView1.Rows.Add()).Cells(0).Value = MakePdf("a.pdf", 2)
        frm.打开密码.Text = "open"
        frm.编辑密码.Text = "owner"
        Dialogs.Run(Sub() frm.PDF加密.PerformClick(), No)
        ' Opening without the open password must fail.
        Assert.ThrowsAny(Of Exception)(Function() New PdfReader(path))
        Assert.Equal("1,2", PagesOf(path, "open"))
        ' the five forbid boxes (hidden, ticked) each take away their own right
        Dim r As New PdfReader(path, Text.Encoding.UTF8.GetBytes("open"))
        Assert.False(r.IsRebuilt())
        ' ANDing the permissions with the five flags gives 0 only if every one of those rights was
        ' removed.
        Assert.Equal(0, r.Permissions And (PdfWriter.ALLOW_PRINTING Or PdfWriter.ALLOW_MODIFY_CONTENTS Or PdfWriter.ALLOW_COPY Or PdfWriter.ALLOW_MODIFY_ANNOTATIONS Or PdfWriter.ALLOW_FILL_IN))
        r.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub PageNumbersAreStampedFromTheStartPage()
        WordToolkit.登录状态 = True
        Dim windir As String = Host.NewFolder()
        IO.Directory.CreateDirectory(IO.Path.Combine(windir, "Fonts"))
        IO.File.Copy("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf", IO.Path.Combine(windir, "Fonts", "DejaVuSans.ttf"))
        IO.File.WriteAllText(IO.Path.Combine(windir, "Fonts", "desktop.ini"), "")
        ' Set before the form opens, so its font list is built from this Fonts folder.
        Environment.SetEnvironmentVariable("windir", windir)
        Dim frm = Opened(Of PDF加页码0)("加页码")
        ' The list shows "DejaVu Sans" while the file is DejaVuSans.ttf, so the entry is a name
        ' read from the font rather than from the file name.
        Assert.Contains("DejaVu Sans", frm.字体名称.Items.Cast(Of String)())
        frm.PDF选择文本框.Text = MakePdf("in.pdf", 4)
        frm.PDF保存文本框.Text = IO.Path.Combine(Dir, "out.pdf")
        frm.从第几页开始.Text = "3"
        ' the font name cleared: no file matches, not even one that holds no font
        frm.字体名称.Text = ""
        ' An empty name must match no font file, not even desktop.ini. Exactly one message comes
        ' back.
        Assert.Contains("没有找到选定的字体", Dialogs.Run(Sub() frm.开始处理.PerformClick()).Single())
        frm.字体名称.Text = "DejaVu Sans"
        ' Numbering starts at page 3 of the 4-page input.
        Dialogs.Run(Sub() frm.开始处理.PerformClick(), No)
        frm.Close()
        Dim pages = Contents(IO.Path.Combine(Dir, "out.pdf"))
        Assert.Equal(4, pages.Length)
        ' pages 1 and 2 stay bare: one text block each (their own "Page n"), pages 3 and 4 get a number too
        Assert.Equal({1, 1, 2, 2}, pages.Select(Function(c) Regex.Matches(c, "\bTj\b").Count).ToArray())
        ' The raw output names DejaVuSans, so the chosen font went into the file.
        Assert.Contains("DejaVuSans", IO.File.ReadAllText(IO.Path.Combine(Dir, "out.pdf"), Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub PicturesBecomeOnePdfAPagePerPicture()
        WordToolkit.登录状态 = True
        ' the user's own 001.pdf beside the output, and a larger earlier output that is written over
        IO.File.WriteAllText(IO.Path.Combine(Dir, "001.pdf"), "mine")
        ' A 40-page file under the output's name. Two pages afterwards and IsRebuilt false show it
        ' was overwritten whole.
        MakePdf("图片转PDF.pdf", 40)
        Dim frm = Opened(Of 图片转PDF)("图片转PDF")
        ' Blank pictures: 100×200 is tall, 300×100 is wide.
        For Each size In {New Drawing.Size(100, 200), New Drawing.Size(300, 100)}
            Dim path As String = IO.Path.Combine(Dir, size.Width & ".png")
            Using bmp As New Drawing.Bitmap(size.Width, size.Height)
                bmp.Save(path, Drawing.Imaging.ImageFormat.Png)
            End Using
            ' A list row as the form keeps it: the path, then a size subitem.
            frm.ListView1.Items.Add(path).SubItems.Add("0Mb")
        Next
        ' Here the box takes a full file path, not a folder.
        frm.保存目录.Text = IO.Path.Combine(Dir, "图片转PDF.pdf")
        Dialogs.Run(Sub() frm.开始合并.PerformClick(), No)
        frm.Close()
        Dim r As New PdfReader(IO.Path.Combine(Dir, "图片转PDF.pdf"))
        Assert.False(r.IsRebuilt())
        Assert.Equal(2, r.NumberOfPages)
        ' the tall picture on an upright A4 page, the wide one on a turned page
        Assert.True(r.GetPageSizeWithRotation(1).Height > r.GetPageSizeWithRotation(1).Width)
        Assert.True(r.GetPageSizeWithRotation(2).Width > r.GetPageSizeWithRotation(2).Height)
        r.Close()
        ' The folder holds exactly the four files, so the run left no extra files beside its
        ' output. Both sides are sorted, so order does not matter.
        Assert.Equal({"001.pdf", "图片转PDF.pdf", "100.png", "300.png"}.OrderBy(Function(s) s), IO.Directory.GetFiles(Dir).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(s) s))
        Assert.Equal("mine", IO.File.ReadAllText(IO.Path.Combine(Dir, "001.pdf")))
    End Sub

    ''' <summary>Answers Mono's folder dialog: its tree opened from My Computer down to the folder, that
    ''' node selected, then OK.</summary>
    Private Shared Function ChooseFolder(ByVal folder As String) As Action(Of Form)
        ' Walks Mono's folder tree down from My Computer. Each node's path is read through a
        ' RealPath property found by reflection, since TreeNode has none.
        Return Sub(d)
                   Dim tree = ControlsOf(d).OfType(Of TreeView)().Single()
                   ' A node type without RealPath makes GetProperty return Nothing, and this call
                   ' throws.
                   Dim real = Function(n As TreeNode) CStr(n.GetType().GetProperty("RealPath").GetValue(n))
                   Dim node As TreeNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "My Computer")
                   ' The loop ends only when a node's path equals the folder exactly, so the
                   ' folder is given without a trailing slash.
                   While real(node) <> folder
                       node.Expand()
                       ' Picks the child whose path plus "/" prefixes folder & "/". Appending the
                       ' slash keeps /tmp/a from matching /tmp/ab. "/" trimmed and re-slashed
                       ' stays "/", which prefixes every path. First throws if no child matches.
                       node = node.Nodes.Cast(Of TreeNode)().First(Function(n) (folder & "/").StartsWith(real(n).TrimEnd("/"c) & "/"))
                   End While
                   tree.SelectedNode = node
                   ' Selecting the node before clicking OK is what makes the dialog return that
                   ' folder.
                   ControlsOf(d).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub PicturesToPdfReportsWhatItCannotDo()
        WordToolkit.登录状态 = True
        Dim frm = Opened(Of 图片转PDF)("图片转PDF")
        ' Calls the form's drag-drop handler for ListView1 as if the path had been dropped on it.
        Dim drop = Sub(path As String) DropFiles(frm, "Form1_DragDrop", frm.ListView1, path)
        ' a folder without pictures chosen in folder mode, and a dropped folder, add nothing
        Dim empty As String = Host.NewFolder()
        ' Folder mode with a folder holding no pictures adds no rows.
        Dialogs.Run(Sub() frm.目录选择模式.PerformClick(), ChooseFolder(empty))
        drop(empty)
        Assert.Equal(0, frm.ListView1.Items.Count)
        Dim notes As String = IO.Path.Combine(Dir, "notes.txt")
        IO.File.WriteAllText(notes, "not a picture")
        ' A text file is accepted into the list. It is only reported when the merge starts (265).
        drop(notes)
        frm.左右边缘.Text = "a"
        ' The margin box is checked first: a non-number gives one message, before any file is
        ' tried.
        Assert.Contains("页边距须填数字", Dialogs.Run(Sub() frm.开始合并.PerformClick()).Single())
        frm.左右边缘.Text = "0"
        ' With a valid margin, the file that cannot be converted is named by its full path.
        Assert.Contains("无法转换为PDF：" & notes, Dialogs.Run(Sub() frm.开始合并.PerformClick()).Single())
        ' a picture, saved to a path that is a folder: the merge fails and says so
        frm.ListView1.Items.Clear()
        Dim png As String = IO.Path.Combine(Dir, "p.png")
        Using bmp As New Drawing.Bitmap(10, 20)
            bmp.Save(png, Drawing.Imaging.ImageFormat.Png)
        End Using
        drop(png)
        ' An existing folder as the output path makes the write fail.
        frm.保存目录.Text = empty
        Assert.Contains("合并失败", Dialogs.Run(Sub() frm.开始合并.PerformClick()).Single())
        frm.Close()
        ' Only the inputs remain, so the failed runs left no output or partial file.
        Assert.Equal({"notes.txt", "p.png"}, IO.Directory.GetFiles(Dir).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(s) s))
    End Sub
End Class
