' Splits a PDF into a new file holding a chosen set of its pages, using iTextSharp. Picking a
' source file reads and shows its page count and seeds the output path from the source folder;
' picking a folder replaces that path. Split first passes the output path through 重名检测 to get a
' name not yet on disk. Then, only when PageCountModeRadio is checked, it builds a page spec from
' the start and end boxes and hands it to 文档分割, which expands the spec into single page numbers,
' copies those pages and reports progress in 分割信息. The other handlers toggle topmost, fill
' PatternBox from a menu and open the first file found among fixed paths.
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

Public Class PdfSplitForm
    Private Sub PdfSplitForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub 置顶_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopMostButton.Click
        ' The button text doubles as the state: while it equals entry 3796 a click makes the form
        ' topmost and switches the text to 4022, and any other text turns topmost off and restores
        ' 3796.
        If TopMostButton.Text = Texts.StringLookup.abp(3796) Then
            TopMostButton.Text = Texts.StringLookup.abp(4022)
            Me.TopMost = True
        Else
            TopMostButton.Text = Texts.StringLookup.abp(3796)
            Me.TopMost = False
        End If

    End Sub

    Private Sub BrowseSourceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseSourceButton.Click
        Dim openDialog As New OpenFileDialog
        With openDialog
            .Title = Texts.StringLookup.abp(4034)
            .Multiselect = False
        End With
        ' Cancelling leaves every box unchanged; after a pick the file is opened only to read its
        ' page count.
        If openDialog.ShowDialog() = DialogResult.OK Then
            Me.SourcePathBox.Text = openDialog.FileName
        Else
            Exit Sub
        End If
        openDialog = Nothing

        Dim fileName As String = Me.SourcePathBox.Text

        '打开PDF文档读取内容
        Dim sourceReader As New PdfReader(fileName)
        '获取总页数
        Dim pageCount As Integer = sourceReader.NumberOfPages

        ' The Integer is turned into text by VB's implicit conversion.
        Me.PageCountBox.Text = pageCount '显示总页数

        ' The output path is the source's parent folder plus entry 4060, with every 4082 then
        ' replaced by 4090; BrowseOutputButton_Click and the prompt at the end of 文档分割 apply the
        ' same replacement.
        Me.OutputPathBox.Text = Directory.GetParent(Me.SourcePathBox.Text).ToString + Texts.StringLookup.abp(4060)
        Me.OutputPathBox.Text = Me.OutputPathBox.Text.Replace(Texts.StringLookup.abp(4082), Texts.StringLookup.abp(4090))
    End Sub

    Private Sub BrowseOutputButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseOutputButton.Click
        Dim folderDialog As New FolderBrowserDialog
        With folderDialog
            .Description = Texts.StringLookup.abp(4096)
        End With
        If folderDialog.ShowDialog() = DialogResult.OK Then
            ' Same transform as for a picked source, so both browse paths yield the same path
            ' shape.
            Me.OutputPathBox.Text = folderDialog.SelectedPath + Texts.StringLookup.abp(4060)
            Me.OutputPathBox.Text = Me.OutputPathBox.Text.Replace(Texts.StringLookup.abp(4082), Texts.StringLookup.abp(4090))
        Else
            Exit Sub
        End If
        folderDialog = Nothing
    End Sub

    Private Sub SplitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitButton.Click

        ' The free name is resolved before the mode is checked, so it is computed even when
        ' nothing gets split.
        Dim newFileName As String = 重名检测(Me.OutputPathBox.Text)

        If Me.PageCountModeRadio.Checked Then
            ' Both boxes must be filled. The spec joins them with entry 4146, the same separator
            ' 文档分割 splits ranges on.
            If Me.StartPageBox.Text = "" Or Me.EndPageBox.Text = "" Then
                MsgBox(Texts.StringLookup.abp(4126), vbOKOnly)
            Else
                文档分割(Me.SourcePathBox.Text, newFileName, Me.StartPageBox.Text + Texts.StringLookup.abp(4146) + Me.EndPageBox.Text)
            End If

        End If


    End Sub

    Private Sub ShowMenuButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShowMenuButton.MouseDown

        Dim tempMenu As New ContextMenuStrip

        ' Only the left button opens GetExampleMenu, placed at the cursor.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.GetExampleMenu.Show(Control.MousePosition)
        End If

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' The menu item's own text becomes the pattern.
        Me.PatternBox.Text = Me.ToolStripMenuItem2.Text
    End Sub

    Private Sub EndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndToolStripMenuItem.Click
        Me.PatternBox.Text = Me.EndToolStripMenuItem.Text
    End Sub

    Public Sub 按页数分割(ByVal fn As String, ByVal fs As String, ByVal fp As String)

    End Sub

    Public Sub 文档分割(ByVal fn As String, ByVal fs As String, ByVal fp As String)
        '按页数分组，依次分割
        ' iTextSharp.dll is required for this example
        'fn：输入文件名
        'fs：输出文件名
        'fp：要分离的页 1,3,7-9,15,20-end

        Dim MyPageRange() As String = {}

        ' The guard reads SourcePathBox, not fn; if the box is empty, nothing is opened.
        If Me.SourcePathBox.Text = "" Then
            MsgBox(Texts.StringLookup.abp(4152))
            Exit Sub
        End If

        Dim reader As New PdfReader(fn)
        Dim pageCount As Integer = reader.NumberOfPages
        ' The new document takes its size from page 1, including its rotation.
        Dim pdfDocument As New Document(reader.GetPageSizeWithRotation(1))
        ' FileMode.Create overwrites any file already at fs.
        Dim output As New FileStream(fs, FileMode.Create)
        Dim copier As New PdfCopy(pdfDocument, output)
        pdfDocument.Open()
        Dim page As PdfImportedPage
        Dim entryCount, pageNumber As Integer
        entryCount = 0
        pageNumber = 0

        Dim MyRegex As New Regex(Texts.StringLookup.abp(4178), RegexOptions.IgnoreCase)
        ' Every match of pattern 4178 is replaced by the total page count before the spec is
        ' parsed.
        fp = MyRegex.Replace(fp, pageCount)

        '添加正则表达式

        MyRegex = New Regex(Texts.StringLookup.abp(4188))
        ' Matches of 4188 are removed, then matches of 4196 become 4224, the separator Split uses
        ' below.
        fp = MyRegex.Replace(fp, "")
        MyRegex = New Regex(Texts.StringLookup.abp(4196))
        fp = MyRegex.Replace(fp, Texts.StringLookup.abp(4224))

        MyRegex = New Regex(Texts.StringLookup.abp(4230))

        For Each s As String In Split(fp, Texts.StringLookup.abp(4224))

            ' A piece that does not match 4230 is kept as one entry. A matching piece is a range
            ' whose two sides around 4146 are expanded inclusively, e.g. sides 3 and 5 append 3, 4
            ' and 5. The array grows by one slot per entry.
            If Not MyRegex.IsMatch(s) Then
                ReDim Preserve MyPageRange(entryCount)
                MyPageRange(entryCount) = s
                entryCount = entryCount + 1
            Else
                ' The sides become Integers by implicit conversion; text that is not a number
                ' throws here, outside any Try.
                Dim rangeStart As Integer = Split(s, Texts.StringLookup.abp(4146))(0)
                Dim rangeEnd As Integer = Split(s, Texts.StringLookup.abp(4146))(1)

                ' If the start is above the end, the loop does not run and the range adds nothing.
                For pageNumber = rangeStart To rangeEnd
                    ReDim Preserve MyPageRange(entryCount)
                    MyPageRange(entryCount) = pageNumber
                    entryCount = entryCount + 1
                Next
            End If
        Next

        ' Each entry is converted and copied on its own. An exception from conversion, import or
        ' adding sets the failure text and moves on, so the status ends up showing only the last
        ' page's outcome.
        For Each j As String In MyPageRange
            Try
                page = copier.GetImportedPage(reader, Convert.ToInt32(j))
                copier.AddPage(page)
                分割信息.Text = Texts.StringLookup.abp(4250)
            Catch ex As Exception
                分割信息.Text = Texts.StringLookup.abp(4264)
            End Try
        Next

        ' Close the document before the reader, since the copier still reads page content from it
        ' while writing out. With no page copied the document cannot be written: the split has
        ' failed. The copier leaves its stream open, so it is closed here either way.
        Try
            pdfDocument.Close()
        Catch ex As Exception
            分割信息.Text = Texts.StringLookup.abp(4264)
            ' Exiting skips the open prompt; Finally still closes the stream and the reader.
            Exit Sub
        Finally
            output.Close()
            reader.Close()
        End Try

        If MsgBox(Texts.StringLookup.abp(4302), vbYesNo) = MsgBoxResult.Yes Then
            ' The launched argument is built from OutputPathBox, not from the deduplicated name
            ' actually written.
            Dim newfs As String = Me.OutputPathBox.Text.Replace(Texts.StringLookup.abp(4082), Texts.StringLookup.abp(4090))
            Process.Start(Texts.StringLookup.abp(4358), Texts.StringLookup.abp(4386) + newfs)
        End If
    End Sub

    ''' <summary>
    ''' Parses a page spec the same way as 文档分割, but without the page-count substitution, and
    ''' returns the entries as strings. With no As clause it returns Object. If the only piece is a
    ''' range with start above end, no entry is ever set and Nothing is returned.
    ''' </summary>
    Public Function 页码处理(ByVal fp As String)
        Dim MyRegex As Regex
        Dim MyPageRange() As String
        Dim entryCount As Integer = 0
        Dim pageNumber As Integer = 0

        MyRegex = New Regex(Texts.StringLookup.abp(4188))
        fp = MyRegex.Replace(fp, "")
        MyRegex = New Regex(Texts.StringLookup.abp(4196))
        fp = MyRegex.Replace(fp, Texts.StringLookup.abp(4224))

        MyRegex = New Regex(Texts.StringLookup.abp(4230))

        For Each s As String In Split(fp, Texts.StringLookup.abp(4224))

            If Not MyRegex.IsMatch(s) Then
                ReDim Preserve MyPageRange(entryCount)
                MyPageRange(entryCount) = s
                entryCount = entryCount + 1
            Else
                Dim rangeStart As Integer = Split(s, Texts.StringLookup.abp(4146))(0)
                Dim rangeEnd As Integer = Split(s, Texts.StringLookup.abp(4146))(1)
                For pageNumber = rangeStart To rangeEnd
                    ReDim Preserve MyPageRange(entryCount)
                    MyPageRange(entryCount) = pageNumber
                    entryCount = entryCount + 1
                Next
            End If
        Next

        Return MyPageRange
    End Function

    Public Function 重名检测(ByVal fn As String)
        '遇到重名情况进行自动处理

        Dim MyNewName As String
        ' A path that does not exist is returned as is.
        If File.Exists(fn) Then
            Dim ii As Integer
            Do
                ' The counter starts at 1 and rises until a free name is found. It is padded to
                ' three digits, e.g. 7 gives 007, but PadLeft never truncates, so 1000 stays four
                ' digits.
                ii = ii + 1
                Dim P As String = Directory.GetParent(fn).FullName
                Dim FN1 As String = Path.GetFileNameWithoutExtension(fn)
                Dim FE As String = Path.GetExtension(fn)

                ' The name is rebuilt from parent folder, 4090, base name, 4408, counter, 4414 and
                ' the original extension.
                MyNewName = P + Texts.StringLookup.abp(4090) + FN1 + Texts.StringLookup.abp(4408) + ii.ToString.PadLeft(3, "0"c) + Texts.StringLookup.abp(4414) + FE
            Loop While File.Exists(MyNewName)

        Else
            MyNewName = fn
        End If

        Return MyNewName
    End Function

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Fixed paths are tried in order, then one under the application's base directory. The
        ' first that exists is started; if none exists, a message is shown.
        If File.Exists(Texts.StringLookup.abp(4420)) Then
            Process.Start(Texts.StringLookup.abp(4420))
        ElseIf File.Exists(Texts.StringLookup.abp(4510)) Then
            Process.Start(Texts.StringLookup.abp(4510))
        ElseIf File.Exists(Texts.StringLookup.abp(4588)) Then
            Process.Start(Texts.StringLookup.abp(4588))
        ElseIf File.Exists(Texts.StringLookup.abp(4678)) Then
            Process.Start(Texts.StringLookup.abp(4678))
        ElseIf File.Exists(AppDomain.CurrentDomain.BaseDirectory + Texts.StringLookup.abp(4756)) Then
            Process.Start(AppDomain.CurrentDomain.BaseDirectory + Texts.StringLookup.abp(4782))
        Else
            MsgBox(Texts.StringLookup.abp(4810))
        End If
    End Sub

    Private Sub RangeModeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RangeModeRadio.CheckedChanged

        ' CheckedChanged fires both when the radio is checked and when it is unchecked, so the
        ' message appears on every toggle.
        MsgBox(Texts.StringLookup.abp(4876))

    End Sub
End Class
