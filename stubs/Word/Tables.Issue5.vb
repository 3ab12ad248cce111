' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): a minimal table for
' the batch find/replace dialog (Tables.Add, Cell(r, c).Range): a row is a paragraph, its cells
' are separated by tabs. Issue 3 owns the full Tables; this file goes when that lands.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Document
        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Me)
            End Get
        End Property
    End Class

    Partial Public Class Tables
        Private ReadOnly _doc As Document

        Friend Sub New(ByVal doc As Document)
            _doc = doc
        End Sub

        ''' <summary>Puts NumRows empty rows of NumColumns cells at the range.</summary>
        Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer, Optional ByVal DefaultTableBehavior As Object = Nothing, Optional ByVal AutoFitBehavior As Object = Nothing) As Table
            Dim start As Integer = Range.Start
            Range.Text = String.Concat(Enumerable.Repeat(New String(CChar(vbTab), NumColumns - 1) & vbCr, NumRows))
            Return New Table(_doc.Range(start, start + Range.Text.Length))
        End Function
    End Class

    Partial Public Class Table
        Public ReadOnly Property Range As Range

        Friend Sub New(ByVal range As Range)
            _Range = range
        End Sub

        Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
            Dim p As Range = Range.Paragraphs(Row).Range
            Dim text As String = p.Text
            Dim s As Integer = 0
            For i As Integer = 2 To Column
                s = text.IndexOf(vbTab, s) + 1
            Next
            Dim e As Integer = text.IndexOf(vbTab, s)
            If e < 0 Then e = text.Length - 1
            Return New Cell(Range.Document.Range(p.Start + s, p.Start + e))
        End Function
    End Class

    Partial Public Class Cell
        Public ReadOnly Property Range As Range

        Friend Sub New(ByVal range As Range)
            _Range = range
        End Sub
    End Class
End Namespace
