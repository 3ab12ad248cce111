Imports Word实用工具箱
Imports System.Drawing
Imports System.Reflection
Imports Word = Microsoft.Office.Interop.Word
Imports Core = Microsoft.Office.Core

' The ribbon's picture, table, blank page, outline, paste, numbering and gallery controls, and the
' registration and batch rename dialogs.
Public Class RibbonPictureTableAndRenameTests
    ''' <summary>A picture file of w x h pixels in a new folder.</summary>
    Private Shared Function Picture(ByVal w As Integer, ByVal h As Integer, Optional ByVal name As String = "p.png") As String
        ' The bitmap starts blank and is written as PNG into a folder from Host.NewFolder, so
        ' calls with the default name still give separate files; only the pixel size matters to
        ' the tests that use it.
        Dim path As String = IO.Path.Combine(Host.NewFolder(), name)
        Using b As New Bitmap(w, h)
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    ''' <summary>Answers an InputBox with text.</summary>
    Private Shared Function Typing(ByVal text As String) As Action(Of Form)
        ' The returned handler writes into the first TextBox of whatever form it is given, so it
        ' relies on the prompt having one; First throws InvalidOperationException if it has none.
        Return Sub(f) ControlsOf(f).OfType(Of TextBox)().First().Text = text
    End Function

    ''' <summary>The file name box of an open-file dialog (after the file type box).</summary>
    Private Shared Function FileNameBox(ByVal f As Form) As ComboBox
        ' The exact type test leaves out ComboBox subclasses, and Last depends on the file name
        ' box coming after the file type box in the form's control order.
        Return ControlsOf(f).Where(Function(c) c.GetType() Is GetType(ComboBox)).Cast(Of ComboBox)().Last()
    End Function

    <Fact>
    Public Sub InsertPicturesPutsTheChosenFilesAtTheCursor()
        ' The test expects a width of 30 points, which matches 40 pixels at 96 dpi: 40 × 72 / 96 =
        ' 30.
        Dim pic As String = Picture(40, 20)
        Dim doc = Host.OpenDocument("Hello")
        ' The collapsed selection at offset 5 sits just after "Hello", so the picture should land
        ' at the end of that paragraph.
        doc.Range(5, 5).Select()
        ' The handler fills the open-file dialog and presses Open; Replace strips the "&" mnemonic
        ' marker so the caption matches.
        Host.Click("批量插入图片", Sub(f)
                                       FileNameBox(f).Text = pic
                                       ControlsOf(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                   End Sub)
        Assert.Equal(1, doc.InlineShapes.Count)
        Assert.Equal(30.0F, doc.InlineShapes(1).Width)
        ' ChrW(1) is the character Word reports in range text for an inline picture, so it must
        ' follow "Hello" directly.
        Assert.Equal("Hello" & ChrW(1) & vbCr & vbCr, doc.Content.Text)
    End Sub

    <Fact>
    Public Sub PictureWidthOfTheSelectionKeepsTheRatioAndLeavesOthers()
        Dim doc = Host.OpenDocument("a", "b")
        ' Each picture is 80 by 40 pixels. After the first one goes in at offset 0, the text is
        ' picture, "a", mark, so offset 3 is the start of "b".
        doc.InlineShapes.AddPicture(Picture(80, 40), Range:=doc.Range(0, 0))
        doc.InlineShapes.AddPicture(Picture(80, 40), Range:=doc.Range(3, 3))
        ' Offsets 0 to 2 cover the first picture and "a" but stop before the second picture at
        ' offset 3.
        doc.Range(0, 2).Select()
        Host.Click("批量设定选定区域图片宽度", Typing("100"))
        ' Keeping the 2:1 ratio of the 80 × 40 picture, a width of 100 gives a height of 50.
        Assert.Equal({100.0F, 50.0F}, {doc.InlineShapes(1).Width, doc.InlineShapes(1).Height})
        ' The picture outside the selection keeps its inserted width: 80 px × 72 / 96 = 60 points.
        Assert.Equal(60.0F, doc.InlineShapes(2).Width)
    End Sub

    <Fact>
    Public Sub BrightnessAndContrastGoToTheSelectedPictures()
        Dim doc = Host.OpenDocument("a")
        doc.InlineShapes.AddPicture(Picture(8, 8), Range:=doc.Range(0, 0))
        doc.Content.Select()
        ' Each form shown during the two clicks takes the next answer, so the queue order must
        ' match the order of the prompts. After both clicks the picture must still have 0.7 and
        ' 0.2.
        Dim answers As New Queue(Of String)({"0.7", "0.2", "亮", "0.3"})
        ' Calling Typing inside the lambda makes Dequeue run each time a form appears. Passing
        ' Typing(answers.Dequeue()) directly would dequeue only once, when the handler is built.
        Host.Click("图片亮度对比度调整", Sub(f) Typing(answers.Dequeue())(f))
        Host.Click("图片亮度对比度调整", Sub(f) Typing(answers.Dequeue())(f))
        Assert.Equal(0.7F, doc.InlineShapes(1).PictureFormat.Brightness)
        Assert.Equal(0.2F, doc.InlineShapes(1).PictureFormat.Contrast)
    End Sub

    <Fact>
    Public Sub UngroupAndDeleteNonPictureShapes()
        Dim doc = Host.OpenDocument("a")
        doc.Shapes.AddPicture(Picture(8, 8))
        doc.Shapes.AddShape(1, 0, 0, 10, 10)
        doc.Shapes.AddPicture(Picture(8, 8))
        ' This groups the first picture with the autoshape (type 1), so before ungrouping the
        ' document holds one group and one picture.
        doc.Shapes.Range({1, 2}).Group()
        Host.Click("图片去除组合")
        ' After ungrouping, the three shapes come back separately in their original order.
        Assert.Equal({Core.MsoShapeType.msoPicture, Core.MsoShapeType.msoAutoShape, Core.MsoShapeType.msoPicture}, doc.Shapes.Cast(Of Word.Shape)().Select(Function(s) s.Type).ToArray())
        Host.Click("删除非图片图形元素")
        ' Only the autoshape is removed; both pictures stay.
        Assert.Equal({Core.MsoShapeType.msoPicture, Core.MsoShapeType.msoPicture}, doc.Shapes.Cast(Of Word.Shape)().Select(Function(s) s.Type).ToArray())
    End Sub

    <Fact>
    Public Sub TransposeTableSwapsRowsAndColumns()
        Dim doc = Host.OpenDocument("x", "y")
        ' The 2 × 3 table goes in at offset 2, the start of paragraph "y".
        Dim t = doc.Tables.Add(doc.Range(2, 2), 2, 3)
        For r = 1 To 2
            For c = 1 To 3
                ' Each cell holds its own "row,column", so after the transpose a cell's text shows
                ' where it came from.
                t.Cell(r, c).Range.InsertBefore(r & "," & c)
            Next
        Next
        ' The cursor is placed inside the table so the button acts on it.
        doc.Range(2, 2).Select()
        Host.Click("表格行列转置")
        Dim n = doc.Tables(1)
        Assert.Equal({3, 2}, {n.Rows.Count, n.Columns.Count})
        ' Cell (r, c) must move to (c, r). A cell's range text ends with a paragraph mark and the
        ' end-of-cell mark, so StartsWith is used instead of Equal.
        Assert.StartsWith("1,3" & vbCr, n.Cell(3, 1).Range.Text)
        Assert.StartsWith("2,1" & vbCr, n.Cell(1, 2).Range.Text)
        ' The original table must be replaced, not kept beside the transposed one.
        Assert.Equal(1, doc.Tables.Count)
    End Sub

    <Fact>
    Public Sub DeleteBlankPagesKeepsPagesWithText()
        ' ChrW(12) is a manual page break. The content is page "A", an empty page between two
        ' breaks, then "B" and a trailing break.
        Dim doc = Host.OpenDocument("A" & ChrW(12), ChrW(12) & "B" & ChrW(12))
        Host.Click("删除空白页")
        ' One break between A and B survives; the empty page and the trailing break go.
        Assert.Equal("A" & ChrW(12) & "B" & vbCr, doc.Content.Text)
    End Sub

    <Fact>
    Public Sub OutlineLevelsBecomeHeadings()
        Dim doc = Host.OpenDocument("title", "body", "sub")
        doc.Paragraphs(1).OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel1
        doc.Paragraphs(3).OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel2
        Host.Click("大纲级别转标题")
        ' "-2" and "-3" are the WdBuiltinStyle values of Heading 1 and Heading 2, for outline
        ' levels 1 and 2; the body paragraph stays Normal.
        Assert.Equal({"-2", "Normal", "-3"}, doc.Paragraphs.Cast(Of Word.Paragraph)().Select(Function(p) CStr(p.Range.Style)).ToArray())
    End Sub

    <Fact>
    Public Sub BlankLinesGo_FromThePasteOnlyOrFromTheDocument()
        Dim doc = Host.OpenDocument("a", "", "b")
        ' The clipboard text uses LF line ends, with two empty lines between x and y and a
        ' trailing LF.
        Clipboard.SetText("x" & vbLf & vbLf & vbLf & "y" & vbLf)
        Host.Click("无空行粘贴")
        ' The empty lines in the pasted text are dropped, while the document's own empty paragraph
        ' between a and b is left alone.
        Assert.Equal("x" & vbCr & "y" & vbCr & "a" & vbCr & vbCr & "b" & vbCr, doc.Content.Text)
        ' This second button removes the document's empty paragraph as well.
        Host.Click("Button14")
        Assert.Equal("x" & vbCr & "y" & vbCr & "a" & vbCr & "b" & vbCr, doc.Content.Text)
    End Sub

    <Fact>
    Public Sub LowerCaseNumbersGoBeforeTheSelectedParagraphs()
        Dim doc = Host.OpenDocument("one", "two", "three")
        ' "one" plus its mark fill offsets 0 to 3, so offsets 1 to 5 touch both "one" and "two"
        ' but not "three".
        doc.Range(1, 5).Select()
        Host.Click("Button16")
        Assert.Equal("a、one" & vbCr & "b、two" & vbCr & "three" & vbCr, doc.Content.Text)
    End Sub

    <Fact>
    Public Sub GalleryItemStartsTheProgramItsTagNames_HiddenHere()
        Host.OpenDocument("a")
        ' Starting the program named by item 0's tag is expected to fail with Win32Exception, the
        ' error raised when a process can't be started.
        Dim ex = Record.Exception(Sub() Host.Click("Gallery1=0"))
        Assert.IsType(Of ComponentModel.Win32Exception)(ex)
        Assert.Equal("#1886", AddInHost.AddInContext.RibbonWrapper.Ribbon1.Gallery1.SelectedItem.Tag)
    End Sub

    <Fact>
    Public Sub RegistrationShowsTheMachineCodeAndRefusesAWrongKey()
        ' The test starts unregistered, and the last assert checks that a refused key leaves it
        ' that way.
        WordToolkit.登录状态 = False
        Host.OpenDocument("a")
        Dim code As String = Nothing, shown As List(Of String) = Nothing
        ' The expected key is made by EncryptDes with an IV of more than 8 bytes, so it can't be
        ' computed: every key is refused with the wrong-key message.
        Host.Click("软件注册", Sub(f)
                                 ' The handler can be called for other forms too; only the
                                 ' registration form is filled in.
                                 If f.Name <> "软件注册" Then Exit Sub
                                 code = ControlsOf(f).First(Function(c) c.Name = "机器码").Text
                                 ' An empty key: in VB "" = Nothing, so it must not match the key that can't be computed.
                                 ControlsOf(f).First(Function(c) c.Name = "注册码").Text = ""
                                 ' Dialogs.Run presses Register and collects the texts of the
                                 ' message boxes shown, so the refusal message can be checked.
                                 shown = Dialogs.Run(Sub() ControlsOf(f).OfType(Of Button)().First(Function(b) b.Name = "注册").PerformClick())
                             End Sub)
        Assert.NotEmpty(code)
        Assert.Contains(shown, Function(s) s.Contains("密钥不正确，请重新输入"))
        Assert.False(WordToolkit.登录状态)
    End Sub

    ' ---- the rename dialog (Button17) ----

    ''' <summary>Opens the rename dialog from the ribbon with files a.b.txt and c.d.txt dropped on it.</summary>
    Private Shared Function RenameDialog(ByRef dir As String) As ZL文件批量重命名
        ' The ribbon button is pressed in the registered state. Finally puts it back to False even
        ' if Click throws, so later tests are not left registered.
        WordToolkit.登录状态 = True
        Try
            Host.Click("Button17")
        Finally
            WordToolkit.登录状态 = False
        End Try
        ' Last takes the most recently opened rename form, in case an earlier one is still open.
        Dim f = Application.OpenForms.OfType(Of ZL文件批量重命名)().Last()
        dir = Host.NewFolder()
        Drop(f, dir, "a.b.txt", "c.d.txt")
        Return f
    End Function

    ''' <summary>Makes the files in dir and drops them on the rename dialog's list.</summary>
    Private Shared Sub Drop(ByVal f As ZL文件批量重命名, ByVal dir As String, ParamArray names As String())
        ' The files are created empty so the dialog receives paths that exist.
        Dim files = names.Select(Function(n) IO.Path.Combine(dir, n)).ToArray()
        For Each p In files
            IO.File.WriteAllText(p, "")
        Next
        ' DropFiles calls the grid's DragDrop handler by name with these paths.
        DropFiles(f, "DataGridView1_DragDrop", f.DataGridView1, files)
    End Sub

    Private Shared Function Previews(ByVal f As ZL文件批量重命名) As String()
        ' Rows.Count - 1 leaves out the grid's last row, taken here as the new-row placeholder;
        ' column 1 holds the previewed name.
        Return Enumerable.Range(0, f.DataGridView1.Rows.Count - 1).Select(Function(i) CStr(f.DataGridView1.Rows(i).Cells(1).Value)).ToArray()
    End Function

    <Fact>
    Public Sub RenameExecutesAndUndoes_AfterAddingByDialog()
        Dim dir As String = Nothing
        Dim f = RenameDialog(dir)
        Try
            Dim extra = IO.Path.Combine(dir, "e.f.txt")
            IO.File.WriteAllText(extra, "")
            ' The second handler answers the open-file dialog that 添加文件 opens.
            Dialogs.Run(Sub() f.添加文件.PerformClick(), Sub(d)
                                                         FileNameBox(d).Text = extra
                                                         ControlsOf(d).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                                     End Sub)
            ' The added file is listed after the two dropped ones.
            Assert.Equal({"a.b.txt", "c.d.txt", "e.f.txt"}, Previews(f))
            f.替换.Checked = True
            f.查找.Text = "."
            f.替换为.Text = "_"
            ' Every "." in the name part becomes "_", while the extension is left as it is.
            Assert.Equal({"a_b.txt", "c_d.txt", "e_f.txt"}, Previews(f))
            ' Unregistered, executing only shows the not-activated message and renames nothing.
            Dim shown = Dialogs.Run(Sub() f.执行.PerformClick())
            Assert.Contains(shown, Function(s) s.Contains("当前软件未激活"))
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "a.b.txt")))
            WordToolkit.登录状态 = True
            ' c_d.txt is taken: that file is listed and the others are still renamed, and undone.
            IO.File.WriteAllText(IO.Path.Combine(dir, "c_d.txt"), "taken")
            Assert.Contains("c.d.txt：", Dialogs.Run(Sub() f.执行.PerformClick()).Single())
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "a_b.txt")))
            Assert.False(IO.File.Exists(IO.Path.Combine(dir, "a.b.txt")))
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "e_f.txt")))
            ' Undo reports c_d.txt, which it does not move back. The other two files return to
            ' their old names and the existing file keeps its content.
            Assert.Contains("c_d.txt：", Dialogs.Run(Sub() f.撤销.PerformClick()).Single())
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "a.b.txt")))
            Assert.False(IO.File.Exists(IO.Path.Combine(dir, "a_b.txt")))
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "e.f.txt")))
            Assert.Equal("taken", IO.File.ReadAllText(IO.Path.Combine(dir, "c_d.txt")))
        Finally
            ' The state is restored and the form closed even when an assert fails.
            WordToolkit.登录状态 = False
            f.Close()
        End Try
    End Sub

    ''' <summary>The dialog's reset picture: every preview back to its original name.</summary>
    Private Shared Sub Reset(ByVal f As ZL文件批量重命名)
        ' The private click handler is invoked by reflection, with the picture box as sender.
        f.GetType().GetMethod("PictureBox2_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.PictureBox2, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub RenamePreviewOptions()
        Dim dir As String = Nothing
        Dim f = RenameDialog(dir)
        Try
            ' regular expression, then ignore case (the green flag label)
            f.替换.Checked = True
            f.正则替换.Checked = True
            f.查找.Text = "^[A-C]"
            f.替换为.Text = "X"
            ' With regex on, "^[A-C]" does not match lowercase "a" or "c", so the names stay the
            ' same until ignore case is switched on.
            Assert.Equal({"a.b.txt", "c.d.txt"}, Previews(f))
            f.GetType().GetMethod("正则改变_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.Label24, EventArgs.Empty})
            Assert.Equal({"X.b.txt", "X.d.txt"}, Previews(f))
            ' the extension taken in
            f.正则替换.Checked = False
            f.处理扩展名.Checked = True
            f.查找.Text = "txt"
            f.替换为.Text = "md"
            ' With the extension included, "txt" in "a.b.txt" becomes "md".
            Assert.Equal({"a.b.md", "c.d.md"}, Previews(f))
            f.处理扩展名.Checked = False
            ' Reset is needed between options; otherwise the next option would start from names
            ' changed by the previous one.
            Reset(f)
            ' the nth marker from the start / from the end
            f.替换正数.Checked = True
            f.正数第几结果.Text = "-"
            f.正数第几字符.Text = "."
            ' The "." marker in "a.b" is replaced by "-"; the extension's dot is not touched.
            Assert.Equal({"a-b.txt", "c-d.txt"}, Previews(f))
            f.正数第几结果.Text = "--" ' each keystroke starts again from the snapshot
            Assert.Equal({"a--b.txt", "c--d.txt"}, Previews(f))
            Reset(f)
            f.替换倒数.Checked = True
            f.倒数第几结果.Text = "B"
            f.倒数第几字符.Text = "b"
            ' Counting from the end, the "b" in "a.b" becomes "B". "c.d" has no "b" and stays
            ' unchanged.
            Assert.Equal({"a.B.txt", "c.d.txt"}, Previews(f))
            ' insert at the start / at the end
            Reset(f)
            f.插入开头.Checked = True
            f.开头插入的字符.Text = "#"
            Assert.Equal({"#a.b.txt", "#c.d.txt"}, Previews(f))
            Reset(f)
            f.插入末尾.Checked = True
            f.末尾插入的字符.Text = "!"
            ' End insertion goes before the extension: "a.b" becomes "a.b!".
            Assert.Equal({"a.b!.txt", "c.d!.txt"}, Previews(f))
            ' delete from the start / the end
            Reset(f)
            f.删除开头.Checked = True
            f.开头删除字符数.Value = 2
            ' Deleting two characters from the start turns "a.b" into "b".
            Assert.Equal({"b.txt", "d.txt"}, Previews(f))
            f.开头第几个删除.Value = 0 ' no position: the names stay
            Assert.Equal({"a.b.txt", "c.d.txt"}, Previews(f))
            Reset(f)
            f.删除末尾.Checked = True
            f.末尾删除字符数.Value = 2
            ' Deleting two characters from the end of the name part turns "a.b" into "a".
            Assert.Equal({"a.txt", "c.txt"}, Previews(f))
            f.末尾第几个删除.Value = 0
            Assert.Equal({"a.b.txt", "c.d.txt"}, Previews(f))
            ' delete up to a marker, without and with the marker itself
            Reset(f)
            f.删除开头到标志.Checked = True
            f.开头到标志字符.Text = "."
            ' Deleting up to "." keeps the marker, giving ".b"; the toggle below removes it too,
            ' giving "b".
            Assert.Equal({".b.txt", ".d.txt"}, Previews(f))
            f.GetType().GetMethod("判断是否包含当前字符改变_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.是否包含当前字符, EventArgs.Empty})
            Assert.Equal({"b.txt", "d.txt"}, Previews(f))
            f.开头到标志字符.Text = "a." ' the whole marker goes; c.d lacks it and ends the pass
            Assert.Equal({"b.txt", "c.d.txt"}, Previews(f))
            Reset(f)
            f.删除末尾到标志.Checked = True
            f.末尾到标志字符.Text = "."
            ' Deleting from the end back to "." turns "a.b" into "a.", so the full name becomes
            ' "a..txt".
            Assert.Equal({"a..txt", "c..txt"}, Previews(f))
            f.末尾到标志字符.Text = "a." ' the whole marker stays
            Assert.Equal({"a..txt", "c.d.txt"}, Previews(f))
            ' numbering in front / behind
            Reset(f)
            f.开头编号.Checked = True
            f.补位.Value = 2
            f.开始值.Value = 5
            ' A padding of 2 and a start of 5 give 05 and 06.
            Assert.Equal({"05a.b.txt", "06c.d.txt"}, Previews(f))
            Reset(f)
            f.末尾编号.Checked = True
            f.递进值.Value = 3
            ' Padding 2 and start 5 carry over from the front numbering, and a step of 3 gives 05
            ' and then 08.
            Assert.Equal({"a.b05.txt", "c.d08.txt"}, Previews(f))
            ' back to the original names
            Reset(f)
            Assert.Equal({"a.b.txt", "c.d.txt"}, Previews(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RenamePreviewFollowsTheListAfterFilesAreAddedOrCleared()
        Dim dir As String = Nothing
        Dim f = RenameDialog(dir)
        Try
            f.替换.Checked = True
            f.查找.Text = "."
            f.替换为.Text = "_"
            ' The file dropped after the options are set joins the preview when the next edit runs
            ' it again.
            Drop(f, dir, "e.f.txt")
            f.替换为.Text = "-"
            Assert.Equal({"a-b.txt", "c-d.txt", "e-f.txt"}, Previews(f))
            f.清空.PerformClick()
            Drop(f, dir, "g.h.txt")
            f.替换为.Text = "+"
            ' After clearing, only the newly dropped file is previewed.
            Assert.Equal({"g+h.txt"}, Previews(f))
        Finally
            f.Close()
        End Try
    End Sub
End Class
