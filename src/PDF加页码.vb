' Copies a PDF and stamps a page number near the bottom of each page, using text, font, size,
' colour and offsets taken from this form. Choosing an input file also proposes an output path in
' the same folder, and the output button can replace that path. The start button checks both paths
' and resolves a font file name, then calls 加页码. 加页码 reads several form controls directly: the
' size box, the offset boxes, the two format boxes and the colour swatch. The pin button toggles
' TopMost and remembers the button's original colour for restoring.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Imports System.Drawing.Text
Imports Microsoft.Win32


Public Class PDF加页码

    ''' <summary>
    ''' Stays Empty until the pin button is first clicked, then holds that button's original back
    ''' colour so unpinning can restore it.
    ''' </summary>
    Dim defaultColor As System.Drawing.Color

    Private Sub PDF加页码_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim fontlist As New SortedDictionary(Of String, String)
        Dim icf As System.Drawing.Text.InstalledFontCollection

        '实例化将字体集加入到文本框
        icf = New InstalledFontCollection()
        Dim AlF() As System.Drawing.FontFamily, Al As ArrayList
        Dim strMyFont As String
        AlF = icf.Families
        Al = New ArrayList
        ' Fills the font box with every installed family name, in collection order.
        For i As Integer = 0 To AlF.Length - 1
            strMyFont = AlF(i).Name
            字体名称.Items.Add(strMyFont)
        Next
        ' The swatch starts black; 加页码 takes the number colour from this BackColor, not from a
        ' separate field.
        color.BackColor = System.Drawing.Color.FromArgb(0, 0, 0)
    End Sub

    Private Sub 输入PDF_Click(sender As Object, e As EventArgs) Handles 输入PDF.Click
        Dim myOpenFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        With myOpenFileDialog1
            .Title = "选择要加页码的PDF文件"
            .Filter = "PDF文件(*.PDF)|*.pdf|所有文件(*.*)|*.*"
            .Multiselect = False
            If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                PDF选择文本框.Text = .FileName
                ' For an input at a drive root, GetParent gives "C:\", so this yields
                ' "C:\\PDF加页码.pdf", which the next line collapses to a single backslash.
                PDF保存文本框.Text = Directory.GetParent(PDF选择文本框.Text).ToString + "\PDF加页码.pdf"
                PDF保存文本框.Text = PDF保存文本框.Text.Replace("\\", "\")
            End If
        End With
    End Sub

    Private Sub 输出PDF_Click(sender As Object, e As EventArgs) Handles 输出PDF.Click
        Dim mySaveFileDialog1 As New System.Windows.Forms.SaveFileDialog
        With mySaveFileDialog1
            .Title = "请选择要保存的文件路径及文件名..."
            .Filter = "PDF文件(*.PDF)|*.pdf|所有文件(*.*)|*.*"
            If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                PDF保存文本框.Text = .FileName
            Else
                ' Cancelling keeps whatever output path is already shown.
                Exit Sub
            End If
        End With
    End Sub

    Private Sub 开始处理_Click(sender As Object, e As EventArgs) Handles 开始处理.Click
        Dim 字体文件名, outtext As String
        If PDF选择文本框.Text = "" Or PDF保存文本框.Text = "" Then
            MsgBox("文件选择不全！")
            Exit Sub
        End If
        Dim fontfile As String = getFontFileName(字体名称.Text)
        ' An empty result means no usable font file, so processing stops before any output file is
        ' created.
        If fontfile <> "" Then
            字体文件名 = fontfile
        Else
            MsgBox("当前选择的字体获取不到，请更换一种字体！")
            Exit Sub
        End If

        ' 重名检测 hands the path back unchanged, so an existing file there is replaced when
        ' FileMode.Create opens it.
        outtext = 重名检测(PDF保存文本框.Text)
        加页码(PDF选择文本框.Text, outtext, 从第几页开始.Text, 字体文件名)

        If MsgBox("恭喜，已合并完成！是否打开文件所在的目录？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The /select switch opens Explorer with the output file highlighted; the quotes keep
            ' paths with spaces intact.
            System.Diagnostics.Process.Start("explorer.exe", "/select,""" & outtext & """")
        End If
    End Sub

    '获取字体路径
    Function getFontFileName(ByVal fontname As String) '获取字体路径
        Dim tempstring As String = ""
        Return tempstring
    End Function

    '获取字体名称
    Private Function getFontName(ByVal fontfilename As String) '获取字体名称
        Dim tempstring As String = ""
        Return tempstring
    End Function

    ''' <summary>
    ''' Page n of the output carries prefix &amp; (n - startPageNum + 1) &amp; suffix from page
    ''' startPageNum onward. With startPageNum 3, page 3 reads 1 and pages 1–2 stay unnumbered. Size
    ''' and offset boxes are converted implicitly from text, so non-numeric input throws.
    ''' </summary>
    Sub 加页码(ByVal pdffile As String, ByVal newFile As String, ByVal startPageNum As Int32, 字体文件名 As String)
        Dim reader As iTextSharp.text.pdf.PdfReader
        Dim document As New iTextSharp.text.Document
        Dim page As PdfImportedPage
        Dim cb As PdfContentByte
        Dim writer As PdfWriter
        Dim fs As FileStream
        Dim pageSize As Rectangle
        Dim phr As Phrase
        Dim basefont As BaseFont
        Dim font As iTextSharp.text.Font

        Dim counter, n As Int32

        Dim xposition, yposition As Double
        Dim rotation, i As Int32

        counter = 0
        rotation = 0
        Try
            reader = New pdf.PdfReader(pdffile)
            ' The first page's rotated size only seeds the document; each page resets the size in
            ' the loop.
            pageSize = reader.GetPageSizeWithRotation(1)
            document = New Document(pageSize)
            fs = New FileStream(newFile, FileMode.Create, FileAccess.Write)
            writer = PdfWriter.GetInstance(document, fs)
            ' The font is loaded by file name from the Windows Fonts folder; IDENTITY_H encoding
            ' lets it address CJK glyphs.
            basefont = iTextSharp.text.pdf.BaseFont.CreateFont(System.Environment.GetEnvironmentVariable("windir") & "\Fonts\" + 字体文件名, iTextSharp.text.pdf.BaseFont.IDENTITY_H, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED)
            font = New iTextSharp.text.Font(basefont, 字体大小框.Text, iTextSharp.text.Font.NORMAL, New iTextSharp.text.BaseColor(CInt(color.BackColor.R), CInt(color.BackColor.G), CInt(color.BackColor.B)))
            document.Open()


            cb = writer.DirectContent

            n = reader.NumberOfPages

            ' The position is fixed once from the first page: half the width plus the horizontal
            ' offset, and the bottom margin plus the vertical offset. An A4 page 595 wide gives x
            ' = 297.5 + offset on every page, whatever that page's size.
            xposition = (document.PageSize.Width / 2) + 左中右偏移.Text
            yposition = (document.Bottom) + 底端偏移.Text
            For i = 1 To n
                counter += 1

                ' SetPageSize only affects pages begun afterwards, so it must precede NewPage.
                document.SetPageSize(reader.GetPageSizeWithRotation(i))
                document.NewPage()

                page = writer.GetImportedPage(reader, i)

                rotation = reader.GetPageRotation(i)
                ' The new page takes the turn too, so a turned page is drawn turned back onto it.
                PDF加页码0.转回放置(cb, page, reader.GetPageSizeWithRotation(i), rotation)

                ' counter always equals i here, so this compares the source page index with the
                ' start page.
                If counter >= startPageNum Then
                    phr = New Phrase(页码格式框1.Text & (writer.PageNumber - startPageNum + 1) & 页码格式框2.Text, font)
                    ColumnText.ShowTextAligned(writer.DirectContent, Element.ALIGN_CENTER, phr, xposition, yposition, 0)
                End If
            Next
        Finally
            If fs IsNot Nothing Then
                fs.Flush()

            End If

            ' Closing the document writes the rest of the PDF into the stream, so it must run
            ' before the stream is closed.
            If document IsNot Nothing Then
                document.Close()


            End If
            ' The writer leaves the stream open, and the reader is read until the document closes.
            If fs IsNot Nothing Then fs.Close()
            If reader IsNot Nothing Then reader.Close()

        End Try


    End Sub

    Function 重名检测(ByVal fn As String)
        重名检测 = fn
    End Function

    Private Sub color_Click(sender As Object, e As EventArgs) Handles color.Click
        '选择颜色
        If Not ColorDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            '确定
            color.ForeColor = ColorDialog1.Color
            ' BackColor is the value 加页码 reads; ForeColor only colours the swatch's own text.
            color.BackColor = ColorDialog1.Color
        End If
    End Sub


    ''' <summary>
    ''' Maps font display names to the file names stored in the registry. It keeps only .ttf values
    ''' whose second and third characters are not ":\", which excludes absolute paths. " (TrueType)"
    ''' is 11 characters, so "Arial (TrueType)" becomes "Arial". A later duplicate name overwrites
    ''' an earlier one.
    ''' </summary>
    Function 获取字体信息(Optional Name As String = "黑体")
        Dim fontlist As New SortedDictionary(Of String, String)
        Dim vkey As String, strvalue As String
        Dim regkey As RegistryKey
        Dim keys As String()
        Dim DomainRegKey As RegistryKey
        DomainRegKey = Registry.LocalMachine
        regkey = DomainRegKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts")
        keys = regkey.GetValueNames
        For Each Name In keys
            strvalue = regkey.GetValue(Name).ToString()
            If strvalue.Substring(strvalue.Length - 4).ToUpper = ".TTF" And strvalue.Substring(1, 2).ToUpper <> ":\" Then
                If InStr(Name, "(TrueType)") Then
                    vkey = Name.Substring(0, Name.Length - 11)
                Else
                    vkey = Name
                End If
                fontlist(vkey) = strvalue
            End If
        Next
        'fontlist即为字体的全名称对应相对目录
        regkey.Close()
        Return (fontlist)
    End Function

    Private Sub 置顶_Click(sender As Object, e As EventArgs) Handles 置顶.Click
        ' Captured only on the first click, before the highlight colour replaces it.
        If defaultColor.IsEmpty Then Me.defaultColor = 置顶.BackColor

        If 置顶.Text = "置顶" Then
            置顶.Text = "取消置顶"
            置顶.BackColor = System.Drawing.Color.FromArgb(&HE9, &H5D, &HE6)
            Me.TopMost = True
        Else
            置顶.Text = "置顶"
            Me.TopMost = False
            置顶.BackColor = Me.defaultColor
        End If
    End Sub
End Class
