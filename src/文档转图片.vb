' Converts a PDF or Word document into one image file per page. Choosing a file, dropping one, or
' ticking the current-document box fills the input path, a "1-N" page range, the output folder and
' the image name prefix. A Word file is first exported through the shared Word application to a
' sibling "~temp.pdf" so that iTextSharp can count its pages. The convert button rebuilds that
' same temporary path, parses the range and format, and renders the pages through
' ConvertPdfToImage. The temporary PDF is kept until the form closes, so a Word file must be
' loaded before converting.
Imports Word = Microsoft.Office.Interop.Word
Imports iTextSharp.text.pdf
Imports System.Text.RegularExpressions
Imports WordAddIn.Support
Public Class 文档转图片
    Public Sub New()
        InitializeComponent()
        ' This handler is attached with AddHandler after InitializeComponent, so the checkbox
        ' already exists when it is wired.
        AddHandler 处理当前文档.CheckedChanged, AddressOf 处理当前文档_CheckedChanged
    End Sub

    ''' <summary>Takes the active document instead of a chosen file, saved as the same temporary PDF.</summary>
    Private Sub 处理当前文档_CheckedChanged(sender As Object, e As EventArgs)
        ' Unticking leaves every field as it was; only ticking loads the active document.
        If Not 处理当前文档.Checked Then Exit Sub
        Dim doc As Microsoft.Office.Interop.Word.Document = GlobalState.WordApplication.ActiveDocument
        文档输入.Text = doc.FullName
        ' The path keeps everything up to and including the last dot, so "C:\a\report.docx"
        ' becomes "C:\a\report.~temp.pdf".
        Dim PdfTempFile As String = Strings.Left(文档输入.Text, InStrRev(文档输入.Text, ".")) + "~temp.pdf"
        doc.SaveAs2(FileName:=PdfTempFile, FileFormat:=[Word].WdExportFormat.wdExportFormatPDF)
        Dim Pdf As New PdfReader(PdfTempFile)
        起止页码.Text = "1-" & Pdf.NumberOfPages
        ' The reader is only needed for the page count, so it is closed at once.
        Pdf.Close()
        文档输出路径.Text = IO.Path.GetDirectoryName(文档输入.Text) & IO.Path.DirectorySeparatorChar
        图片名.Text = IO.Path.GetFileNameWithoutExtension(文档输入.Text)
    End Sub

    Private Sub 文档选择_Click(sender As Object, e As EventArgs) Handles 文档选择.Click
        Dim OFD = New OpenFileDialog
        With OFD
            .Title = "选择文档"
            .Filter = "PDF文档|*.pdf|Word 文档|*.doc;*.docx"
            .Multiselect = False
            ' Cancelling the dialog leaves the range, folder and name fields untouched.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then 文档输入.Text = .FileName Else Exit Sub
        End With
        Dim Pdf As PdfReader
        Dim P As Integer
        Dim PdfTempFile As String
        ' The pattern accepts extensions ending in doc or docx in any case, while ".pdf" goes to
        ' the Else branch and is read directly.
        If Regex.IsMatch(IO.Path.GetExtension(文档输入.Text), ".doc[x]{0,1}$", RegexOptions.IgnoreCase) Then '这里的 $ 为正则表达式
            Dim doc As Microsoft.Office.Interop.Word.Document
            ' The file is opened hidden so that it can be exported without showing a window.
            doc = GlobalState.WordApplication.Documents.Open(文档输入.Text, Visible:=False)
            PdfTempFile = Strings.Left(文档输入.Text, InStrRev(文档输入.Text, ".")) + "~temp.pdf"
            doc.SaveAs2(FileName:=PdfTempFile, FileFormat:=[Word].WdExportFormat.wdExportFormatPDF)
            ' The hidden document is closed without saving changes.
            doc.Close([Word].WdSaveOptions.wdDoNotSaveChanges)
            doc = Nothing
            Pdf = New PdfReader(PdfTempFile)
        Else
            Pdf = New PdfReader(文档输入.Text)
        End If
        P = Pdf.NumberOfPages
        起止页码.Text = "1-" & P
        文档输出路径.Text = Strings.Left(文档输入.Text, InStrRev(文档输入.Text, "\"))
        图片名.Text = IO.Path.GetFileNameWithoutExtension(文档输入.Text)
    End Sub

    Public Sub ConvertPdfToImage(ByVal filePath As String, ByVal directoryPath As String,
            ByVal imageNamePre As String, ByVal beginPage As Int32,
            ByVal endPage As Int32, ByVal imgFormat As Imaging.ImageFormat, ByVal myzoom As Integer)
        '创建一个pdf文件
        Dim pdfFile As O2S.Components.PDFRender4NET.PDFFile = O2S.Components.PDFRender4NET.PDFFile.Open(filePath)
        Dim temp As Integer
        Dim 补位位数 As Integer
        补位位数 = 数字补位.Text '添加

        ' The range is clamped to the document: a start below 1 becomes 1 and an end past the last
        ' page becomes the page count.
        If Not True = IO.Directory.Exists(directoryPath) Then IO.Directory.CreateDirectory(directoryPath)
        If beginPage <= 0 Then beginPage = 1
        If endPage > pdfFile.PageCount() Then endPage = pdfFile.PageCount
        ' A reversed range is swapped, so 9-4 renders pages 4 through 9.
        If beginPage > endPage Then
            temp = beginPage
            beginPage = endPage
            endPage = temp
        End If
        For i As Int32 = beginPage To endPage
            Dim pageImage As Bitmap
            Try
                ' Page numbers start at 1 while the library's index starts at 0, hence i - 1. The
                ' second argument is 56 times the zoom, so a zoom of 3 gives 168.
                pageImage = pdfFile.GetPageImage(i - 1, 56 * myzoom)
            Catch ex As Exception

            End Try
            ' For example, folder "C:\out\", prefix "report", page 7 with width 3 and PNG give
            ' "C:\out\report007.Png".
            pageImage.Save(directoryPath + imageNamePre + i.ToString.PadLeft(补位位数, "0") + "." + imgFormat.ToString(), imgFormat)
        Next
        pdfFile.Dispose()
    End Sub

    Private Sub 开始转换_Click(sender As Object, e As EventArgs) Handles 开始转换.Click
        If Not WordToolkit.登录状态 Then
            Dim FH As MsgBoxResult = Microsoft.VisualBasic.MsgBox("请先登录。", vbOKOnly + vbDefaultButton1, Nothing)
            Exit Sub
        End If
        ' A single page number such as "5" becomes "5-5", so the split below always finds two
        ' parts.
        If IsNumeric(起止页码.Text) Then 起止页码.Text = 起止页码.Text & "-" & 起止页码.Text

        Dim 起始页码 As Integer = Split(起止页码.Text, "-")(0)
        Dim 结束页码 As Integer = Split(起止页码.Text, "-")(1)
        Dim Gs As String = 图格式.Text.ToUpper
        Dim 图格式设置 As System.Drawing.Imaging.ImageFormat
        ' Matching is done on the upper-cased text, and a format not listed leaves 图格式设置 unset.
        Select Case Gs
            Case "JPEG"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Jpeg '设置插入图片格式
            Case "PNG"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Png '设置插入图片格式
            Case "GIF"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Gif '设置插入图片格式
            Case "TIFF"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Tiff '设置插入图片格式
            Case "BMP"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Bmp '设置插入图片格式
            Case "ENF"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Emf '设置插入图片格式
            Case "EXIF"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Exif '设置插入图片格式
            Case "ICON"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Icon '设置插入图片格式
            Case "WMF"
                图格式设置 = System.Drawing.Imaging.ImageFormat.Wmf '设置插入图片格式
            Case "MemoryBmp"
                图格式设置 = System.Drawing.Imaging.ImageFormat.MemoryBmp '设置插入图片格式
        End Select

        Dim PdfTempFile As String
        If Regex.IsMatch(IO.Path.GetExtension(文档输入.Text), ".doc[x]{0,1}$", RegexOptions.IgnoreCase) Then
            ' This is the same temporary path that the loading handlers wrote, so it only exists
            ' after one of them has run.
            PdfTempFile = Strings.Left(Me.文档输入.Text, InStrRev(文档输入.Text, ".")) + "~temp.pdf"
        Else
            PdfTempFile = 文档输入.Text
        End If

        ' A backslash is appended and doubled backslashes are collapsed, so "C:\out" and "C:\out\"
        ' both become "C:\out\".
        ConvertPdfToImage(PdfTempFile, Replace(文档输出路径.Text + "\", "\\", "\"), 图片名.Text, 起始页码, 结束页码, 图格式设置, 清晰度.Text)
        If MsgBox("转换成功，是否打开文件夹？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            System.Diagnostics.Process.Start(文档输出路径.Text)
        End If
    End Sub

    ''' <summary>删除缓存文件: a Word file's temporary PDF serves each conversion while the form is open,
    ''' so it goes when the form closes.</summary>
    Private Sub 文档转图片_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Only Word inputs produced a temporary PDF; File.Delete does not raise an error when the
        ' file is already gone.
        If Regex.IsMatch(IO.Path.GetExtension(文档输入.Text), ".doc[x]{0,1}$", RegexOptions.IgnoreCase) Then IO.File.Delete(Strings.Left(文档输入.Text, InStrRev(文档输入.Text, ".")) + "~temp.pdf")
    End Sub

    Private Sub 页码范围_CheckedChanged(sender As Object, e As EventArgs) Handles 页码范围.CheckedChanged
        ' An indeterminate state also enables the range box.
        If 页码范围.CheckState <> CheckState.Unchecked Then
            起止页码.Enabled = True
        Else
            起止页码.Enabled = False
        End If
    End Sub

    Private Sub 文档输入_DragDrop(sender As Object, e As DragEventArgs) Handles 文档输入.DragDrop
        ' Only the first of several dropped files is used.
        Dim file() As String = e.Data.GetData(DataFormats.FileDrop)
        文档输入.Text = file(0)
        Dim Pdf As PdfReader
        Dim P As Integer
        Dim PdfTempFile As String
        If Regex.IsMatch(IO.Path.GetExtension(文档输入.Text), ".doc[x]{0,1}$", RegexOptions.IgnoreCase) Then '这里的 $ 为正则表达式
            Dim doc As Microsoft.Office.Interop.Word.Document
            doc = GlobalState.WordApplication.Documents.Open(文档输入.Text, Visible:=False)
            PdfTempFile = Strings.Left(文档输入.Text, InStrRev(文档输入.Text, ".")) + "~temp.pdf"
            doc.SaveAs2(FileName:=PdfTempFile, FileFormat:=[Word].WdExportFormat.wdExportFormatPDF)
            doc.Close([Word].WdSaveOptions.wdDoNotSaveChanges)
            doc = Nothing
            Pdf = New PdfReader(PdfTempFile)
        Else
            Pdf = New PdfReader(文档输入.Text)
        End If
        P = Pdf.NumberOfPages
        起止页码.Text = "1-" & P
        文档输出路径.Text = Strings.Left(文档输入.Text, InStrRev(文档输入.Text, "\"))
        图片名.Text = IO.Path.GetFileNameWithoutExtension(文档输入.Text)
    End Sub

    Private Sub 文档输入_DragEnter(sender As Object, e As DragEventArgs) Handles 文档输入.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' The drop effect is set only when files are dragged; any other data is refused.
            e.Effect = DragDropEffects.All        '显示拖拽反映的图形
        End If
    End Sub

End Class
