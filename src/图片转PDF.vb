' Gathers picture files into a list view, lets the user reorder, remove or clear them, and writes
' them into one PDF whose page order is the list's item order. Pictures come from a file dialog, a
' scan of one folder, or drag and drop, and each of these adds rows that show the path and size.
' Adding pictures also proposes an output path beside the first picture, with a number added if
' that name is taken. Merging turns each picture into a one-page A4 PDF in a temp file, scaled to
' fit inside the margins typed in the form. It then copies every page of those files into the
' output and deletes the temp files.
Imports System.IO
Imports System.Text.RegularExpressions
Imports iTextSharp


Public Class 图片转PDF


    Private Sub 文件选择模式_Click(sender As Object, e As EventArgs) Handles 文件选择模式.Click
        Dim FD As New OpenFileDialog

        With FD
            .Title = "选择图片"
            .Multiselect = True
            .Filter = "支持以下图片格式 | *.bmp;*.jpg;*.png;*.gif;*.jpeg;*.|所有文件|*.*"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FN() As String = .FileNames

                For Each F As String In FN
                    Dim FI As New FileInfo(F)
                    Dim LVI As ListViewItem = ListView1.Items.Add(F)
                    ' Size is bytes divided by 1,000,000 and rounded to two places; e.g. 2,345,678
                    ' bytes shows as "2.35Mb".
                    LVI.SubItems.Add(Math.Round(FI.Length / 1000000, 2) & "Mb")
                Next

                保存目录.Text = 重名检测(Directory.GetParent(FN(0)).ToString & "\图片转PDF.pdf")
            Else
                Exit Sub
            End If

        End With
    End Sub

    ''' <summary>
    ''' Returns 目录 unchanged if no file exists there. Otherwise it tries "name (001).ext", "name
    ''' (002).ext" and so on in the same folder, and returns the first that is free. For example, an
    ''' existing "C:\a\图片转PDF.pdf" gives "C:\a\图片转PDF (001).pdf". The counter is padded to three
    ''' digits, so past 999 it simply grows longer.
    ''' </summary>
    Public Function 重名检测(ByVal 目录 As String)
        If System.IO.File.Exists(目录) Then
            Dim 编号 As Integer

            ' The loop is left only through the Return below.
            While True
                编号 += 1

                Dim 前半部分 As String = IO.Directory.GetParent(目录).FullName
                Dim 文件名 As String = Path.GetFileNameWithoutExtension(目录)
                Dim 后半部分 As String = Path.GetExtension(目录)
                Dim 完整的路径 As String = 前半部分 & "\" & 文件名 & " (" & 编号.ToString.PadLeft(3, "0") & ")" & 后半部分

                If Not System.IO.File.Exists(完整的路径) Then
                    Return 完整的路径
                End If
            End While
        Else
            Return 目录
        End If

    End Function

    Private Sub 目录选择模式_Click(sender As Object, e As EventArgs) Handles 目录选择模式.Click
        Dim FB As New FolderBrowserDialog
        Dim D As String

        With FB
            .Description = "选择包含图片的目录路径："

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                D = .SelectedPath
            Else
                Exit Sub
            End If
        End With

        Dim AL As New ArrayList
        获取目录文件(D, False, "\.jpeg$|\.jpg$|\.bmp$|\.png$|\.gif$", AL)
        Dim FI As FileInfo

        For Each A In AL
            FI = New FileInfo(A)
            Dim LVI As ListViewItem = ListView1.Items.Add(A)
            LVI.SubItems.Add(Math.Round(FI.Length / 1000000, 2) & "Mb")
        Next

        ' The output path is proposed only when the folder held at least one matching picture.
        If AL.Count > 0 Then 保存目录.Text = 重名检测(Directory.GetParent(AL(0)).ToString & "\图片转PDF.pdf")
    End Sub

    ''' <summary>
    ''' Appends to 数组 the paths in 目录 whose extension matches the regex 类型, ignoring case. With
    ''' 包含子目录 it recurses first, so files in subfolders come before the folder's own files.
    ''' </summary>
    Public Sub 获取目录文件(ByVal 目录 As String, ByVal 包含子目录 As Boolean, ByVal 类型 As String, ByRef 数组 As ArrayList)

        If 包含子目录 Then
            Dim 子目录() As String = Directory.GetDirectories(目录)

            For Each S As String In 子目录
                获取目录文件(S, 包含子目录, 类型, 数组)
            Next
        End If

        Dim 正则 As New Regex(类型, RegexOptions.IgnoreCase)
        Dim 文件() As String = Directory.GetFiles(目录)

        For Each F As String In 文件
            ' The regex is tested against the extension with its leading dot, e.g. ".JPG", which
            ' is why patterns like "\.jpg$" match.
            If 正则.IsMatch(Path.GetExtension(F)) Then
                数组.Add(F)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sorting is switched off first so the list doesn't re-sort and undo the swap. The moved item
    ''' is then selected and focused so that repeated clicks keep moving the same picture.
    ''' </summary>
    Private Sub 上移_Click(sender As Object, e As EventArgs) Handles 上移.Click
        With ListView1
            .Sorting = Windows.Forms.SortOrder.None
            If .FocusedItem Is Nothing Then Exit Sub
            Dim 索引 As Integer = .FocusedItem.Index

            If 索引 > 0 Then
                ' The two rows are swapped by writing clones into each other's slots; the clone of
                ' the upper row is taken before its slot is overwritten.
                Dim o As ListViewItem = .Items(索引 - 1).Clone()
                .Items(索引 - 1) = .Items(索引).Clone()
                .Items(索引) = o
                .Items(索引 - 1).Selected = True
                .FocusedItem = .Items(索引 - 1)
                .Focus()
            Else
                Exit Sub
            End If
        End With
    End Sub

    Private Sub 下移_Click(sender As Object, e As EventArgs) Handles 下移.Click
        With ListView1
            .Sorting = Windows.Forms.SortOrder.None
            If .FocusedItem Is Nothing Then Exit Sub
            Dim 索引 As Integer = .FocusedItem.Index

            ' The last row has nowhere to move, so it is left alone.
            If 索引 < .Items.Count - 1 Then
                Dim o As ListViewItem = .Items(索引 + 1).Clone()
                .Items(索引 + 1) = .Items(索引).Clone()
                .Items(索引) = o
                .Items(索引 + 1).Selected = True
                .FocusedItem = .Items(索引 + 1)
                .Focus()
            Else
                Exit Sub
            End If
        End With
    End Sub

    Private Sub 删除_Click(sender As Object, e As EventArgs) Handles 删除.Click
        With ListView1
            If .FocusedItem Is Nothing Then
                MsgBox("请选择要删除的项目！", MsgBoxStyle.OkOnly, Nothing)
            Else
                ' Only the focused row is removed, even if several rows are selected.
                .FocusedItem.Remove()
                Exit Sub
            End If
        End With
    End Sub

    Private Sub 清空_Click(sender As System.Object, e As System.EventArgs) Handles 清空.Click
        ListView1.Items.Clear()
    End Sub

    Private Sub 选择保存路径_Click(sender As Object, e As EventArgs) Handles 选择保存路径.Click
        Dim F As String
        Dim SF As New SaveFileDialog

        With SF
            .Title = "保存合并后的PDF："
            .Filter = "PDF文件 (*.pdf)|*.pdf"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                F = .FileName
            Else
                Exit Sub
            End If
        End With

        保存目录.Text = F
    End Sub

    ''' <summary>
    ''' Each click flips the list between ascending and descending: bAscending records the order
    ''' before the flip. Assigning the sorter sorts the list once, and clearing it straight after
    ''' keeps later swaps and additions where they are put.
    ''' </summary>
    Private Sub ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        With ListView1
            Dim cs As New ColumnSort(e.Column)
            cs.bAscending = ListView1.Sorting = Windows.Forms.SortOrder.Ascending
            If cs.bAscending Then
                ListView1.Sorting = Windows.Forms.SortOrder.Descending
            Else
                ListView1.Sorting = Windows.Forms.SortOrder.Ascending
            End If
            ListView1.ListViewItemSorter = cs
            ListView1.ListViewItemSorter = Nothing
        End With
    End Sub

#Region "合并处理"
    ''' <summary>
    ''' Each picture is first written to its own temporary PDF in the temp folder, then all of them
    ''' are merged into the output file, and the temporary files are deleted afterwards. A picture
    ''' that can't be read, or a merge that fails, is reported instead of success.
    ''' </summary>
    Private Sub 开始合并_Click(sender As Object, e As EventArgs) Handles 开始合并.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("您尚未登录，登录后才可以使用！")
            Exit Sub
        End If

        If ListView1.Items.Count = 0 Then
            MsgBox("你还没有选择任何图片")
            Exit Sub
        End If

        ' Both margins must be numeric here, because each picture's conversion reads and converts
        ' them again.
        If Not IsNumeric(左右边缘.Text) Or Not IsNumeric(上下边缘.Text) Then
            MsgBox("页边距须填数字，不能留空，你可以输入0")
            Exit Sub
        End If

        Dim 成功 As Boolean = True
        ' There is one slot per row. Slots after a failed row stay Nothing, and the cleanup loop
        ' skips them.
        Dim 转换结果(ListView1.Items.Count - 1) As String

        Dim PF As String = 保存目录.Text

        Probar.Maximum = ListView1.Items.Count
        Probar.Value = 0
        Probar.Step = 1

        Dim 索引 As Integer
        For Each 文件列表项 In ListView1.Items
            索引 += 1
            ' Each item gets a new file of its own in the temp folder, so no file of the user's is
            ' written over or deleted.
            Dim 临时PDF = Path.GetTempFileName()
            转换结果(索引 - 1) = 临时PDF
            Try
                每个图片转换为一个PDF(文件列表项.Text, 临时PDF)  '逐个转换为PDF
            Catch ex As Exception
                成功 = False : MsgBox("无法转换为PDF：" & 文件列表项.Text) : Exit For
            End Try
            Probar.PerformStep()
            ' Lets the form repaint and the progress bar move between conversions.
            Application.DoEvents()
        Next

        ' The merge runs only if every picture was converted, so a failed picture never yields a
        ' partial output.
        If 成功 AndAlso Not PDF合并(转换结果, PF) Then 成功 = False : MsgBox("合并失败！")  '集中合并

        ' The temp files are deleted whether the merge succeeded or not.
        For Each PDF As String In 转换结果  '清理临时文件
            If PDF IsNot Nothing Then File.Delete(PDF)
        Next

        If 成功 AndAlso MsgBox("转换成功！是否立即查看？", vbYesNo) = vbYes Then
            ' Opens the folder that holds the output file, not the PDF itself.
            Process.Start(Directory.GetParent(保存目录.Text).FullName)
        End If
    End Sub

    ''' <summary>
    ''' Writes the picture as the only page of a new A4 PDF at DST. A picture taller than wide gets
    ''' a portrait page; any other, square included, gets a landscape page. Each margin value is
    ''' subtracted once from a whole dimension. For example, a portrait A4 page is 595×842 points,
    ''' so margins 20 and 30 let the picture fit within 575×812, keeping its proportions.
    ''' </summary>
    Public Sub 每个图片转换为一个PDF(ByVal DF As String, ByVal DST As String)
        ' The picture is read before the output is opened, so one that can't be read leaves no open file.
        Dim PHOTO As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(DF)
        Dim 文档 As New iTextSharp.text.Document()
        Dim writer As iTextSharp.text.pdf.PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(文档, New FileStream(DST, FileMode.Create))

        '页边距
        文档.SetMargins(0.0F, 0.0F, -8.0F, 0.0F)
        writer.SetPdfVersion(iTextSharp.text.pdf.PdfWriter.PdfVersion17)
        ' BEST_COMPRESSION is zlib's strongest level, 9.
        writer.CompressionLevel = iTextSharp.text.pdf.PdfStream.BEST_COMPRESSION

        '根据图片比例调整PDF方向
        If PHOTO.Height > PHOTO.Width Then
            ' ScaleToFit shrinks or enlarges the picture to the largest size within the box, so
            ' the gap left over becomes the visible margin.
            PHOTO.ScaleToFit(iTextSharp.text.PageSize.A4.Width - Convert.ToDouble(左右边缘.Text), iTextSharp.text.PageSize.A4.Height - Convert.ToDouble(上下边缘.Text))
        Else
            文档.SetPageSize(iTextSharp.text.PageSize.A4.Rotate)
            PHOTO.ScaleToFit(iTextSharp.text.PageSize.A4.Height - Convert.ToDouble(左右边缘.Text), iTextSharp.text.PageSize.A4.Width - Convert.ToDouble(上下边缘.Text))
        End If

        ' The picture is centred horizontally.
        PHOTO.Alignment = iTextSharp.text.Element.ALIGN_CENTER
        文档.Open()
        文档.Add(PHOTO)
        文档.Close()
    End Sub

    ''' <summary>
    ''' Copies every page of each PDF in DF, in order, into a new PDF at DST. Returns True only when
    ''' all pages were written. An empty DF or any exception leaves the result False.
    ''' </summary>
    Public Function PDF合并(ByVal DF() As String, ByVal DST As String) As Boolean
        Dim DOUCD As Boolean = False
        Dim fileIndex As Integer = 0
        Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
        Dim fileCount As Integer = 0
        Dim pageCount As Integer = 0
        Dim outpdf As iTextSharp.text.Document = Nothing
        Dim writer As iTextSharp.text.pdf.PdfWriter = Nothing
        Dim cb As iTextSharp.text.pdf.PdfContentByte = Nothing
        Dim imp As iTextSharp.text.pdf.PdfImportedPage = Nothing
        Dim rotation As Integer = 0

        Try
            fileCount = DF.Length
            If fileCount > 0 Then
                ' The first file is opened before the output document because the output's first
                ' page size is taken from its page 1.
                reader = New iTextSharp.text.pdf.PdfReader(DF(fileIndex))
                pageCount = reader.NumberOfPages
                outpdf = New iTextSharp.text.Document(reader.GetPageSizeWithRotation(1))
                writer = iTextSharp.text.pdf.PdfWriter.GetInstance(outpdf, New FileStream(DST, FileMode.Create))
                With outpdf
                    .Open()
                End With
                cb = writer.DirectContent

                ' At the top of each pass, reader and pageCount belong to DF(fileIndex).
                While fileIndex < fileCount
                    Dim li As Integer = 0
                    While li < pageCount
                        li += 1
                        ' The size must be set before NewPage, because it applies to the page that
                        ' NewPage starts.
                        outpdf.SetPageSize(reader.GetPageSizeWithRotation(li))
                        outpdf.NewPage()
                        imp = writer.GetImportedPage(reader, li)
                        rotation = reader.GetPageRotation(li)
                        ' Rotated pages are drawn with a matrix that turns the content back. For
                        ' 90, (0,-1,1,0) rotates it and the offset of the page height lifts it
                        ' back onto the page.
                        If rotation = 90 Then
                            cb.AddTemplate(imp, 0, -1.0F, 1.0F, 0, 0, reader.GetPageSizeWithRotation(li).Height)
                        ElseIf rotation = 270 Then
                            cb.AddTemplate(imp, 0, 1.0F, -1.0F, 0, reader.GetPageSizeWithRotation(li).Width + 60, -30)
                        Else
                            cb.AddTemplate(imp, 1.0F, 0, 0, 1.0F, 0, 0)
                        End If
                    End While

                    fileIndex += 1
                    ' The next file is opened only if one remains, so the loop ends with the last
                    ' reader's pages done.
                    If fileIndex < fileCount Then
                        reader = New iTextSharp.text.pdf.PdfReader(DF(fileIndex))
                        pageCount = reader.NumberOfPages
                    End If
                End While
                ' Closing the document finishes writing the file at DST.
                outpdf.Close()
                PDF合并 = True
            End If
        Catch ex As Exception
            Exit Function
        End Try

    End Function
#End Region

    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles ListView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.[All]
        End If
    End Sub

    ''' <summary>
    ''' Dropped files are added without checking their extension. The output path is proposed from
    ''' the folder of the first dropped entry.
    ''' </summary>
    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles ListView1.DragDrop
        Dim file() As String = e.Data.GetData(DataFormats.FileDrop)

        For Each A As String In file
            ' A dropped folder is not a picture and has no length: it is skipped.
            If Directory.Exists(A) Then Continue For
            Dim FI As New FileInfo(A)
            Dim LVI As ListViewItem = ListView1.Items.Add(A)
            LVI.SubItems.Add(Math.Round(FI.Length / 1000000, 2) & "Mb")
        Next

        保存目录.Text = 重名检测(Directory.GetParent(file(0)).ToString & "\图片转PDF.pdf")
    End Sub

    Private Sub 图片转PDF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
