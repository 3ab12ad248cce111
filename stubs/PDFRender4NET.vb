' Stand-in for O2S.Components.PDFRender4NET (a PDF renderer): plain, not a renderer. It reads the page
' count and page sizes from the PDF (with iTextSharp) and gives a blank white image of a page's size
' at the resolution asked.
Imports System.Drawing

Namespace O2S.Components.PDFRender4NET
    Public Class PDFFile
        Implements IDisposable
        Private _reader As iTextSharp.text.pdf.PdfReader

        Public Shared Function Open(ByVal fileName As String) As PDFFile
            Return New PDFFile With {._reader = New iTextSharp.text.pdf.PdfReader(fileName)}
        End Function

        Public ReadOnly Property PageCount As Integer
            Get
                Return _reader.NumberOfPages
            End Get
        End Property

        ''' <summary>The page (0-based) as a blank image: the page's size in points at dpi dots an inch.</summary>
        Public Function GetPageImage(ByVal pageIndex As Integer, ByVal dpi As Single) As Bitmap
            Dim size = _reader.GetPageSizeWithRotation(pageIndex + 1)
            Dim bmp As New Bitmap(Math.Max(1, CInt(size.Width * dpi / 72)), Math.Max(1, CInt(size.Height * dpi / 72)))
            bmp.SetResolution(dpi, dpi)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            Return bmp
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If _reader IsNot Nothing Then _reader.Close()
            _reader = Nothing
        End Sub
    End Class
End Namespace
