' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): Range reads and edits
' the document's text between two positions and follows the text when it changes elsewhere;
' Selection is the document window's range, whose changes Word reports as WindowSelectionChange.
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Range
        Private ReadOnly _doc As Document
        Private _start As Integer
        Private _end As Integer

        Friend Sub New(ByVal doc As Document, ByVal start As Integer, ByVal [end] As Integer)
            _doc = doc
            _start = Math.Max(0, Math.Min(start, doc.Buffer.Length))
            _end = Math.Max(_start, Math.Min([end], doc.Buffer.Length))
            doc.Track(Me)
        End Sub

        Public ReadOnly Property Document As Document
            Get
                Return _doc
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return _doc.Application
            End Get
        End Property

        Public Property Start As Integer
            Get
                Return _start
            End Get
            Set(ByVal value As Integer)
                SetRange(value, Math.Max(value, _end))
            End Set
        End Property

        Public Property [End] As Integer
            Get
                Return _end
            End Get
            Set(ByVal value As Integer)
                SetRange(Math.Min(_start, value), value)
            End Set
        End Property

        Public Overridable Sub SetRange(ByVal Start As Integer, ByVal [End] As Integer)
            _start = Math.Max(0, Math.Min(Start, _doc.Buffer.Length))
            _end = Math.Max(_start, Math.Min([End], _doc.Buffer.Length))
        End Sub

        ''' <summary>Called by the document when [start, end) was replaced by newLength characters.</summary>
        Friend Sub Shift(ByVal start As Integer, ByVal [end] As Integer, ByVal newLength As Integer, ByVal delta As Integer)
            _start = Moved(_start, start, [end], newLength, delta, False)
            _end = Math.Max(_start, Moved(_end, start, [end], newLength, delta, True))
        End Sub

        Private Shared Function Moved(ByVal p As Integer, ByVal start As Integer, ByVal [end] As Integer, ByVal newLength As Integer, ByVal delta As Integer, ByVal isEnd As Boolean) As Integer
            If p <= start Then Return p
            If p >= [end] Then Return p + delta
            Return If(isEnd, start + newLength, start)
        End Function

        Public Overridable Property Text As String
            Get
                Return _doc.Buffer.ToString(_start, _end - _start)
            End Get
            Set(ByVal value As String)
                Dim s As Integer = _start
                ' A cell's end mark stays: the text replaces the cell's content, as in Word.
                If _end > _start AndAlso TypeOf _doc.Chars(_end - 1).Anchor Is CellMark Then _end -= 1
                _doc.Edit(_start, _end, value, Me)
                SetRange(s, s + If(value, "").Length)
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return New ParagraphFormat(Me)
            End Get
        End Property

        Public Overridable ReadOnly Property Find As Find
            Get
                Return New Find(Me)
            End Get
        End Property

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return New Paragraphs(_doc, _start, _end)
            End Get
        End Property

        Public Function Duplicate() As Range
            Return New Range(_doc, _start, _end)
        End Function

        Public Sub [Select]()
            _doc.Activate()
            _doc.Selection.SetRange(_start, _end)
        End Sub

        Public Sub Collapse(Optional ByVal Direction As Object = Nothing)
            If Direction IsNot Nothing AndAlso CInt(Direction) = WdCollapseDirection.wdCollapseEnd Then
                SetRange(_end, _end)
            Else
                SetRange(_start, _start)
            End If
        End Sub

        Public Sub InsertAfter(ByVal Text As String)
            Dim s As Integer = _start, e As Integer = _end
            _doc.Edit(e, e, Text, Me)
            SetRange(s, e + Text.Length)
        End Sub

        Public Sub InsertBefore(ByVal Text As String)
            Dim s As Integer = _start, e As Integer = _end
            _doc.Edit(s, s, Text, Me)
            SetRange(s, e + Text.Length)
        End Sub

        ''' <summary>Deletes the range, or with a collapsed range the Count characters after it.</summary>
        Public Function Delete(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing) As Integer
            Dim s As Integer = _start, e As Integer = _end
            ' Unit is ignored, so Count always counts characters. Word deletes Count words,
            ' paragraphs or other units when a Unit is given.
            If s = e Then e = Math.Min(_doc.Buffer.Length - 1, s + If(Count Is Nothing, 1, CInt(Count)))
            _doc.Edit(s, e, "", Me)
            SetRange(s, s)
            Return e - s
        End Function

        ''' <summary>Moves the start by Count units (characters or paragraphs); returns how far it moved.</summary>
        Public Function MoveStart(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing) As Integer
            Dim target As Integer = Stepped(_start, Unit, If(Count Is Nothing, 1, CInt(Count)))
            SetRange(target, Math.Max(target, _end))
            ' This returns the new start position, whereas Word returns the number of units the
            ' start actually moved. The same holds for MoveEnd.
            Return target
        End Function

        Public Function MoveEnd(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing) As Integer
            Dim target As Integer = Stepped(_end, Unit, If(Count Is Nothing, 1, CInt(Count)))
            SetRange(Math.Min(_start, target), target)
            Return target
        End Function

        ''' <summary>Collapses and moves by Count units.</summary>
        Public Function Move(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing) As Integer
            Dim n As Integer = If(Count Is Nothing, 1, CInt(Count))
            Dim target As Integer = Stepped(If(n > 0, _end, _start), Unit, n)
            SetRange(target, target)
            ' As with MoveStart, this returns the new position rather than the number of units
            ' moved, which Word returns.
            Return target
        End Function

        ''' <summary>The position Count units (character, paragraph or story) from p.</summary>
        Friend Function Stepped(ByVal p As Integer, ByVal unit As Object, ByVal count As Integer) As Integer
            ' Any unit other than wdStory or wdParagraph, such as wdWord or wdLine, steps by
            ' single characters here, whereas Word steps by that unit. Next, Previous, MoveStart,
            ' MoveEnd, Move and the Selection moves all rely on this.
            Dim u As Integer = If(unit Is Nothing, WdUnits.wdCharacter, CInt(unit))
            Dim text As String = _doc.Buffer.ToString()
            Select Case u
                Case WdUnits.wdStory
                    Return If(count > 0, text.Length, 0)
                Case WdUnits.wdParagraph
                    For i As Integer = 1 To Math.Abs(count)
                        If count > 0 Then
                            Dim m As Integer = text.IndexOf(vbCr, Math.Min(p, text.Length - 1))
                            p = If(m < 0, text.Length, m + 1)
                        Else
                            Dim m As Integer = If(p >= 2, text.LastIndexOf(vbCr, p - 2), -1)
                            p = m + 1
                        End If
                    Next
                    Return Math.Min(p, text.Length)
                Case Else
                    Return Math.Max(0, Math.Min(text.Length, p + count))
            End Select
        End Function
    End Class

    Partial Public Class Selection
        Inherits Range

        Friend Sub New(ByVal doc As Document)
            MyBase.New(doc, 0, 0)
        End Sub

        ''' <summary>A new Range over the selection's extent.</summary>
        Public ReadOnly Property Range As Range
            Get
                Return New Range(Document, Start, [End])
            End Get
        End Property

        Public ReadOnly Property Type As WdSelectionType
            Get
                Return If(Start = [End], WdSelectionType.wdSelectionIP, WdSelectionType.wdSelectionNormal)
            End Get
        End Property

        Public Overrides Sub SetRange(ByVal Start As Integer, ByVal [End] As Integer)
            MyBase.SetRange(Start, [End])
            Document.Application.OnSelectionChange(Me)
        End Sub

        ''' <summary>Typed text replaces the selection, and the selection ends up after it.</summary>
        Public Sub TypeText(ByVal Text As String)
            Dim s As Integer = Start
            Document.Edit(Start, [End], Text, Me)
            SetRange(s + Text.Length, s + Text.Length)
        End Sub

        Public Sub TypeParagraph()
            TypeText(vbCr)
        End Sub

        ''' <summary>Clears the character formatting of the selection (Word's Ctrl+Space).</summary>
        Public Sub ClearFormatting()
            ' Only character formatting is cleared here, whereas Word's Selection.ClearFormatting
            ' also resets paragraph formatting.
            For i As Integer = Start To Math.Min([End], Document.Chars.Count) - 1
                Document.Chars(i).Font.Clear()
            Next
        End Sub
    End Class
End Namespace
