' Stand-in for Word's tables (Microsoft.Office.Interop.Word): Table.Delete, for issue 8's transpose.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Table
        ''' <summary>Deletes the table's cells with their marks; ranges over it collapse where it stood.</summary>
        Public Sub Delete()
            Range.Delete()
        End Sub
    End Class
End Namespace
