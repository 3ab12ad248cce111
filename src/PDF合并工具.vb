' Collects PDF files in DataGridView1 and then merges or encrypts them with iTextSharp. Word files
' are first saved as PDF through Word, and the list holds the PDF instead. Adding rows, by dialog
' or by drag and drop, fills column 0 with the path, column 1 with the page count and the last
' column with the size in MB. 合并_Click copies every data row into a two-dimensional string array
' for MergePdfFiles, which also reads the copies, page range, rotation and shift columns. The move
' handlers swap cell values rather than rows, and index arithmetic throughout assumes the grid's
' trailing placeholder row.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Text.RegularExpressions
Imports Word = Microsoft.Office.Interop.Word
Public Class PDF合并工具

    ''' <summary>
    ''' 合并_Click carries no Handles clause, so it is attached to 合并.Click here, after
    ''' InitializeComponent has created the control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler 合并.Click, AddressOf 合并_Click
    End Sub

    Private Sub 添加PDF_Click(sender As Object, e As EventArgs) Handles 添加PDF.Click
        ' Multiselect lets one dialog add several files, each becoming one grid row in the order
        ' FileNames returns them.
        Dim FileDialog As New OpenFileDialog
        With FileDialog
            .Multiselect = True
            .Filter = "Pdf文件|*.pdf|Word文件|*.docx|所有文件|*.*"
        End With

        If FileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim itmX() As String
            itmX = FileDialog.FileNames
            Dim itm As String
            Dim file_size As System.IO.FileInfo
            Dim num_added As Integer = 0
            Dim pdf As iTextSharp.text.pdf.PdfReader = Nothing
            Dim num_page As Integer
            Dim cols As Integer = DataGridView1.Columns.Count
            ' The grid keeps a trailing placeholder row for user input, so Count - 1 is its index.
            ' Each Rows.Add() inserts just above it, so num_added + rows is the row that was just
            ' added.
            Dim rows As Integer = DataGridView1.Rows.Count - 1
            ' Matches names ending in .docx or .doc in any case: "a.DOCX" matches, but
            ' "a.docx.bak" does not.
            Dim r As Regex = New Regex("\.(docx|doc)$", RegexOptions.IgnoreCase)
            For Each itm In itmX
                If r.IsMatch(itm) Then
                    转换word为PDF(itm)
                    ' Rebuilds the path that 转换word为PDF saved to (same folder, same base name,
                    ' .pdf), so the reader below opens the converted file.
                    itm = Path.GetDirectoryName(itm) + "\" + Path.GetFileNameWithoutExtension(itm) + ".pdf"
                End If
                file_size = New System.IO.FileInfo(itm)
                ' Example: with two data rows the placeholder is at index 2, so rows = 2. The
                ' first file lands at row 2 and the second at row 3.
                DataGridView1.Rows.Add()
                DataGridView1.Rows(num_added + rows).Cells(0).Value = itm
                pdf = New iTextSharp.text.pdf.PdfReader(itm)
                num_page = pdf.NumberOfPages
                DataGridView1.Rows(num_added + rows).Cells(1).Value = num_page
                ' Size is in decimal megabytes, rounded to two places: 2,345,678 bytes shows as
                ' 2.35MB.
                DataGridView1.Rows(num_added + rows).Cells(cols - 1).Value = Math.Round(file_size.Length / 1000000, 2) & "MB"
                num_added += 1
            Next
        End If
    End Sub

    '删除文档
    Private Sub 删除PDF_Click(sender As Object, e As EventArgs) Handles 删除PDF.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            ' The placeholder row can be selected but not removed, so it is skipped.
            If row.IsNewRow = False Then
                DataGridView1.Rows.Remove(row)
            End If
        Next
    End Sub

    '清空文档
    Private Sub 清空_Click(sender As Object, e As EventArgs) Handles 清空.Click
        ' Leaves only the placeholder row, so the merge and encrypt handlers then see Rows.Count
        ' below 2 and stop.
        DataGridView1.Rows.Clear()
    End Sub
    '上移
    Private Sub 上移_Click(sender As Object, e As EventArgs) Handles 上移.Click
        Dim cur_row As Integer
        Dim cur_col As Integer
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("没有选中的行")
            Exit Sub
        Else
            ' Only the first selected row moves, even when several are selected.
            cur_row = DataGridView1.SelectedRows(0).Index
            If cur_row <= 0 Then Exit Sub
            ' Snapshots the selected row's cells as strings, with an empty cell stored as "".
            ' Values swapped back are therefore strings, including the page count.
            Dim tmpValue As New List(Of String)
            For cur_col = 0 To Me.DataGridView1.Columns.Count - 1
                If DataGridView1.SelectedRows(0).Cells(cur_col).Value IsNot Nothing Then
                    tmpValue.Add(DataGridView1.SelectedRows(0).Cells(cur_col).Value.ToString)
                Else
                    tmpValue.Add("")
                End If
            Next
            For cur_col = 0 To DataGridView1.Columns.Count - 1
                ' A column whose selected cell is empty is left alone in both rows. For example,
                ' an empty copies cell leaves the row above keeping its own value.
                If DataGridView1.SelectedRows(0).Cells(cur_col).Value IsNot Nothing Then
                    DataGridView1.Rows(cur_row).Cells(cur_col).Value = DataGridView1.Rows(cur_row - 1).Cells(cur_col).Value
                    DataGridView1.Rows(cur_row - 1).Cells(cur_col).Value = tmpValue(cur_col)
                End If
            Next
            ' The selection follows the moved values, so repeated clicks keep moving the same
            ' file.
            DataGridView1.Rows(cur_row - 1).Selected = True
            DataGridView1.Rows(cur_row).Selected = False
        End If
    End Sub
    '下移
    Private Sub 下移_Click(sender As Object, e As EventArgs) Handles 下移.Click
        Dim cur_row As Integer
        Dim cur_col As Integer
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("没有选中的行")
            Exit Sub
        Else
            ' Same snapshot-and-swap as the move up handler, but with the row below.
            cur_row = DataGridView1.SelectedRows(0).Index
            ' Count - 2 is the last data row, because the placeholder row sits below it: neither
            ' has a row below it to swap with.
            If cur_row >= DataGridView1.Rows.Count - 2 Then Exit Sub
            Dim tmpValue As New List(Of String)
            For cur_col = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.SelectedRows(0).Cells(cur_col).Value IsNot Nothing Then
                    tmpValue.Add(Me.DataGridView1.SelectedRows(0).Cells(cur_col).Value.ToString)
                Else
                    tmpValue.Add("")
                End If
            Next
            For cur_col = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.SelectedRows(0).Cells(cur_col).Value IsNot Nothing Then
                    DataGridView1.Rows(cur_row).Cells(cur_col).Value = DataGridView1.Rows(cur_row + 1).Cells(cur_col).Value
                    DataGridView1.Rows(cur_row + 1).Cells(cur_col).Value = tmpValue(cur_col)
                End If
            Next
            DataGridView1.Rows(cur_row + 1).Selected = True
            DataGridView1.Rows(cur_row).Selected = False
        End If
    End Sub
    '移动到顶部
    Private Sub 移动到顶部_Click(sender As Object, e As EventArgs) Handles 移动到顶部.Click
        Dim cur_row As Integer
        Dim cur_col As Integer
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("没有选中的行")
            Exit Sub
        Else
            ' Swaps with row 0 instead of shifting the rows between. For example, with rows A, B,
            ' C and C selected, the result is C, B, A.
            cur_row = DataGridView1.SelectedRows(0).Index
            If cur_row <= 0 Then Exit Sub
            Dim tmpValue As New List(Of String)
            For cur_col = 0 To Me.DataGridView1.Columns.Count - 1
                If DataGridView1.SelectedRows(0).Cells(cur_col).Value IsNot Nothing Then
                    tmpValue.Add(DataGridView1.SelectedRows(0).Cells(cur_col).Value.ToString)
                Else
                    tmpValue.Add("")
                End If
            Next
            For cur_col = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.SelectedRows(0).Cells(cur_col).Value IsNot Nothing Then
                    DataGridView1.SelectedRows(0).Cells(cur_col).Value = DataGridView1.Rows(0).Cells(cur_col).Value
                    DataGridView1.Rows(0).Cells(cur_col).Value = tmpValue(cur_col)
                End If
            Next
            DataGridView1.Rows(0).Selected = True
            DataGridView1.Rows(cur_row).Selected = False
        End If
    End Sub
    '移动到底部
    Private Sub 移动到底部_Click(sender As Object, e As EventArgs) Handles 移动到底部.Click
        Dim cur_row As Integer
        Dim cur_col As Integer
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("没有选中的行")
            Exit Sub
        Else
            cur_row = DataGridView1.SelectedRows(0).Index
            ' The row at Count - 2 is already last. Any other row swaps with it: with A, B, C and
            ' A selected, the result is C, B, A.
            If cur_row = DataGridView1.Rows.Count - 2 Then Exit Sub
            Dim max_row As Integer = DataGridView1.Rows.Count - 2
            Dim tmpValue As New List(Of String)
            For cur_col = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.SelectedRows(0).Cells(cur_col).Value IsNot Nothing Then
                    tmpValue.Add(Me.DataGridView1.SelectedRows(0).Cells(cur_col).Value.ToString)
                Else
                    tmpValue.Add("")
                End If
            Next
            For cur_col = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.SelectedRows(0).Cells(cur_col).Value IsNot Nothing Then
                    DataGridView1.Rows(cur_row).Cells(cur_col).Value = DataGridView1.Rows(max_row).Cells(cur_col).Value
                    DataGridView1.Rows(max_row).Cells(cur_col).Value = tmpValue(cur_col)
                End If
            Next
            DataGridView1.Rows(max_row).Selected = True
            DataGridView1.Rows(cur_row).Selected = False
        End If
    End Sub

    '合并: every row of the grid, as the columns stand, into one PDF beside the first file
    Private Sub 合并_Click(sender As Object, e As EventArgs)
        ' A count below 2 means only the placeholder row is left.
        If DataGridView1.Rows.Count < 2 Then MsgBox("没有文件可合并！") : Exit Sub
        Dim cols As Integer = DataGridView1.Columns.Count
        ' Upper bounds are last data row and last column. Three data rows in six columns give a
        ' 3×6 array whose Length of 18 MergePdfFiles divides by cols.
        Dim files(DataGridView1.Rows.Count - 2, cols - 1) As String
        For i = 0 To DataGridView1.Rows.Count - 2
            For j = 0 To cols - 1
                ' Cells are assigned to String by implicit conversion, so a page count becomes its
                ' digits and an empty cell stays Nothing. VB compares Nothing equal to "", so
                ' MergePdfFiles treats it as blank.
                files(i, j) = DataGridView1.Rows(i).Cells(j).Value
            Next
        Next
        Dim pdfpath As String = files(0, 0)
        ' The output goes beside the first row's file: C:\a\x.pdf gives C:\a\x-合并.pdf.
        Dim pdfpath_c As String = System.IO.Directory.GetParent(pdfpath).ToString & "\" & System.IO.Path.GetFileNameWithoutExtension(pdfpath) & "-合并.pdf"
        ' cols is passed as num so that MergePdfFiles can recover the row count, and 智能加页 decides
        ' padding to an even page count.
        If MergePdfFiles(files, pdfpath_c, 智能加页.Checked, cols) Then
            MsgBox("合并完成：" & pdfpath_c)
        Else
            MsgBox("合并失败！")
        End If
    End Sub

    Private Sub 智能加页_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    'pdf加密
    Private Sub PDF加密_Click(sender As Object, e As EventArgs) Handles PDF加密.Click
        Dim pdfpath As String
        ' When WordToolkit.登录状态 is false, only the message is shown and no file is written.
        If Not WordToolkit.登录状态 Then
            MsgBox("此功能仅对VIP用户开放")
            Exit Sub
        Else
            If DataGridView1.Rows.Count < 2 Then MsgBox("没有文件可加密！") : Exit Sub
            Dim rowcount = DataGridView1.Rows.Count
            Dim utf8 As New System.Text.UTF8Encoding()
            Dim v_userPassword(rowcount - 2) As String
            ' Each row with a path gets its own encrypted copy beside it, keeping the extension:
            ' x.pdf gives x-加密.pdf.
            For i = 0 To DataGridView1.Rows.Count - 2
                If DataGridView1.Rows(i).Cells(0).Value IsNot Nothing Then
                    pdfpath = DataGridView1.Rows(i).Cells(0).Value
                    Dim pdfpath_c As String = System.IO.Directory.GetParent(pdfpath).ToString & "\" & System.IO.Path.GetFileNameWithoutExtension(pdfpath) & "-加密" & System.IO.Path.GetExtension(pdfpath)
                    Dim reader As pdf.PdfReader = New pdf.PdfReader(pdfpath)
                    Dim doc As New Document(reader.GetPageSizeWithRotation(1))
                    ' PdfCopy imports whole pages, so each keeps its own size and rotation
                    ' whatever page size the document was given.
                    Dim copy As New pdf.PdfCopy(doc, New FileStream(pdfpath_c, FileMode.Create))
                    ' Both passwords are passed to iText as UTF-8 bytes. Every right is granted but
                    ' the ones ticked as forbidden, and the copy is encrypted whatever is ticked.
                    Dim userPassword As Byte() = utf8.GetBytes(打开密码.Text)
                    Dim ownerPassword As Byte() = utf8.GetBytes(编辑密码.Text)
                    Dim 权限 As Integer = PdfWriter.ALLOW_PRINTING Or PdfWriter.ALLOW_MODIFY_CONTENTS Or PdfWriter.ALLOW_COPY Or PdfWriter.ALLOW_MODIFY_ANNOTATIONS Or PdfWriter.ALLOW_FILL_IN Or PdfWriter.ALLOW_SCREENREADERS Or PdfWriter.ALLOW_ASSEMBLY
                    ' CheckState is used as a Boolean: Unchecked is 0 and counts as False, while
                    ' Checked and Indeterminate count as True.
                    If 禁止编辑.CheckState Then 权限 = 权限 And Not PdfWriter.ALLOW_MODIFY_CONTENTS
                    If 禁止打印.CheckState Then 权限 = 权限 And Not PdfWriter.ALLOW_PRINTING
                    If 禁止复制.CheckState Then 权限 = 权限 And Not PdfWriter.ALLOW_COPY
                    If 禁止修改注释.CheckState Then 权限 = 权限 And Not PdfWriter.ALLOW_MODIFY_ANNOTATIONS
                    If 禁止表格填写.CheckState Then 权限 = 权限 And Not PdfWriter.ALLOW_FILL_IN
                    ' True asks iText for 128-bit encryption. Encryption has to be set before
                    ' doc.Open, which is why it comes first.
                    copy.SetEncryption(userPassword, ownerPassword, 权限, True)
                    Dim pagecount As Integer = reader.NumberOfPages
                    doc.Open()
                    For p = 1 To pagecount
                        Dim pdfImport As pdf.PdfImportedPage = copy.GetImportedPage(reader, p)
                        copy.AddPage(pdfImport)
                    Next
                    ' Closing the document finishes the encrypted file for this row before the
                    ' next row starts.
                    doc.Close()
                End If
            Next
            ' The question comes after every file is written. Yes opens, in the shell, the folder
            ' of the last row that had a path.
            If MsgBox("加密前请务必保证密码的正确性，加密后不可修改。是否继续加密？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                System.Diagnostics.Process.Start(System.IO.Directory.GetParent(pdfpath).FullName)
            End If
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Width works as a two-state toggle: below 1000 the form widens to 1083, otherwise it
        ' narrows to 808, and the arrow image flips to match.
        If Me.Width < 1000 Then
            Me.Width = 1083
            PictureBox1.Image = Global.DocTools.Resources.ImageResources.左箭头
        Else
            Me.Width = 808
            PictureBox1.Image = Global.DocTools.Resources.ImageResources.右箭头
        End If
    End Sub

    ''' <summary>
    ''' Merges the listed PDFs into SaveFile by drawing each page as a template on a new page of
    ''' matching size, turning it by its own rotation so it shows upright. Nothing is written for
    ''' fewer than two files. Any exception ends the method with no message.
    ''' </summary>
    Public Sub PDF合并(FileName() As String, SaveFile As String)

        Dim merged As Boolean = False
        Dim count_file As Integer = 0
        Dim i As Integer = 0
        Dim sFile As String
        Dim reader As pdf.PdfReader = Nothing
        Dim n As Integer = 0

        Dim doc As Document = Nothing
        Dim writer As pdf.PdfWriter = Nothing
        Dim cb As pdf.PdfContentByte = Nothing
        Dim page As pdf.PdfImportedPage = Nothing
        Dim rotation As Integer = 0

        Try
            count_file = FileName.Length

            If count_file > 1 Then    '最名文件个数大于1个时，再进行合并           
                sFile = FileName(i)
                reader = New pdf.PdfReader(sFile)
                n = reader.NumberOfPages

                ' The first file's first page sets the opening size. Every page then sets its own
                ' size before NewPage.
                doc = New Document(reader.GetPageSizeWithRotation(1), 18, 18, 18, 18)

                writer = PdfWriter.GetInstance(doc, New FileStream(SaveFile, FileMode.Create))
                doc.Open()
                cb = writer.DirectContent

                Do While i < count_file
                    Dim p As Integer = 0
                    Do While p < n       '页面处理
                        p += 1
                        ' In iText, SetPageSize takes effect on the next page, so it must precede
                        ' NewPage.
                        doc.SetPageSize(reader.GetPageSizeWithRotation(p))
                        doc.NewPage()
                        page = writer.GetImportedPage(reader, p)
                        rotation = reader.GetPageRotation(p)
                        ' The matrix maps (x,y) to (y, H−x), with H the rotated height. An A4 page
                        ' at 90° is 842×595, so (0,0) lands at (0,595).
                        If rotation = 90 Then
                            cb.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, reader.GetPageSizeWithRotation(p).Height)
                        ElseIf rotation = 270 Then
                            ' The matrix maps (x,y) to (w-y, x), a plain 270° turn.
                            cb.AddTemplate(page, 0, 1.0F, -1.0F, 0, reader.GetPageSizeWithRotation(p).Width, 0)
                        ElseIf rotation = 180 Then
                            ' Maps (x,y) to (W−x, H−y), turning the content half a turn inside the
                            ' same box.
                            cb.AddTemplate(page, -1.0F, 0, 0, -1.0F, reader.GetPageSizeWithRotation(p).Width, reader.GetPageSizeWithRotation(p).Height)
                        Else
                            ' Any rotation other than 90, 180 or 270, including 0, is drawn
                            ' unchanged.
                            cb.AddTemplate(page, 1.0F, 0, 0, 1.0F, 0, 0)
                        End If
                    Loop
                    i += 1
                    ' The next reader is opened only while files remain, so the loop test sees i =
                    ' count_file after the last one.
                    If i < count_file Then
                        sFile = FileName(i)
                        reader = New pdf.PdfReader(sFile)
                        n = reader.NumberOfPages
                    End If
                Loop

                doc.Close()
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Word opens the document through GetObject and saves it as PDF beside it, then closes it
    ''' without saving changes to the Word file.
    ''' </summary>
    Public Sub 转换word为PDF(word文件路径 As String)
        ' The PDF gets the Word file's base name and is saved in the same folder.
        Dim str_PDF As String = Path.GetFileNameWithoutExtension(word文件路径) + ".pdf"
        ' GetObject with a file path binds to the document through its registered application,
        ' here Word.
        Dim oWordFile As Word.Document = CType(GetObject(word文件路径), Word.Document)
        oWordFile.SaveAs(Path.GetDirectoryName(word文件路径) + "\" + str_PDF, Word.WdSaveFormat.wdFormatPDF)
        oWordFile.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
    End Sub

    ''' <summary>
    ''' Each row of _inputFiles describes one file: index 0 is the path, 2 is copies, 3 is the page
    ''' range, 4 is rotation and 5 its shift. Index 5 is always read, so each row needs at least six
    ''' columns, and num must match the column count.
    ''' </summary>
    Public Function MergePdfFiles(ByVal _inputFiles As String(,), ByVal _outputFile As String, Optional ByVal _padToEven As Boolean = False, Optional ByVal num As Integer = 4) As Boolean
        Dim tmpValue() As String
        '记录遍历的页码数
        Dim intCount As Integer = 0
        '合并文件数
        Dim mergeFilesCount As Integer = 0
        Dim FileName As String
        Dim reader As pdf.PdfReader = Nothing
        '存储待合并文件的总页码数
        Dim pageCount As Integer = 0
        Dim doc As Document = Nothing
        Dim writer As pdf.PdfWriter = Nothing
        Dim fs As FileStream = Nothing
        Dim cb As pdf.PdfContentByte = Nothing
        Dim page As pdf.PdfImportedPage = Nothing
        Dim rotation As Integer = 0
        Dim r As Regex = New Regex("\.(docx|doc)$", RegexOptions.IgnoreCase)
        Try
            '获得合并文件总数
            mergeFilesCount = _inputFiles.Length / num
            If mergeFilesCount > 0 Then
                FileName = _inputFiles(intCount, 0)
                If r.IsMatch(FileName) Then
                    FileName = Path.GetFileNameWithoutExtension(FileName) + ".pdf"
                End If

                reader = New iTextSharp.text.pdf.PdfReader(FileName)
                pageCount = reader.NumberOfPages
                ' The first file's first page sets the opening size, and each imported page sets
                ' its own size later.
                doc = New Document(reader.GetPageSizeWithRotation(1))
                fs = New FileStream(_outputFile, FileMode.Create)
                writer = PdfWriter.GetInstance(doc, fs)
                doc.Open()
                cb = writer.DirectContent
                Do While intCount < mergeFilesCount

                    Dim copies As Integer
                    ' An empty or Nothing cell means one copy; otherwise the text is converted to
                    ' a number.
                    If _inputFiles(intCount, 2) = "" Then
                        copies = 1
                    Else
                        copies = _inputFiles(intCount, 2)
                    End If

                    Dim page_range As String
                    If _inputFiles(intCount, 3) = "" Then
                        ' With no range given, the whole file is used: a 10-page file gives
                        ' "1-10".
                        page_range = "1-" & pageCount
                    Else
                        page_range = _inputFiles(intCount, 3)
                    End If

                    Dim tmp_count As Integer
                    Dim page_num As Integer
                    tmp_count = 0
                    page_num = 0

                    Dim page_count_Regex_j As Regex = New Regex("[jJ]", RegexOptions.IgnoreCase)
                    ' Any j or J becomes the current file's page count, so "5-j" on 10 pages reads
                    ' "5-10".
                    page_range = page_count_Regex_j.Replace(page_range, pageCount)

                    Dim page_count_Regex_tilde As Regex = New Regex("~")
                    ' Every tilde is deleted before the range is split.
                    page_range = page_count_Regex_tilde.Replace(page_range, "")

                    Dim page_count_Regex_comma As Regex = New Regex(",")
                    ' Commas separate ranges here, and each range is read below as "start-end"
                    ' ("a:b" as "a-b", a single number as that page). For example, "1-3,5-j" on
                    ' 10 pages gives pages 1 to 3, then 5 to 10.
                    page_range = page_count_Regex_comma.Replace(page_range, "|").Replace(":", "-")

                    Dim page_count_Regex As Regex = New Regex("[0-9]+")

                    Dim range_parts() As String = Split(page_range, "|")

                    Dim range_part As String
                    For Each range_part In range_parts
                        ' A part with no digit, such as the empty part after a trailing comma, is
                        ' kept as its own entry instead of being expanded.
                        If page_count_Regex.IsMatch(range_part) = False Then
                            ReDim Preserve tmpValue(tmp_count)
                            tmpValue(tmp_count) = range_part
                            tmp_count = tmp_count + 1
                        Else
                            ' Start is the text before the first hyphen and end the text after the
                            ' last. "7" gives page 7 alone, and "5-3" adds nothing because the
                            ' loop never runs.
                            For page_num = CInt(Split(range_part, "-")(0)) To CInt(Split(range_part, "-").Last())
                                ReDim Preserve tmpValue(tmp_count)
                                tmpValue(tmp_count) = CStr(page_num)
                                tmp_count = tmp_count + 1
                            Next
                        End If
                    Next

                    ' Each copy repeats the whole page list: copies 2 with "1-3" gives pages 1, 2,
                    ' 3, 1, 2, 3.
                    For copy_num As Integer = 1 To copies
                        For Each str As String In tmpValue
                            ' A forced 90 or 270 swaps the page's width and height, so 595×842
                            ' becomes 842×595.
                            If _inputFiles(intCount, 4) = "90" Or _inputFiles(intCount, 4) = "270" Then
                                doc.SetPageSize(reader.GetPageSizeWithRotation(str).Rotate())
                            Else
                                doc.SetPageSize(reader.GetPageSizeWithRotation(str))
                            End If

                            doc.NewPage()
                            page = writer.GetImportedPage(reader, str)
                            ' An empty rotation column keeps the page's own rotation; otherwise
                            ' the column's number replaces it.
                            If _inputFiles(intCount, 4) = "" Then
                                rotation = reader.GetPageRotation(str)
                            Else
                                rotation = _inputFiles(intCount, 4)
                            End If

                            If rotation = 90 Then
                                If _inputFiles(intCount, 5) <> "" Then
                                    ' The turned page's own size places the content, and the shift at
                                    ' index 5 moves it: "90" on a turned A4 page translates by 595 - 90.
                                    cb.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, CSng(doc.PageSize.Height - CDbl(_inputFiles(intCount, 5))))
                                ElseIf 页面设置方案2.Checked Then
                                    ' 页面设置方案2 uses fixed offsets (−200 here, and +250 and −30 for
                                    ' 270°) in place of the page-size placement when no shift is
                                    ' given.
                                    cb.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, reader.GetPageSizeWithRotation(str).Height - 200)
                                Else
                                    cb.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, doc.PageSize.Height)
                                End If
                            ElseIf rotation = 180 Then
                                cb.AddTemplate(page, -1.0F, 0, 0, -1.0F, reader.GetPageSizeWithRotation(str).Width, reader.GetPageSizeWithRotation(str).Height)
                            ElseIf rotation = 270 Then
                                If _inputFiles(intCount, 5) <> "" Then
                                    ' For 270°, the shift is added to the page width instead of
                                    ' subtracted from the height.
                                    cb.AddTemplate(page, 0, 1.0F, -1.0F, 0, CSng(doc.PageSize.Width + CDbl(_inputFiles(intCount, 5))), 0)
                                ElseIf 页面设置方案2.Checked Then
                                    cb.AddTemplate(page, 0, 1.0F, -1.0F, 0, reader.GetPageSizeWithRotation(str).Width + 250, -30)
                                Else
                                    cb.AddTemplate(page, 0, 1.0F, -1.0F, 0, doc.PageSize.Width, 0)
                                End If

                            Else
                                cb.AddTemplate(page, 1.0F, 0, 0, 1.0F, 0, 0)
                            End If
                        Next
                        ' With padding on and an odd page list, a blank page follows each copy.
                        ' The empty Table is content, which keeps iText from dropping a page with
                        ' nothing on it: 3 pages become 4.
                        If _padToEven Then
                            If tmpValue.Length Mod 2 = 1 Then
                                doc.NewPage()
                                doc.Add(New iTextSharp.text.Table(1))
                            End If
                        End If
                    Next

                    '合并文件个数控制
                    intCount += 1
                    ' The next file's reader and page count are loaded here, so a "j" in its range
                    ' refers to its own pages.
                    If intCount < mergeFilesCount Then
                        FileName = _inputFiles(intCount, 0)
                        reader = New iTextSharp.text.pdf.PdfReader(FileName)
                        pageCount = reader.NumberOfPages
                    End If
                Loop
                doc.Close()
                ' True is set only after the document closes. With no rows, the function returns
                ' its default, False.
                MergePdfFiles = True
            End If
        Catch ex As Exception
            ' Any exception returns False, and Finally closes the output stream on every path.
            MergePdfFiles = False
            Exit Function
        Finally
            If fs IsNot Nothing Then fs.Close()
        End Try
    End Function

    '文件拆分
    Public Sub 文档分割(ByVal _inputFile As String, ByVal _outputFile As String, ByVal _startPage As Int32, ByVal _endPage As Int32)
        Dim reader As iTextSharp.text.pdf.PdfReader
        Dim doc As Document
        Dim copy As pdf.PdfCopy
        Dim page As iTextSharp.text.pdf.PdfImportedPage
        reader = New iTextSharp.text.pdf.PdfReader(_inputFile)
        ' The start page's size sets the document size, and PdfCopy keeps each page's own size.
        doc = New Document(reader.GetPageSizeWithRotation(_startPage))
        copy = New pdf.PdfCopy(doc, New FileStream(_outputFile, FileMode.Create))
        doc.Open()
        For i As Int32 = _startPage To _endPage
            Try
                page = copy.GetImportedPage(reader, i)
                copy.AddPage(page)
            Catch ex As Exception
                MsgBox("文件拆分失败！")
            End Try
        Next
        doc.Close()
        reader.Close()
    End Sub

    Private Sub 置顶_Click(sender As Object, e As EventArgs) Handles 置顶.Click
        ' The button's own text serves as the state, toggling TopMost and the label together.
        If 置顶.Text = "置顶" Then
            置顶.Text = "取消置顶"
            TopMost = True
        Else
            置顶.Text = "置顶"
            TopMost = False
        End If

    End Sub

#Region "拖放添加文档"
    ''' <summary>
    ''' Works like the add-file dialog, but after Word conversion any file whose extension is not
    ''' .pdf is skipped, so folders and other files add no row.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(sender As Object, e As DragEventArgs) Handles DataGridView1.DragDrop
        Dim FileDialog As New OpenFileDialog
        Dim itmX() As String
        itmX = e.Data.GetData(DataFormats.FileDrop)    '将文件列表赋值到数组
        Dim itm As String
        Dim file_size As System.IO.FileInfo
        Dim num_added As Integer = 0
        Dim pdf As iTextSharp.text.pdf.PdfReader = Nothing
        Dim num_page As Integer
        Dim cols As Integer = DataGridView1.Columns.Count
        Dim rows As Integer = DataGridView1.Rows.Count - 1
        Dim r As Regex = New Regex("\.(docx|doc)$", RegexOptions.IgnoreCase)
        For Each itm In itmX
            If r.IsMatch(itm) Then
                转换word为PDF(itm)
                itm = Path.GetDirectoryName(itm) + "\" + Path.GetFileNameWithoutExtension(itm) + ".pdf"
            End If

            Dim r1 As Regex = New Regex("\.(pdf)$", RegexOptions.IgnoreCase)
            ' GetExtension includes the dot, so ".pdf" or ".PDF" passes. Converted Word files
            ' already carry the .pdf name here.
            If Not (r1.IsMatch(System.IO.Path.GetExtension(itm))) Then
                Continue For
            Else
                file_size = New System.IO.FileInfo(itm)     '获取文件大小
                DataGridView1.Rows.Add()
                DataGridView1.Rows(num_added + rows).Cells(0).Value = itm
                pdf = New iTextSharp.text.pdf.PdfReader(itm)      '获取文件总页数
                num_page = pdf.NumberOfPages
                DataGridView1.Rows(num_added + rows).Cells(1).Value = num_page
                DataGridView1.Rows(num_added + rows).Cells(cols - 1).Value = Math.Round(file_size.Length / 1000000, 2) & "MB"
                num_added += 1
            End If
        Next
    End Sub

    Private Sub DataGridView1_DragEnter(sender As Object, e As DragEventArgs) Handles DataGridView1.DragEnter
        ' Only file drops get an effect; other data gets none, so DragDrop is raised only for
        ' files.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then    '判断拖动的内存是否为指定的类型(文件或文件夹)
            e.Effect = DragDropEffects.All   '表示可以将拖动的内容复制到控件上
        End If
    End Sub
#End Region


End Class
