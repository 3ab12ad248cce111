' Stand-in for Word's object model (Microsoft.Office.Interop.Word): pages, paragraph outline levels and
' styles, and pasting, as far as issue 8's handlers use them. With no layout here, a page ends at a
' page break (code 12, ^m): page n starts after the (n-1)th break.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Range
        ''' <summary>wdGoToPage, absolute: a collapsed range at the start of page Count (the last page when beyond).</summary>
        Public Function [GoTo](Optional ByVal What As Object = Nothing, Optional ByVal Which As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Name As Object = Nothing) As Range
            Dim text As String = Document.Buffer.ToString()
            Dim p As Integer = 0
            For n As Integer = 2 To CInt(If(Count, 1))
                Dim brk As Integer = text.IndexOf(ChrW(12), p)
                If brk < 0 Then Exit For
                p = brk + 1
            Next
            Return Document.Range(p, p)
        End Function

        Public Function ComputeStatistics(ByVal Statistic As WdStatistic) As Integer
            Select Case Statistic
                Case WdStatistic.wdStatisticPages
                    Return Text.Count(Function(c) c = ChrW(12)) + 1
                Case WdStatistic.wdStatisticParagraphs
                    Return Paragraphs.Count
                Case Else
                    Return Text.Length
            End Select
        End Function
    End Class

    Partial Public Class Selection
        ''' <summary>Pastes the clipboard's text in place of the selection (line ends become paragraphs);
        ''' the selection ends after it.</summary>
        Public Sub Paste()
            TypeText(System.Windows.Forms.Clipboard.GetText().Replace(vbCrLf, vbCr).Replace(vbLf, vbCr))
        End Sub
    End Class

    Partial Public Class Paragraph
        ''' <summary>The paragraph's outline level (stored on its mark); body text when never set.</summary>
        Public Property OutlineLevel As WdOutlineLevel
            Get
                Return CType(Range.Document.GetParaValue(Range.Start, Range.End, "OutlineLevel", WdOutlineLevel.wdOutlineLevelBodyText), WdOutlineLevel)
            End Get
            Set(ByVal value As WdOutlineLevel)
                Range.Document.SetParaValue(Range.Start, Range.End, "OutlineLevel", value)
            End Set
        End Property

        ''' <summary>The style set on the paragraph (a built-in style number or a name); Normal when never set.</summary>
        Public Property Style As Object
            Get
                Return Range.Document.GetParaValue(Range.Start, Range.End, "Style", WdBuiltinStyle.wdStyleNormal)
            End Get
            Set(ByVal value As Object)
                Range.Document.SetParaValue(Range.Start, Range.End, "Style", value)
            End Set
        End Property
    End Class
End Namespace
