' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): Tables.Add, for the batch
' find/replace dialog (NumRows x NumColumns empty cells in place of the range, each cell ended by its mark),
' and Table.Delete, for the transpose command.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Tables
        Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer, Optional ByVal DefaultTableBehavior As Object = Nothing, Optional ByVal AutoFitBehavior As Object = Nothing) As Table
            Dim doc As Document = Range.Document
            Dim data As New TableData()
            Dim start As Integer = Range.Start
            Range.Text = New String(CChar(vbCr), NumRows * NumColumns)
            For i As Integer = 0 To NumRows * NumColumns - 1
                doc.Chars(start + i).Anchor = New CellMark With {.Table = data, .Row = i \ NumColumns + 1, .Column = i Mod NumColumns + 1}
            Next
            Return New Table(doc, data)
        End Function
    End Class

    Partial Public Class Table
        ''' <summary>Deletes the table's cells with their marks; ranges over it collapse where it stood.</summary>
        Public Sub Delete()
            Range.Delete()
        End Sub
    End Class
End Namespace
