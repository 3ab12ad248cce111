' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): the Range and Selection
' members of the question and picture commands - moving until a character, Home/End keys, statistics, equations
' (OMaths) and the next paragraph.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Range
        ''' <summary>Index of the first character of cset from p forward (count > 0) or backward, within
        ''' Math.Abs(count) characters; -1 if none.</summary>
        Private Function FindUntil(ByVal cset As String, ByVal p As Integer, ByVal count As Integer) As Integer
            Dim text As String = Document.Buffer.ToString()
            If count > 0 Then
                For i As Integer = p To Math.Min(text.Length - 1, CLng(p) + count - 1)
                    If cset.IndexOf(text(i)) >= 0 Then Return i
                Next
            Else
                For i As Integer = p - 1 To Math.Max(0, CLng(p) + count) Step -1
                    If cset.IndexOf(text(i)) >= 0 Then Return i
                Next
            End If
            Return -1
        End Function

        ''' <summary>Moves the start until one of the characters (forward: before it; backward: after it).
        ''' Returns the distance moved, 0 when none is found.</summary>
        Public Function MoveStartUntil(ByVal Cset As Object, Optional ByVal Count As Object = Nothing) As Integer
            Dim n As Integer = If(Count Is Nothing, WdConstants.wdForward, CInt(Count))
            Dim i As Integer = FindUntil(CStr(Cset), Start, n)
            If i < 0 Then Return 0
            Dim target As Integer = If(n > 0, i, i + 1)
            Dim moved As Integer = target - Start
            SetRange(target, Math.Max(target, [End]))
            Return moved
        End Function

        Public Function MoveEndUntil(ByVal Cset As Object, Optional ByVal Count As Object = Nothing) As Integer
            Dim n As Integer = If(Count Is Nothing, WdConstants.wdForward, CInt(Count))
            Dim i As Integer = FindUntil(CStr(Cset), [End], n)
            If i < 0 Then Return 0
            Dim target As Integer = If(n > 0, i, i + 1)
            Dim moved As Integer = target - [End]
            SetRange(Math.Min(Start, target), target)
            Return moved
        End Function

        ''' <summary>Counts over the range's text. There is no page layout: a line ends at a paragraph mark
        ''' or a line break, a page at a page break.</summary>
        Public Function ComputeStatistics(ByVal Statistic As WdStatistic) As Integer
            Dim t As String = Text
            Select Case Statistic
                Case WdStatistic.wdStatisticWords
                    Return t.Split(New Char() {" "c, vbTab, vbCr, ChrW(11), ChrW(12), ChrW(&H3000)}, StringSplitOptions.RemoveEmptyEntries).Length
                Case WdStatistic.wdStatisticLines
                    Return t.TrimEnd(vbCr).Split(New Char() {vbCr, ChrW(11)}).Count(Function(s) s <> "")
                Case WdStatistic.wdStatisticPages
                    Return PageStarts().Count
                Case WdStatistic.wdStatisticParagraphs
                    Return t.Split(vbCr).Count(Function(s) s.Trim() <> "")
                Case WdStatistic.wdStatisticCharacters
                    Return t.Count(Function(c) Not Char.IsWhiteSpace(c))
                Case Else
                    Return t.Count(Function(c) c <> vbCr)
            End Select
        End Function

        Public ReadOnly Property OMaths As OMaths
            Get
                Return New OMaths(Me)
            End Get
        End Property
    End Class

    ''' <summary>The equations of a range: Add makes the range's text an equation (kept as the character
    ''' value OMath, shown in the print-out).</summary>
    Partial Public Class OMaths
        Private ReadOnly _range As Range
        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        Public Function Add(ByVal Range As Range) As Range
            Range.Document.SetCharValue(Range.Start, Range.End, "OMath", True)
            Return Range
        End Function
    End Class

    Partial Public Class Selection
        ''' <summary>Home key: to the start of the line (Unit wdLine, default) or of the document (wdStory);
        ''' Extend wdExtend keeps the other end. Returns the distance moved.</summary>
        Public Function HomeKey(Optional ByVal Unit As Object = Nothing, Optional ByVal Extend As Object = Nothing) As Integer
            Dim text As String = Document.Buffer.ToString()
            Dim target As Integer = 0
            If Unit Is Nothing OrElse CInt(Unit) <> WdUnits.wdStory Then
                target = Start
                Do While target > 0 AndAlso text(target - 1) <> vbCr AndAlso text(target - 1) <> ChrW(11)
                    target -= 1
                Loop
            End If
            Dim moved As Integer = Start - target
            If Extend IsNot Nothing AndAlso CInt(Extend) = WdMovementType.wdExtend Then SetRange(target, [End]) Else SetRange(target, target)
            Return moved
        End Function

        ''' <summary>End key: to the end of the line, before its mark (wdLine, default) or before the
        ''' document's last paragraph mark (wdStory).</summary>
        Public Function EndKey(Optional ByVal Unit As Object = Nothing, Optional ByVal Extend As Object = Nothing) As Integer
            Dim text As String = Document.Buffer.ToString()
            Dim target As Integer = text.Length - 1
            If Unit Is Nothing OrElse CInt(Unit) <> WdUnits.wdStory Then
                target = [End]
                Do While target < text.Length - 1 AndAlso text(target) <> vbCr AndAlso text(target) <> ChrW(11)
                    target += 1
                Loop
            End If
            Dim moved As Integer = target - [End]
            If Extend IsNot Nothing AndAlso CInt(Extend) = WdMovementType.wdExtend Then SetRange(Start, target) Else SetRange(target, target)
            Return moved
        End Function
    End Class

    Partial Public Class Paragraph
        ''' <summary>The paragraph Count paragraphs after this one, or Nothing past the end.</summary>
        Public Function [Next](Optional ByVal Count As Object = Nothing) As Paragraph
            Dim n As Integer = If(Count Is Nothing, 1, CInt(Count))
            Dim doc As Document = Range.Document
            Dim p As Integer = Range.End
            For i As Integer = 2 To n
                If p >= doc.Buffer.Length Then Return Nothing
                p = doc.Range(p, p).Stepped(p, WdUnits.wdParagraph, 1)
            Next
            If p >= doc.Buffer.Length Then Return Nothing
            Return doc.Range(p, p).Paragraphs.First
        End Function
    End Class
End Namespace
