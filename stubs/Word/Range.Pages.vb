' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): pages, as far as the
' document split asks. The stand-in lays out nothing, so a page ends only at a page or section break
' (ChrW(12) in Word's text): Range.GoTo(wdGoToPage, wdGoToAbsolute, n) gives the start of page n and
' ComputeStatistics(wdStatisticPages) the number of pages (Range.Moves.vb).
Namespace Microsoft.Office.Interop.Word
    Public Enum WdGoToItem
        wdGoToPage = 1
    End Enum

    Public Enum WdGoToDirection
        wdGoToFirst = 1
        wdGoToLast = -1
        wdGoToNext = 2
        wdGoToPrevious = 3
        wdGoToAbsolute = 1
    End Enum

    Public Enum WdStatistic
        wdStatisticWords = 0
        wdStatisticLines = 1
        wdStatisticPages = 2
        wdStatisticCharacters = 3
        wdStatisticParagraphs = 4
    End Enum

    Partial Public Class Range
        ''' <summary>A collapsed range at the start of page Count (the last page when past it).</summary>
        Public Function [GoTo](Optional ByVal What As Object = Nothing, Optional ByVal Which As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Name As Object = Nothing) As Range
            If What Is Nothing OrElse CInt(What) <> WdGoToItem.wdGoToPage Then Throw New NotSupportedException("GoTo: only pages")
            Dim starts As List(Of Integer) = PageStarts()
            Dim n As Integer = If(Count Is Nothing, 1, CInt(Count))
            Dim p As Integer = starts(Math.Max(0, Math.Min(n, starts.Count) - 1))
            Return New Range(Document, p, p)
        End Function

        Friend Function PageStarts() As List(Of Integer)
            Dim text As String = Document.Buffer.ToString()
            Dim starts As New List(Of Integer) From {0}
            For i As Integer = 0 To text.Length - 2
                If text(i) = ChrW(12) Then starts.Add(i + 1)
            Next
            Return starts
        End Function
    End Class
End Namespace
