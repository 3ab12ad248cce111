' Saves the pictures in the active Word document as image files, using a folder and base name
' filled in from the document when the form loads. The folder button can change the folder, and
' the picture box switches between two modes, each with its own format, quality setting, picture
' and tooltip. The extract button converts each inline shape's enhanced-metafile data into the
' chosen format and numbers the files from 1.
Imports System.IO
Imports DocTools.Resources
Imports WordAddIn.Support
Imports AddInHost
Public Class 文档内图片提取
    ''' <summary>
    ''' False at start; the picture box click handler flips it and uses it to decide which mode to
    ''' switch to.
    ''' </summary>
    Public ShowingAlternateImage As Boolean = False '可直接访问的用户变量
    Public Sub New()
        InitializeComponent()
        ' 开始提取_Click has no Handles clause, so clicks only reach it through this line.
        AddHandler 开始提取.Click, AddressOf 开始提取_Click
    End Sub
    ''' <summary>
    ''' Saves the active document's inline pictures as files in the folder, named picture name plus
    ''' number; PDF mode keeps only embedded objects (PDFs) and saves them as jpg.
    ''' </summary>
    Private Sub 开始提取_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim doc As Microsoft.Office.Interop.Word.Document = AddInContext.ThisAddIn.Application.ActiveDocument
        ' The lowercased text is also used as the file extension, so an unlisted value such as
        ' "tif" is encoded as BMP but still saved with the .tif extension.
        Dim 格式 As String = 图片保存格式.Text.ToLower
        Dim fmt As Imaging.ImageFormat
        Select Case 格式
            Case "jpg", "jpeg"
                fmt = Imaging.ImageFormat.Jpeg
            Case "png"
                fmt = Imaging.ImageFormat.Png
            Case "emf"
                fmt = Imaging.ImageFormat.Emf
            Case "gif"
                fmt = Imaging.ImageFormat.Gif
            Case Else
                fmt = Imaging.ImageFormat.Bmp
        End Select
        Dim n As Integer = 0
        For Each shp As Microsoft.Office.Interop.Word.InlineShape In doc.InlineShapes
            ' When RadioButton2 is checked, shapes that are not embedded OLE objects are skipped
            ' before n is incremented, so file numbers stay consecutive.
            If RadioButton2.Checked AndAlso shp.Type <> Microsoft.Office.Interop.Word.WdInlineShapeType.wdInlineShapeEmbeddedOLEObject Then Continue For
            n += 1
            ' For example, base name 报告, the third counted shape, and format jpg give 报告3.jpg in
            ' the chosen folder.
            Dim file As String = Path.Combine(图片保存路径.Text, 图片名.Text & n & "." & 格式)
            ' The shape's enhanced-metafile bytes are decoded into an image; Using disposes of it
            ' after each save.
            Using img As Image = Image.FromStream(New MemoryStream(CType(shp.Range.EnhMetaFileBits, Byte())))
                ' The quality encoder is used only for JPEG output while the quality box is
                ' enabled; Val turns "80" into 80 and non-numeric text into 0.
                If fmt Is Imaging.ImageFormat.Jpeg AndAlso 图片清晰度.Enabled Then
                    Dim jpeg = Imaging.ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = Imaging.ImageFormat.Jpeg.Guid)
                    Dim ps As New Imaging.EncoderParameters(1)
                    ps.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, CLng(Val(图片清晰度.Text)))
                    img.Save(file, jpeg, ps)
                Else
                    img.Save(file, fmt)
                End If
            End Using
        Next
        MsgBox("共提取图片 " & n & " 张")
    End Sub

    Private Sub 选择保存路径(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 路径选择.Click
        Dim 对话框 As New FolderBrowserDialog
        Dim sf As String
        With 对话框
            .Description = "请选择PDF在硬盘上的目录位置"
            ' If the dialog is cancelled, the method exits and the current path stays unchanged.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                sf = .SelectedPath
            Else
                Exit Sub
            End If
        End With
        图片保存路径.Text = sf
    End Sub
    Private Sub 初始化(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.SetToolTip(PictureBox1, "由于Word文件插入图片数量众多及形态繁杂，仅对于使用Word自身工具插入的矢量图片（以绘制图形为主）识别效果良好，较难识别普通工具或微信等插件插入的图片；与此同时该功能会对全文内非文本元素造成影响。该功能已在主菜单置为最前，可以立刻运行。")
        ' The application is stored in GlobalState before the active document's path and name are
        ' read through it.
        GlobalState.WordApplication = AddInContext.ThisAddIn.Application
        Dim 目录 As String
        目录 = GlobalState.WordApplication.ActiveDocument.Path '获取Word文件所在目录地址
        Dim 全名 As String
        全名 = GlobalState.WordApplication.ActiveDocument.FullName '获取全部路径信息
        图片保存路径.Text = 目录
        ' A saved document (it has a folder) gives its file name without the extension, whatever the
        ' extension; an unsaved one's name has none and is used whole.
        If 目录 <> "" Then '判断是否保存过，名称是否包含文件后缀名，作为条件
            图片名.Text = Path.GetFileNameWithoutExtension(全名) '如果已保存，从FullName中取出不带后缀的文件名作为图片名
        Else
            图片名.Text = 全名 '如果未保存，直接使用文档名称作为图片名
        End If
    End Sub
    Private Sub 窗体置顶(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 置顶.Click
        '===========================窗体置顶
        If 置顶.Text = "置顶" Then
            置顶.Text = "取消置顶"
            Me.TopMost = True '窗体置顶
        Else
            置顶.Text = "置顶"
            Me.TopMost = False '取消窗体置顶
        End If
        '===========================================
    End Sub
    Private Sub 切换保存PDF图片模式(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Switching to the alternate mode sets jpg and disables the quality box, so the JPEG is
        ' saved without a quality setting; switching back restores bmp and re-enables the box.
        If ShowingAlternateImage = True Then
            ShowingAlternateImage = False
            PictureBox1.Image = ImageResources.bird1
            ToolTip1.SetToolTip(PictureBox1, "由于Word文件插入图片数量众多及形态繁杂，仅对于使用Word自身工具插入的矢量图片（以绘制图形为主）识别效果良好，较难识别普通工具或微信等插件插入的图片；与此同时该功能会对全文内非文本元素造成影响。该功能已在主菜单置为最前，可以立刻运行。")
            图片保存格式.Text = "bmp"
            图片清晰度.Enabled = True
        Else
            ShowingAlternateImage = True
            图片保存格式.Text = "jpg"
            图片清晰度.Enabled = False
            PictureBox1.Image = ImageResources.bird2
            ToolTip1.SetToolTip(PictureBox1, "以原始PDF图片按定制图片名及位置偏移量顺序命名。仅在Word软件中插入的图片，如果是微信等软件插入的内嵌PDF图片，则可以实现完美效果，可以保持原有的格式、大小、桶参数等。在文档中设置不同的位置偏移量可以实现原PDF排条样。")
        End If
        '===========================================
    End Sub
End Class
