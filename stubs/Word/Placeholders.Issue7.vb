' PLACEHOLDER for issue 3 (Sections, Fields, InsertBreak are issue 3's area): the minimum the merge and
' chapter-title dialogs call, so issue 7 builds before issue 3 is merged. The integrator deletes this
' file at merge. Stand-in for Word's Range.InsertBreak (a page or section break is ChrW(12) in Word's
' text) and Range.Fields.Update.
Namespace Microsoft.Office.Interop.Word
    ' PLACEHOLDER for issue 3
    Public Enum WdBreakType
        wdSectionBreakNextPage = 2
        wdSectionBreakContinuous = 3
        wdPageBreak = 7
        wdLineBreak = 6
    End Enum

    Partial Public Class Range
        ' PLACEHOLDER for issue 3
        Public Sub InsertBreak(Optional ByVal Type As Object = Nothing)
            Dim t As Integer = If(Type Is Nothing, WdBreakType.wdPageBreak, CInt(Type))
            Dim s As Integer = Start
            Dim text As String = If(t = WdBreakType.wdLineBreak, ChrW(11), If(t = WdBreakType.wdSectionBreakContinuous, vbCr, ChrW(12)))
            Document.Edit(Start, [End], text, Me)
            SetRange(s + text.Length, s + text.Length)
        End Sub

        ' PLACEHOLDER for issue 3
        Public ReadOnly Property Fields As Fields7
            Get
                Return New Fields7()
            End Get
        End Property
    End Class

    ' PLACEHOLDER for issue 3
    Public Class Fields7
        Public Function Update() As Integer
            Return 0
        End Function
    End Class
End Namespace
