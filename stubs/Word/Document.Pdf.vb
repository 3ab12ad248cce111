' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): saving a document as PDF
' (its text with iTextSharp: one PDF paragraph a paragraph, a new page at each page or section break;
' the document keeps its own name, as Word's SaveAs2 to PDF does), Range.InsertFile (a document file's
' paragraphs, tables and pictures inserted at the range) and Range.Style (the paragraph style set,
' kept on the paragraphs).
Imports iTextSharp.text.pdf
Imports PdfFont = iTextSharp.text.Font
Imports PdfParagraph = iTextSharp.text.Paragraph

Namespace Microsoft.Office.Interop.Word
    Partial Public Class Document
        Private Const DejaVu As String = "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"

        Friend Sub WritePdf(ByVal path As String)
            Dim font As PdfFont = If(System.IO.File.Exists(DejaVu), New PdfFont(BaseFont.CreateFont(DejaVu, BaseFont.IDENTITY_H, BaseFont.EMBEDDED), 11), New PdfFont(PdfFont.HELVETICA, 11))
            Dim pdf As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
            Using fs As New System.IO.FileStream(path, System.IO.FileMode.Create)
                PdfWriter.GetInstance(pdf, fs)
                pdf.Open()
                Dim pages As String() = Buffer.ToString(0, Buffer.Length - 1).Split(ChrW(12))
                For i As Integer = 0 To pages.Length - 1
                    If i > 0 Then pdf.NewPage()
                    For Each para As String In pages(i).Split(ChrW(13))
                        pdf.Add(New PdfParagraph(If(para = "", " ", para), font))
                    Next
                Next
                pdf.Close()
            End Using
        End Sub
    End Class

    Partial Public Class Range
        ''' <summary>Inserts the paragraphs, tables and pictures of a document file (the stand-in's file
        ''' form) at the range, replacing it; the range then ends after them.</summary>
        Public Sub InsertFile(ByVal FileName As String, Optional ByVal Range As Object = Nothing, Optional ByVal ConfirmConversions As Object = Nothing, Optional ByVal Link As Object = Nothing, Optional ByVal Attachment As Object = Nothing)
            Dim path As String = System.IO.Path.GetFullPath(FileName)
            If Not System.IO.File.Exists(path) Then Throw New System.Runtime.InteropServices.COMException("Sorry, we couldn't find your file: " & path)
            Dim source As New Document(Document.Application, path)
            source.Load(path)
            Dim s As Integer = Start
            FormattedText = source.Content
            SetRange(s + source.Buffer.Length, s + source.Buffer.Length)
        End Sub

        ''' <summary>The paragraph style of the paragraphs the range touches (a name, as set).</summary>
        Public Property Style As Object
            Get
                Return Document.GetParaValue(Start, [End], "Style", "Normal")
            End Get
            Set(ByVal value As Object)
                Document.SetParaValue(Start, [End], "Style", value)
            End Set
        End Property
    End Class
End Namespace
