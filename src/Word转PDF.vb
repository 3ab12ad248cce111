' A Windows Forms window that gathers Office documents into a list, converts each one to PDF
' through the running Word instance and can merge the results into one PDF with iTextSharp. Files
' come in from a file dialog, a folder scan through 获取目录文件 (optionally recursive) or drag and
' drop, and each list entry holds the full path plus a size column in megabytes. The 保存目录 box
' holds a folder in single-file mode and a .pdf target path in merge mode. The add-file handlers
' and the two mode checkboxes switch it between these forms, using 重名检测 to choose a name not
' already on disk. The start handler reads the list top to bottom, so the move buttons and column
' sorting set the page order of a merged PDF.
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.ComponentModel


Public Class Word转PDF
    ''' <summary>
    ''' Holds the pin button's original back color. It is captured on the first click, while still
    ''' empty, so that un-pinning can restore it.
    ''' </summary>
    Dim 置顶颜色 As Color
    Public myapi = New API.Window

    Public Sub New()
        InitializeComponent()
        ' The click handler has no Handles clause, so this line is what connects the start button
        ' to the conversion routine.
        AddHandler 开始处理.Click, AddressOf 开始处理_Click
    End Sub

    ''' <summary>
    ''' Converts each listed file to PDF through Word (open, save as PDF, close) into the save folder;
    ''' with merge on, the PDFs go to the temp folder, apart from the target, are merged into the
    ''' path in the box and then removed.
    ''' </summary>
    Private Sub 开始处理_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListView1.Items.Count = 0 Then MsgBox("没有文件可处理！") : Exit Sub
        Dim app As Microsoft.Office.Interop.Word.Application = AddInHost.AddInContext.ThisAddIn.Application
        ' In merge mode 保存目录 holds the target file path rather than a folder, so the per-file PDFs
        ' are written to the system temp folder instead.
        Dim 目录 As String = If(合并成一个PDF.Checked, IO.Path.GetTempPath(), 保存目录.Text)
        Dim pdfs As New List(Of String)
        ProgressBar1.Maximum = ListView1.Items.Count
        ProgressBar1.Value = 0
        For Each item As ListViewItem In ListView1.Items
            进度条文件名.Text = IO.Path.GetFileName(item.Text)
            ' If report.pdf already exists in the folder, 重名检测 returns report(001).pdf. Two listed
            ' files with the same base name therefore get distinct PDFs, because the first is
            ' already on disk when the second is named.
            Dim pdf As String = 重名检测(IO.Path.Combine(目录, IO.Path.GetFileNameWithoutExtension(item.Text) & ".pdf"))
            ' The document opens without a window and is closed without saving right after export,
            ' which leaves the source file unchanged.
            Dim doc As Microsoft.Office.Interop.Word.Document = app.Documents.Open(item.Text, Visible:=False)
            doc.SaveAs2(FileName:=pdf, FileFormat:=Microsoft.Office.Interop.Word.WdSaveFormat.wdFormatPDF)
            doc.Close(Microsoft.Office.Interop.Word.WdSaveOptions.wdDoNotSaveChanges)
            pdfs.Add(pdf)
            ProgressBar1.Value += 1
            ' Lets the progress bar and label repaint during this long blocking loop.
            Application.DoEvents()
        Next
        If 合并成一个PDF.Checked Then
            ' Smart padding takes the full merge (page sizes and rotation kept); otherwise the simple
            ' merge with the manual even-page option.
            ' A merge that fails (the box names a folder, say) is reported instead of "done".
            Dim 合并成功 As Boolean
            If 智能添加偶数页.Checked Then
                合并成功 = PDF合并(pdfs, True, 保存目录.Text)
            Else
                合并成功 = PDF简单合并(pdfs, PDF偶数页.Checked, 保存目录.Text)
            End If
            ' The temporary PDFs are deleted whether or not the merge succeeded, so a failed merge
            ' leaves none of them behind.
            For Each f In pdfs
                IO.File.Delete(f)
            Next
            If Not 合并成功 Then MsgBox("合并失败！") : Exit Sub
        End If
        进度条文件名.Text = "完成"
        MsgBox("处理完成！")
    End Sub

    Private Sub 文件选择模式_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 文件选择模式.Click
        Dim dlg As New OpenFileDialog
        Dim filename() As String, file As String

        ' reg is the filter for Excel mode: it accepts txt but not odt. reg2 is for the case where
        ' neither mode box is checked and admits only Excel files. Both test only the extension,
        ' and IgnoreCase lets ".DOCX" match.
        Dim reg = New Regex("\.(xls|xlsx|doc|docx|txt)$", RegexOptions.IgnoreCase)
        Dim reg2 = New Regex("\.(xls|xlsx)$", RegexOptions.IgnoreCase)
        Dim ext As String

        With dlg
            .Title = "选择文件"
            .Multiselect = True
            ' CheckState converts to Boolean here: Unchecked is False, while Checked and
            ' Indeterminate are True.
            If 处理Excel文件.CheckState Then
                .Filter = "可执行文件(*.doc,*.docx,*.xls,*.xlsx,*.pdf;,*.odt)|*.docx?;*.xlsx?;,*.pdf;,*.odt"
            Else
                .Filter = "Office文件(*.doc;*.docx;*.xls;*.xlsx;*.odt)|*.doc;*.docx;*.xls;*.xlsx;*.odt"
            End If
            If .ShowDialog = DialogResult.OK Then
                filename = .FileNames
            Else
                Exit Sub
            End If
        End With


        ' The dialog filter only limits what is shown, so each returned name is checked again
        ' against the current mode's pattern, and names that do not match are skipped silently.
        For Each file In filename
            ext = IO.Path.GetExtension(file)
            If 处理Excel文件.CheckState Then
                If Not reg.IsMatch(ext) Then Continue For
                With New IO.FileInfo(file)
                    Dim mItem = ListView1.Items.Add(file)
                    ' Size is shown in decimal megabytes rounded to two places, for example
                    ' 1,234,567 bytes / 1,000,000 gives 1.23, shown as "1.23M".
                    mItem.SubItems.Add(System.Math.Round((.Length / 1000000), 2) & "M")
                End With
            Else
                If 处理PDF.CheckState Then
                    If Not New Regex("\.(doc|docx|xls|xlsx|odt)$", RegexOptions.IgnoreCase).IsMatch(ext) Then Continue For
                    With New IO.FileInfo(file)
                        Dim mItem = ListView1.Items.Add(file)
                        mItem.SubItems.Add(System.Math.Round((.Length / 1000000), 2) & "M")
                    End With
                Else
                    If Not reg2.IsMatch(ext) Then Continue For
                    With New IO.FileInfo(file)
                        Dim mItem = ListView1.Items.Add(file)
                        mItem.SubItems.Add(System.Math.Round((.Length / 1000000), 2) & "M")
                    End With
                End If
            End If
        Next
        With Me
            ' The save box takes the folder of the first chosen file, even if that file was
            ' filtered out. The array has at least one entry because the dialog returned OK.
            .保存目录.Text = IO.Directory.GetParent(filename(0)).ToString
            ' For a drive root, GetParent gives "C:\", and appending "\" makes "C:\\". The Replace
            ' collapses that so the merge target becomes C:\a.pdf.
            If 合并成一个PDF.Checked Then .保存目录.Text = 重名检测(Me.保存目录.Text & "\" & "a.pdf").Replace("\\", "\")
        End With
    End Sub

    Private Sub 目录选择模式_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 目录选择模式.Click
        Dim dlg As New FolderBrowserDialog
        Dim path As String

        With dlg
            .Description = "选择目录"
            If .ShowDialog = DialogResult.OK Then
                path = .SelectedPath
            Else
                Exit Sub
            End If
        End With

        Dim myFiles As ArrayList
        myFiles = New ArrayList

        ' Four option combinations choose three patterns: with Excel and PDF checked,
        ' xls/xlsx/doc/docx/txt; with PDF only, doc/docx/xls/xlsx/odt; with Excel only or neither,
        ' xls/xlsx.
        If 处理Excel文件.CheckState Then
            If 处理PDF.CheckState Then
                获取目录文件(path, 递归.CheckState, "\.(xls|xlsx|doc|docx|txt)$", myFiles)
            Else
                获取目录文件(path, 递归.CheckState, "\.(xls|xlsx)$", myFiles)
            End If
        Else
            If 处理PDF.CheckState Then
                获取目录文件(path, 递归.CheckState, "\.(doc|docx|xls|xlsx|odt)$", myFiles)
            Else
                获取目录文件(path, 递归.CheckState, "\.(xls|xlsx)$", myFiles)
            End If
        End If

        ' Found files are appended after any entries already listed, and a path that is already
        ' present is added again.
        For Each file In myFiles
            Dim myFile = New IO.FileInfo(file)
            Dim mItem As ListViewItem = Me.ListView1.Items.Add(file)
            mItem.SubItems.Add(System.Math.Round((myFile.Length / 1000000), 2) & "M")
        Next
        ' Unlike the file-dialog path, the save box becomes the scanned folder itself rather than
        ' a file's parent.
        Me.保存目录.Text = path
        If 合并成一个PDF.Checked Then
            Me.保存目录.Text = 重名检测(Me.保存目录.Text & "\" & "a.pdf").Replace("\\", "\")
        End If
    End Sub

    Private Sub 置顶_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 置顶.Click
        If 置顶颜色.IsEmpty Then
            置顶颜色 = Me.置顶.BackColor
        End If
        ' The button caption doubles as the pin state: "置顶" means not pinned, and each click
        ' toggles both the caption and TopMost.
        If 置顶.Text = "置顶" Then
            置顶.Text = "取消置顶"
            置顶.BackColor = Color.FromArgb(233, 93, 230)
            Me.TopMost = True
        Else
            置顶.Text = "置顶"
            Me.TopMost = False
            置顶.BackColor = 置顶颜色
        End If
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        '对listview 的某列进行排序，支持多列升降序排列
        Dim sort As New ColumnSort(e.Column)
        ' bAscending receives the order that was in effect before this click, and Sorting is then
        ' flipped, so repeated clicks on a column alternate between ascending and descending.
        sort.bAscending = (Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending)
        If sort.bAscending Then
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Descending
        Else
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        End If
        Me.ListView1.ListViewItemSorter = sort
    End Sub

    Private Sub 上移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移.Click
        ' Sorting is turned off first so the control does not re-sort after the swap and undo the
        ' manual move. The list order is also the conversion and merge order.
        ListView1.Sorting = SortOrder.None
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim index As Integer = ListView1.FocusedItem.Index
        Dim a As ListViewItem
        ' The first entry has no predecessor, so it cannot move up.
        If index > 0 Then
            '将选中项的上一项的数值保存到 a 变量
            a = ListView1.Items(index - 1).Clone
            '将选中项的上一项替换为选中项复制的数值
            ListView1.Items(index - 1) = ListView1.Items(index).Clone
            '将选中项数值替换为上一项的数值
            ListView1.Items(index) = a
            '设定当前 ListView 上选中项为选中的上一项
            ListView1.Items(index - 1).Selected = True
            ' Focus follows the moved item, so repeated clicks keep moving the same file.
            ListView1.FocusedItem = ListView1.Items(index - 1)
            ListView1.Focus()
        End If
    End Sub

    Private Sub 下移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移.Click
        ListView1.Sorting = SortOrder.None
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim index As Integer = ListView1.FocusedItem.Index
        Dim a As ListViewItem
        ' The last entry cannot move down.
        If index < ListView1.Items.Count - 1 Then
            '将选中项的下一项的数值保存到 a 变量
            a = ListView1.Items(index + 1).Clone
            '将选中项的下一项替换为选中项复制的数值
            ListView1.Items(index + 1) = ListView1.Items(index).Clone
            '将选中项数值替换为下一项的数值
            ListView1.Items(index) = a
            '设定当前 ListView 上选中项为选中项的下一项
            ListView1.Items(index + 1).Selected = True
            ' Keeps the moved file focused so further clicks keep moving it down.
            ListView1.FocusedItem = ListView1.Items(index + 1)
            ListView1.Focus()
        End If

    End Sub

    Private Sub 删除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除.Click
        If ListView1.FocusedItem Is Nothing Then
            MsgBox("没有文件可删除！")
        Else
            ' Only the focused item is removed, not every selected item.
            With ListView1.FocusedItem
                .Remove()
            End With
        End If
    End Sub

    Private Sub 清空_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清空.Click
        With ListView1.Items
            .Clear()
        End With
    End Sub

    Private Sub 选择保存路径_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选择保存路径.Click
        Dim dlg As New FolderBrowserDialog
        Dim path As String

        With dlg
            .Description = "选择目标目录"
            If .ShowDialog = DialogResult.OK Then
                path = .SelectedPath
            Else
                Exit Sub
            End If
        End With
        Me.保存目录.Text = path

    End Sub

    ''' <summary>
    ''' Returns bare file names, without directory, for files directly inside mdir; subfolders are
    ''' not read. The Mid test appends a trailing backslash when one is missing.
    ''' </summary>
    Public Function 获取根目录文件(ByVal mdir As String) As ArrayList
        Dim myFiles As ArrayList
        myFiles = New ArrayList

        mdir = IIf(Mid(mdir, mdir.Length, 1) <> "\", mdir & "\", mdir)

        With New IO.DirectoryInfo(mdir)
            Dim myFile = .GetFiles

            For Each f In myFile
                myFiles.Add(f.Name)
            Next
            获取根目录文件 = myFiles
        End With

    End Function

    ''' <summary>
    ''' Walks depth first: files in subfolders are added before the folder's own files. A root
    ''' holding a.docx and sub\b.docx yields sub\b.docx, then a.docx. ext is a regex tested against
    ''' each file's extension.
    ''' </summary>
    Public Sub 获取目录文件(ByVal mdir As String, ByVal 是否递归 As Boolean, ByVal ext As String, ByRef myFiles As ArrayList)
        If 是否递归 Then
            For Each dir As String In IO.Directory.GetDirectories(mdir)
                获取目录文件(dir, 是否递归, ext, myFiles)
            Next
        End If
        Dim extRegex As New Regex(ext, RegexOptions.IgnoreCase)
        For Each file In IO.Directory.GetFiles(mdir)
            If extRegex.IsMatch(IO.Path.GetExtension(file)) Then myFiles.Add(file)
        Next

    End Sub

    ''' <summary>
    ''' Returns mFile unchanged when no such file exists. Otherwise it tries name(001), name(002)
    ''' and so on, padded to three digits, until a free name is found.
    ''' </summary>
    Public Function 重名检测(ByVal mFile As String)

        Dim i As Integer
        Dim 临文件 As String
        If Not IO.File.Exists(mFile) Then
            临文件 = mFile
        Else
            Do While True
                i += 1
                Dim dir = IO.Directory.GetParent(mFile).FullName
                ' Trailing groups such as "(001)" are stripped before numbering, so a clash on
                ' a(001).pdf produces a(002).pdf rather than a(001)(001).pdf. The pattern only
                ' matches groups that start with 0.
                Dim filename = New Regex("(\(0\d+\))+$").Replace(IO.Path.GetFileNameWithoutExtension(mFile), "")
                Dim fileext = IO.Path.GetExtension(mFile)

                临文件 = dir & "\" & filename & "(" & i.ToString.PadLeft(3, "0") & ")" & fileext
                If Not IO.File.Exists(临文件) Then
                    Exit Do
                End If
            Loop
        End If
        Return 临文件
    End Function


    ''' <summary>
    ''' Each output page takes its source page's rotated size before NewPage, so pages keep their
    ''' own dimensions. The function returns True only when the list is non-empty and nothing
    ''' throws; an empty list or any exception leaves the default False.
    ''' </summary>
    Public Function PDF合并(ByVal 文件组 As List(Of String), ByVal 是否添加偶数页 As Boolean, ByVal filename As String) As Boolean
        Dim file_count As Integer = 0
        Dim t As Integer = 0
        Dim ff As String
        Dim pdfreader As iTextSharp.text.pdf.PdfReader = Nothing
        Dim pagecount As Integer = 0
        Dim document As iTextSharp.text.Document = Nothing
        Dim writer As iTextSharp.text.pdf.PdfWriter = Nothing
        Dim cb As iTextSharp.text.pdf.PdfContentByte = Nothing
        Dim page As iTextSharp.text.pdf.PdfImportedPage = Nothing
        Dim rotate As Integer = 0
        Try
            file_count = 文件组.Count
            If file_count >= 1 Then
                ff = 文件组(t)
                pdfreader = New iTextSharp.text.pdf.PdfReader(ff)
                pagecount = pdfreader.NumberOfPages
                document = New iTextSharp.text.Document(pdfreader.GetPageSizeWithRotation(1))
                ' FileMode.Create overwrites any existing file at the target path.
                Dim fs As New FileStream(filename, FileMode.Create)
                writer = iTextSharp.text.pdf.PdfWriter.GetInstance(document, fs)
                With document
                    .Open()
                End With
                cb = writer.DirectContent
                ' The reader for the first file is opened above. Each later file's reader is
                ' opened at the end of the previous iteration, together with its page count.
                Do While t < file_count
                    Dim j As Integer = 0
                    Do While j < pagecount
                        j += 1
                        document.SetPageSize(pdfreader.GetPageSizeWithRotation(j))
                        document.NewPage()
                        page = writer.GetImportedPage(pdfreader, j)
                        rotate = pdfreader.GetPageRotation(j)
                        ' A page whose /Rotate is 90, 180 or 270 is imported unrotated, so the
                        ' transform turns it back upright and shifts it onto the page by the rotated
                        ' height, width or both. Unrotated pages are placed 1:1 at the origin.
                        If rotate = 90 Then
                            cb.AddTemplate(page, 0, -1, 1, 0, 0, pdfreader.GetPageSizeWithRotation(j).Height)
                        ElseIf rotate = 180 Then
                            cb.AddTemplate(page, -1, 0, 0, -1, pdfreader.GetPageSizeWithRotation(j).Width, pdfreader.GetPageSizeWithRotation(j).Height)
                        ElseIf rotate = 270 Then
                            cb.AddTemplate(page, 0, 1, -1, 0, pdfreader.GetPageSizeWithRotation(j).Width, 0)
                        Else
                            cb.AddTemplate(page, 1, 0, 0, 1, 0, 0)
                        End If
                    Loop
                    If 是否添加偶数页 Then
                        ' A file with an odd page count gets one padding page holding an empty
                        ' one-column table, so the blank page is kept. A 3-page file thus becomes
                        ' 4 pages, and the next file starts on page 5.
                        If pagecount Mod 2 = 1 Then
                            document.NewPage()
                            document.Add(New iTextSharp.text.Table(1))
                        End If
                    End If
                    t += 1
                    If t < file_count Then
                        ff = 文件组(t)
                        pdfreader = New iTextSharp.text.pdf.PdfReader(ff)
                        pagecount = pdfreader.NumberOfPages
                    End If
                Loop
                document.Close()
                fs.Close()
                PDF合并 = True
            End If
        Catch ex As System.Exception
        End Try
    End Function

    ''' <summary>
    ''' Every page is placed at the origin at full scale with no rotation handling. The document's
    ''' page size is set once, from page 1 of the first file, and then applies to all output pages.
    ''' An empty list throws on 文件组(0), which is caught and returns False.
    ''' </summary>
    Public Shared Function PDF简单合并(ByVal 文件组 As List(Of String), ByVal 是否添加偶数页 As Boolean, ByVal filename As String) As Boolean
        Try
            Dim reader As New iTextSharp.text.pdf.PdfReader(文件组(0))
            Dim pageSize As New iTextSharp.text.Rectangle(reader.GetPageSizeWithRotation(1))
            Dim document As New iTextSharp.text.Document(pageSize)
            Dim fs As New FileStream(filename, FileMode.Create)
            Dim writer As iTextSharp.text.pdf.PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(document, fs)
            document.Open()
            Dim cb As iTextSharp.text.pdf.PdfContentByte = writer.DirectContent
            Dim page As iTextSharp.text.pdf.PdfImportedPage
            Dim page_count As Integer
            For i = 0 To 文件组.Count - 1
                reader = New iTextSharp.text.pdf.PdfReader(文件组(i))
                page_count = reader.NumberOfPages
                For j = 1 To page_count
                    document.NewPage()
                    page = writer.GetImportedPage(reader, j)
                    cb.AddTemplate(page, 0, 0)
                Next
                If 是否添加偶数页 Then
                    ' Uses the same odd-page padding as PDF合并, controlled by the manual even-page
                    ' option.
                    If page_count Mod 2 = 1 Then
                        document.NewPage()
                        document.Add(New iTextSharp.text.Table(1))
                    End If
                End If
            Next
            document.Close()
            fs.Close()
            PDF简单合并 = True
        Catch ex As System.Exception
        End Try
    End Function

    ''' <summary>
    ''' Deletes only the .pdf files directly in mDir, without recursing. A folder that does not
    ''' exist is left alone.
    ''' </summary>
    Public Sub 删除目录下所有PDF(ByVal mDir As String)
        With New IO.DirectoryInfo(mDir)
            If .Exists Then
                Dim myFile As IO.FileInfo() = .GetFiles("*.pdf")

                For Each f In myFile
                    IO.File.Delete(mDir & "\" & f.Name)
                Next
            Else
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Word转PDF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without AllowDrop the list would never receive the DragEnter and DragDrop events handled
        ' below.
        Me.ListView1.AllowDrop = True
        ' The manual even-page box is disabled while smart padding is on, because the start
        ' handler ignores it in that case. Checking 开始新节 disables and clears smart padding;
        ' otherwise smart padding is enabled and checked.
        PDF偶数页.Enabled = IIf(智能添加偶数页.CheckState, False, True)
        智能添加偶数页.Enabled = IIf(开始新节.CheckState, False, True)
        智能添加偶数页.Checked = IIf(开始新节.CheckState, False, True)
    End Sub

    Private Sub 智能添加偶数页_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 智能添加偶数页.CheckedChanged
        With Me
            .PDF偶数页.Enabled = IIf(.智能添加偶数页.CheckState, False, True)
        End With
    End Sub

    Private Sub 开始新节_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始新节.CheckedChanged
        With Me
            .智能添加偶数页.Enabled = IIf(.开始新节.CheckState, False, True)
            .智能添加偶数页.Checked = IIf(.开始新节.CheckState, False, True)
        End With
    End Sub

    Private Sub 合并成一个PDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 合并成一个PDF.CheckedChanged
        With Me
            ' Runs on every check change. The box becomes a free a.pdf path inside the current
            ' folder, unless it already ends in .pdf.
            If Strings.Right(.保存目录.Text, 4).ToLower <> ".pdf" Then
                .保存目录.Text = 重名检测(.保存目录.Text & "\" & "a.pdf")
            End If

        End With
    End Sub

    Private Sub 生成单个PDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 生成单个PDF.CheckedChanged
        With Me
            If Strings.Right(.保存目录.Text, 4).ToLower = ".pdf" Then
                ' Cuts the box back to the folder before the last backslash, for example
                ' C:\docs\a.pdf becomes C:\docs.
                .保存目录.Text = Strings.Left(.保存目录.Text, InStrRev(Me.保存目录.Text, "\") - 1)
            End If
        End With
    End Sub

    Private Sub 递归_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 递归.CheckedChanged
    End Sub

    Private Sub 处理PDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 处理PDF.CheckedChanged
    End Sub
    Private w As Double
    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' An unset Double compares equal to Nothing (0), so w records the first width seen. The
        ' columns take 75% and 15% of the form width, so at 800 wide they are 600 and 120.
        If w = Nothing Then w = Me.Width
        ListView1.Columns(0).Width = Me.Width * 0.75
        ListView1.Columns(1).Width = Me.Width * 0.15
    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        ' 判断拖拽对象中所附带的数据是否为文件。
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' 允许所有拖拽效果。
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        ' Dropped paths go through the same mode filters as the file dialog, and the save box is
        ' then derived from the first dropped path in the same way.
        Dim filename() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim file As String
        Dim reg = New Regex("\.(xls|xlsx|doc|docx|txt)$", RegexOptions.IgnoreCase)
        Dim reg2 = New Regex("\.(xls|xlsx)$", RegexOptions.IgnoreCase)
        Dim ext As String

        For Each file In filename
            ext = IO.Path.GetExtension(file)
            If 处理Excel文件.CheckState Then
                If Not reg.IsMatch(ext) Then Continue For
                With New IO.FileInfo(file)
                    Dim mItem = ListView1.Items.Add(file)
                    mItem.SubItems.Add(System.Math.Round((.Length / 1000000), 2) & "M")
                End With
            Else
                If 处理PDF.CheckState Then
                    If Not New Regex("\.(doc|docx|xls|xlsx|odt)$", RegexOptions.IgnoreCase).IsMatch(ext) Then Continue For
                    With New IO.FileInfo(file)
                        Dim mItem = ListView1.Items.Add(file)
                        mItem.SubItems.Add(System.Math.Round((.Length / 1000000), 2) & "M")
                    End With
                Else
                    If Not reg2.IsMatch(ext) Then Continue For
                    With New IO.FileInfo(file)
                        Dim mItem = ListView1.Items.Add(file)
                        mItem.SubItems.Add(System.Math.Round((.Length / 1000000), 2) & "M")
                    End With
                End If
            End If
        Next

        Me.保存目录.Text = IO.Directory.GetParent(filename(0)).ToString
        If Me.合并成一个PDF.Checked Then Me.保存目录.Text = 重名检测(Me.保存目录.Text & "\" & "a.pdf").Replace("\\", "\")
    End Sub
End Class
