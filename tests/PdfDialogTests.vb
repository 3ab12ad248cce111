Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Word实用工具箱

' The PDF page number, PDF merge and Word to PDF dialogs, each opened by its ribbon control.
Public Class PdfDialogTests
    Private ReadOnly Dir As String = Host.NewFolder()

    ''' <summary>A PDF whose page n is 200 + n points wide and 500 high, so each page is known by its size.</summary>
    Private Function MakePdf(ByVal name As String, ByVal pages As Integer, Optional ByVal turned As Integer = 0) As String
        Dim path As String = IO.Path.Combine(Dir, name)
        Dim doc As New Document()
        PdfWriter.GetInstance(doc, New FileStream(path, FileMode.Create))
        For i = 1 To pages
            doc.SetPageSize(If(i = turned, New Rectangle(200 + i, 500).Rotate(), New Rectangle(200 + i, 500)))
            If i = 1 Then doc.Open() Else doc.NewPage()
            doc.Add(New Paragraph("Page " & i))
        Next
        doc.Close()
        Return path
    End Function

    ''' <summary>The pages' sizes as shown, a page drawn turned onto it (moved up by its height) marked so:
    ''' "201x500,500x202 turned". The file must be whole (read without repair).</summary>
    Private Shared Function Sizes(ByVal path As String) As String
        Dim r As New PdfReader(path)
        Assert.False(r.IsRebuilt())
        Sizes = String.Join(",", Enumerable.Range(1, r.NumberOfPages).Select(Function(n) r.GetPageSizeWithRotation(n).Width & "x" & r.GetPageSizeWithRotation(n).Height & If(Text.Encoding.ASCII.GetString(r.GetPageContent(n)).Contains("0 -1 1 0 0 " & r.GetPageSizeWithRotation(n).Height & " cm"), " turned", "")))
        r.Close()
    End Function

    ''' <summary>Answers a WinForms file dialog: the name typed into its name box, then its button.</summary>
    Private Shared Function Choose(ByVal file As String, ByVal button As String) As Action(Of Form)
        Return Sub(d)
                   ControlsOf(d).Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = file
                   ControlsOf(d).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub PageNumberBrowseButtonsTakeTheChosenFiles()
        WordToolkit.登录状态 = True
        Dim input As String = MakePdf("in.pdf", 2), output As String = IO.Path.Combine(Dir, "out.pdf")
        Dim frm = Opened(Of PDF加页码0)("加页码")
        Dialogs.Run(Sub() frm.输入PDF.PerformClick(), Choose(input, "Open"))
        Assert.Equal(input, frm.PDF选择文本框.Text)
        Dialogs.Run(Sub() frm.输出PDF.PerformClick(), Choose(output, "Save"))
        frm.Close()
        Assert.Equal(output, frm.PDF保存文本框.Text)
    End Sub

    ' With only the input chosen, the numbered copy is written beside it; a page turned by 90 is drawn
    ' turned back onto its turned size.
    <Fact>
    Public Sub PageNumbersGoBesideTheChosenInputAndKeepATurnedPageUpright()
        WordToolkit.登录状态 = True
        Environment.SetEnvironmentVariable("windir", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "windows"))
        Dim frm = Opened(Of PDF加页码0)("加页码")
        Dialogs.Run(Sub() frm.输入PDF.PerformClick(), Choose(MakePdf("in.pdf", 2, turned:=2), "Open"))
        frm.字体名称.Text = "DejaVu Sans"
        Dialogs.Run(Sub() frm.开始处理.PerformClick(), Sub(f) f.DialogResult = DialogResult.No)
        frm.Close()
        Assert.Equal("201x500,500x202 turned", Sizes(IO.Path.Combine(Dir, "PDF加页码.pdf")))
    End Sub

    <Fact>
    Public Sub MergeRefusesAnEmptyList_ReadsSinglePagesColonRangesAndTheRotationColumn_AndMergesAgain()
        Dim frm = Opened(Of PDF合并工具)("Button2")
        frm.智能加页.Checked = False
        Assert.Contains("没有文件可合并", Dialogs.Run(Sub() frm.合并.PerformClick()).Single())
        ' rows: path, pages, copies, range, rotation, shift
        frm.DataGridView1.Rows.Add(MakePdf("a.pdf", 3), 3, Nothing, "3,1:2", "90")
        frm.DataGridView1.Rows.Add(MakePdf("b.pdf", 2), 2, Nothing, "2", Nothing, "90")
        Dim merged As String = IO.Path.Combine(Dir, "a-合并.pdf")
        Assert.Contains("合并完成", Dialogs.Run(Sub() frm.合并.PerformClick()).Single())
        Assert.Equal("500x203 turned,500x201 turned,500x202 turned,202x500", Sizes(merged))
        ' a shorter merge over the first one's file, in the same session, 旋转 cleared
        frm.DataGridView1.Rows.RemoveAt(1)
        frm.DataGridView1.Rows(0).Cells(4).Value = ""
        Assert.Contains("合并完成", Dialogs.Run(Sub() frm.合并.PerformClick()).Single())
        frm.Close()
        Assert.Equal("203x500,201x500,202x500", Sizes(merged))
    End Sub

    <Fact>
    Public Sub WordToPdfFileDialogListsTheFilesTheListTakes()
        Dim frm = Opened(Of Word转PDF)("Word转PDF")
        frm.处理PDF.Checked = True
        For Each name In {"a.docx", "b.xlsx", "c.txt"}
            IO.File.WriteAllText(IO.Path.Combine(Dir, name), name & vbLf)
        Next
        Dim listed As String() = Nothing
        Dialogs.Run(Sub() frm.文件选择模式.PerformClick(), Sub(d)
                                                             Choose(Dir, "Open")(d)
                                                             Dim view = ControlsOf(d).OfType(Of ListView)().Single()
                                                             For i = 1 To 40 ' Mono fills the view as its messages run
                                                                 If view.Items.Count > 0 Then Exit For
                                                                 Application.DoEvents()
                                                                 Threading.Thread.Sleep(50)
                                                             Next
                                                             listed = view.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                                                             Choose("a.docx", "Open")(d)
                                                         End Sub)
        frm.Close()
        Assert.Equal({"a.docx", "b.xlsx"}, listed)
        Assert.Equal(IO.Path.Combine(Dir, "a.docx"), frm.ListView1.Items.Cast(Of ListViewItem)().Single().Text)
    End Sub

    <Fact>
    Public Sub WordToPdfMergesIntoTheFirstFilesNameAndAgain()
        Dim frm = Opened(Of Word转PDF)("Word转PDF")
        For Each name In {"a.docx", "b.docx"}
            IO.File.WriteAllText(IO.Path.Combine(Dir, name), name & vbLf)
            frm.ListView1.Items.Add(IO.Path.Combine(Dir, name))
        Next
        frm.保存目录.Text = IO.Path.Combine(Dir, "a.pdf")
        Dim run = Sub(pages As Integer)
                      Assert.Contains("处理完成", Dialogs.Run(Sub() frm.开始处理.PerformClick()).Single())
                      Assert.Equal(pages, Sizes(frm.保存目录.Text).Split(","c).Length)
                  End Sub
        ' the simple merge, then the full one (smart padding) over the same file, then that with one file less
        frm.智能添加偶数页.Checked = False
        run(2)
        frm.智能添加偶数页.Checked = True
        run(4)
        frm.ListView1.Items.RemoveAt(1)
        run(2)
        ' a folder in the box: either merge says it failed
        frm.保存目录.Text = Dir
        For Each smart In {True, False}
            frm.智能添加偶数页.Checked = smart
            Assert.Contains("合并失败", Dialogs.Run(Sub() frm.开始处理.PerformClick()).Single())
        Next
        frm.Close()
        Assert.Equal({"a.docx", "a.pdf", "b.docx"}, IO.Directory.GetFiles(Dir).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(s) s))
    End Sub
End Class
