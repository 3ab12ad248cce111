' Stamps page numbers onto a copy of a PDF through a Windows form. The user picks an input file by
' dialog or drag-and-drop, which also fills a default output path, then sets font family, style,
' size, colour, position and offsets. 开始处理_Click maps the family name to a .ttf file under
' %windir%\Fonts with getFontFileName, picks a free output name with 重名检测, and passes both to
' PDF加页码. PDF加页码 copies each source page onto a new page with 转回放置 and writes numbers from the
' requested start page on, reading style, size, colour and position straight from the form's
' controls.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.IO
Imports System.Drawing.Text
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Public Class PDF加页码0
    ''' <summary>
    ''' Colour of the 置顶 button before its first click. It stays Color.Empty until then, which
    ''' 置顶_Click uses to capture it only once.
    ''' </summary>
    Private 置顶前的颜色 As System.Drawing.Color
    Private Sub PDF加页码0_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim 字体集合 As New SortedDictionary(Of String, String)
        Dim installedFonts As New InstalledFontCollection
        '枚举并列出所有可用字体
        Dim ff As System.Drawing.FontFamily() = installedFonts.Families
        Dim 遍历字体s As New ArrayList
        Dim 遍历字体 As String
        ' Fills the font combo with every installed family name. getFontFileName later has to find
        ' a .ttf whose internal family name equals the chosen text.
        For i As Integer = 0 To ff.Length - 1
            遍历字体 = ff(i).Name

            字体名称.Items.Add(遍历字体)
        Next
        ' PDF加页码 reads this button's BackColor as the text colour, so numbers default to black.
        color.BackColor = System.Drawing.Color.FromArgb(0, 0, 0)
    End Sub
    Private Sub 输入PDF_Click(sender As Object, e As EventArgs) Handles 输入PDF.Click
        Dim 输入浏览 As New System.Windows.Forms.OpenFileDialog With {
            .Title = "请选择要处理的PDF",
            .Filter = "PDF|*.pdf",
            .Multiselect = False
        }
        If 输入浏览.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PDF选择文本框.Text = 输入浏览.FileName
            ' The box gets "PDF加页码.pdf" in the input's folder, and every "\" becomes "//".
            PDF保存文本框.Text = IO.Directory.GetParent(PDF选择文本框.Text).ToString + "\PDF加页码.pdf"
            PDF保存文本框.Text = PDF保存文本框.Text.Replace("\", "//")
        End If

    End Sub
    Private Sub 输出PDF_Click(sender As Object, e As EventArgs) Handles 输出PDF.Click
        Dim 保存浏览 As New System.Windows.Forms.SaveFileDialog With {
            .Title = "设置要保存的PDF",
            .Filter = "PDF|*.pdf"
        }
        If 保存浏览.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PDF保存文本框.Text = 保存浏览.FileName

        End If
    End Sub
    Private Sub 开始处理_Click(sender As Object, e As EventArgs) Handles 开始处理.Click
        If WordToolkit.登录状态 = False Then
            Dim 申请解锁信息 As String
            申请解锁信息 = "请先在主窗口顶部的花朵图标处解锁"
            MsgBox(申请解锁信息)
            Exit Sub
        End If
        ' Or evaluates both sides, and an empty box on either side stops here.
        If PDF选择文本框.Text = "" Or PDF保存文本框.Text = "" Then
            MsgBox("请先选择要处理的PDF并选择输出路径")
            Exit Sub
        Else
            Dim 临时字体文件名 As String
            临时字体文件名 = getFontFileName(字体名称.Text)
            If 临时字体文件名 <> "" Then
                Dim 保存跳转的PDF路径 As String
                保存跳转的PDF路径 = 重名检测(PDF保存文本框.Text)
                ' 从第几页开始.Text is converted to Integer for this call, so text that is not a number
                ' throws here.
                PDF加页码(PDF选择文本框.Text, 保存跳转的PDF路径, 从第几页开始.Text, 临时字体文件名)
                If MsgBox("要打开保存的PDF吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The /select switch opens the folder in Explorer with the new file
                    ' highlighted.
                    Diagnostics.Process.Start("explorer.exe", "/select," + 保存跳转的PDF路径)
                End If
            Else
                MsgBox("没有找到选定的字体！暂不支持自选字体，请在字体名称选择内选取")
                Exit Sub
            End If

        End If
    End Sub
    ''' <summary>
    ''' Returns the file name, not the path, of the first file whose family name matches. Returns ""
    ''' when none matches or the name is empty, and the caller treats "" as not found. Only .ttf
    ''' files can match.
    ''' </summary>
    Public Function getFontFileName(ByVal fontName As String)
        Dim fontDir As String = System.Environment.GetEnvironmentVariable("windir") & "\Fonts\"
        Dim di As New System.IO.DirectoryInfo(fontDir)
        ' Each call loads the fonts in the folder one by one to read their names, stopping at the
        ' first match.
        For Each fi As System.IO.FileInfo In di.GetFiles
            If fi.Exists Then
                If fontName <> "" And fontName = 获取字体内部名称(fi.FullName) Then
                    Return fi.Name
                End If
            End If
        Next
        Return ""
    End Function
    Private Function 获取字体内部名称(ByVal tFontPath As String)
        '通过字体名称的路径获取内部的字体名
        Dim tPriFont As New System.Drawing.Text.PrivateFontCollection
        ' Only these two spellings are checked, so a name ending in ".Ttf" is skipped. A file that
        ' is not loaded leaves the collection empty and yields "".
        If tFontPath.EndsWith(".ttf") Or tFontPath.EndsWith(".TTF") Then
            tPriFont.AddFontFile(tFontPath)
        End If
        If tPriFont.Families.Length > 0 Then
            Dim fm As System.Drawing.FontFamily
            fm = tPriFont.Families(0)
            获取字体内部名称 = fm.Name
        Else
            获取字体内部名称 = ""
        End If

    End Function
    Public Sub PDF加页码(inFile As String, outFile As String, StartPage As Integer, FONT As String)
        Dim fs As FileStream = Nothing
        Dim reader As PdfReader = Nothing
        Dim doc As New Document()

        Try
            ' This counter runs one ahead of index because it is incremented before use, so on
            ' source page index it equals index + 1.
            Dim pageNumber As Integer = 1
            Dim rotation As Integer = 0
            reader = New PdfReader(inFile)
            Dim rect = reader.GetPageSizeWithRotation(1)
            ' Margins stay at the Document default, so doc.Bottom used below sits that margin
            ' above the page edge.
            doc = New Document(rect)

            fs = New FileStream(outFile, FileMode.Create, FileAccess.Write)


            Dim writer As PdfWriter = PdfWriter.GetInstance(doc, fs)
            Dim bf As BaseFont = BaseFont.CreateFont(System.Environment.GetEnvironmentVariable("windir") & "\Fonts\" + FONT, BaseFont.IDENTITY_H, BaseFont.NOT_EMBEDDED)

            Dim pdfFont As iTextSharp.text.Font


            Dim 字体类型 As System.Drawing.FontStyle
            ' If the text matches none of the three, the style stays 0, which is Regular. The
            ' System.Drawing values 0, 1 and 2 line up with iTextSharp's NORMAL, BOLD and ITALIC,
            ' so they can be passed as the Font style.
            If 字体样式.Text = "常规" Then
                字体类型 = System.Drawing.FontStyle.Regular
            ElseIf 字体样式.Text = "加粗" Then
                字体类型 = System.Drawing.FontStyle.Bold
            ElseIf 字体样式.Text = "斜体" Then
                字体类型 = System.Drawing.FontStyle.Italic
            End If


            ' CSng parses the size text, and the RGB parts of the colour button's BackColor become
            ' the text colour.
            pdfFont = New iTextSharp.text.Font(bf, CSng(字体大小框.Text), 字体类型, New iTextSharp.text.BaseColor(CInt(color.BackColor.R), CInt(color.BackColor.G), CInt(color.BackColor.B)))


            Dim cb As PdfContentByte


            doc.Open()
            cb = writer.DirectContent

            Dim pageCount As Integer = reader.NumberOfPages
            Dim phrase As Phrase

            ' X is computed once from the first page's size, so later pages of a different width
            ' get the same x. The offset text is added to a number, so VB converts it to Double.
            ' For example, width 595 centred with offset 10 gives 307.5. Any other 页码位置 text
            ' leaves x at 0, with no offset added.
            Dim X_Position As Double
            If 页码位置.Text = "居中" Then
                X_Position = doc.PageSize.Width / 2 + 左中右偏移.Text

            ElseIf 页码位置.Text = "左下" Then
                X_Position = 50 + 左中右偏移.Text
            ElseIf 页码位置.Text = "右下" Then
                X_Position = doc.PageSize.Width - 50 + 左中右偏移.Text
            End If
            Dim Y_Position As Double = doc.Bottom + 底端偏移.Text

            For index As Integer = 1 To pageCount

                pageNumber += 1
                ' Each new page takes the source page's shown size, so turned pages come out in
                ' their shown shape.
                doc.SetPageSize(reader.GetPageSizeWithRotation(index))
                doc.NewPage()
                Dim page As PdfImportedPage = writer.GetImportedPage(reader, index)

                rotation = reader.GetPageRotation(index)
                ' The new page takes the turn too, so a turned page is drawn turned back onto it.
                转回放置(cb, page, reader.GetPageSizeWithRotation(index), rotation)
                '真正能开始处理页码的
                If pageNumber >= StartPage Then
                    '这个是当前已经处理的页码
                    If writer.PageNumber - StartPage + 1 = 0 Then
                        Continue For
                    End If


                    ' writer.PageNumber counts output pages, one per source page, so the printed
                    ' number is index - StartPage + 1, and the 0 case above is skipped. For
                    ' example, with StartPage 3, index 2 passes the pageNumber test but gives 0
                    ' and is skipped, index 3 prints 1, and index 5 prints 3. The number sits
                    ' between the two format texts.
                    phrase = New Phrase(页码格式框1.Text + CStr(writer.PageNumber - StartPage + 1) + 页码格式框2.Text, pdfFont)

                    ' ALIGN_CENTER centres the text on X_Position whatever position was chosen,
                    ' drawn unrotated.
                    ColumnText.ShowTextAligned(writer.DirectContent, _
                                           Element.ALIGN_CENTER, _
                                           phrase, _
                                           X_Position, _
                                           Y_Position, _
                                           0)
                End If

            Next

        Finally
            ' Flushed before doc.Close, which closes the writer; the package's writer leaves the
            ' stream open, so it is closed after, and the reader, which the writer reads until then.
            If Not fs Is Nothing Then
                fs.Flush()
            End If
            If Not doc Is Nothing Then
                doc.Close()
            End If
            If Not fs Is Nothing Then fs.Close()
            If Not reader Is Nothing Then reader.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Draws an imported page onto a new page of its shown size (w x h), turned back by the source
    ''' page's rotation: (x,y) goes to (y, h-x) for 90, (w-y, x) for 270, (w-x, h-y) for 180.
    ''' </summary>
    Public Shared Sub 转回放置(cb As PdfContentByte, page As PdfImportedPage, size As Rectangle, rotation As Integer)
        If rotation = 90 Then
            cb.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, size.Height)
        ElseIf rotation = 270 Then
            cb.AddTemplate(page, 0, 1.0F, -1.0F, 0, size.Width, 0)
        ElseIf rotation = 180 Then
            cb.AddTemplate(page, -1.0F, 0, 0, -1.0F, size.Width, size.Height)
        Else
            ' Rotation 0, or any value other than 90, 180 and 270, places the page unchanged at
            ' the origin.
            cb.AddTemplate(page, 0, 0)
        End If
    End Sub

    Public Function 重名检测(ByVal filename As String)
        Dim 自增序号 As Integer
        Dim DirectoryName, baseName, Extension, filenameFull As String
        ' An existing file is never overwritten. The counter starts at 1 and climbs until a free
        ' name is found: if out.pdf exists it tries out(加页码001）.pdf, then 002, and past 999 the
        ' number just grows longer. A missing file is returned as given.
        If File.Exists(filename) Then
            Do While True
                自增序号 += 1
                DirectoryName = Directory.GetParent(filename).FullName

                baseName = Path.GetFileNameWithoutExtension(filename)
                Extension = Path.GetExtension(filename)
                filenameFull = DirectoryName + "//" + baseName + "(加页码" + 自增序号.ToString.PadLeft(3, "0"c) + "）" + Extension

                If File.Exists(filenameFull) = False Then
                    Exit Do
                End If
            Loop
        Else
            filenameFull = filename
        End If

        Return filenameFull
    End Function

    Private Sub ColorChoserBtn_Click(sender As Object, e As EventArgs) Handles color.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' Both colours are set so the button shows the choice, while PDF加页码 reads only
            ' BackColor.
            color.ForeColor = ColorDialog1.Color
            color.BackColor = ColorDialog1.Color
        End If
    End Sub

    Public Function 获取字体信息(Optional valueName As String = "黑体")
        Dim 字体集合 As New SortedDictionary(Of String, String)
        Dim 本机注册表 As RegistryKey
        本机注册表 = Registry.LocalMachine

        Dim 字体注册表项 As RegistryKey = 本机注册表.OpenSubKey("SOFTWARE\Microsoft\windows NT\CurrentVersion\Fonts")
        Dim FN As String     '遍历时的字体名
        Dim FV As String    '遍历时的字体文件名
        ' valueName takes each value name under the system font key in turn.
        For Each valueName In 字体注册表项.GetValueNames()
            FV = 字体注册表项.GetValue(valueName).ToString()
            ' Keeps entries whose file ends in .TTF and whose second and third characters are not
            ' ":\", so full-path entries drop out and bare file names remain. A value shorter than
            ' four characters makes Substring throw.
            If FV.Substring(FV.Length - 4).ToUpper = ".TTF" And FV.Substring(1, 2).ToUpper <> ":\" Then
                If InStr(valueName, ":\") Then
                    ' Drops the name's last 11 characters. A later entry with the same resulting
                    ' name replaces an earlier one in the sorted map.
                    FN = valueName.Substring(0, valueName.Length - 11)
                Else
                    FN = valueName
                End If
                字体集合(FN) = FV
            End If
        Next
        字体注册表项.Close()
        Return 字体集合
    End Function

    Private Sub 置顶_Click(sender As Object, e As EventArgs) Handles 置顶.Click
        ' The colour is captured on the first click only, so toggling back restores the original
        ' colour rather than the highlight.
        If Me.置顶前的颜色.IsEmpty = True Then
            Me.置顶前的颜色 = 置顶.BackColor
        End If
        If 置顶.Text = "置顶" Then
            置顶.Text = "取消置顶"
            置顶.BackColor = System.Drawing.Color.FromArgb(233, 93, 230)
            ' TopMost keeps the form above other windows until it is toggled off.
            Me.TopMost = True

        Else

            置顶.Text = "置顶"
            Me.TopMost = False
            置顶.BackColor = Me.置顶前的颜色

        End If

    End Sub

#Region "拖放动态判断扩展名条件与数组"

    Private Sub PDF选择文本框_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PDF选择文本框.DragEnter
        ' Any file drop is accepted here, and the extension is checked on drop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub
    Private Sub PDF选择文本框_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PDF选择文本框.DragDrop
        Dim str() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim RegexObj As Regex = New Regex("ini|doc|docx|pdf|txt", RegexOptions.IgnoreCase)
        ' Only the first dropped file is used. IsMatch finds any of the words anywhere in the
        ' extension, ignoring case, so ".PDF" and ".docx" both pass.
        Dim strex As String = Path.GetExtension(str(0))
        If RegexObj.IsMatch(strex) Then
            PDF选择文本框.Text = str(0)
        Else
            MsgBox("你拖入的文件类型不符合，请拖入PDF文件", vbOKOnly + vbCritical, Nothing)
            Exit Sub
        End If
        ' Sets the same default output path as the browse button.
        PDF保存文本框.Text = IO.Directory.GetParent(PDF选择文本框.Text).ToString + "\PDF加页码.pdf"
        PDF保存文本框.Text = PDF保存文本框.Text.Replace("\", "//")
    End Sub


#End Region


End Class
