' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): fields, held in the
' text as Word holds them: ChrW(19) code ChrW(20) result ChrW(21). Add, Code, Result, Update (SEQ
' numbers are counted; other codes keep their result), Unlink (the result stays as plain text),
' NextField, and the tables of contents (the TOC fields).
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word
    Partial Public Class Document
        Friend Const FieldBegin As Char = ChrW(19)
        Friend Const FieldSeparator As Char = ChrW(20)
        Friend Const FieldEnd As Char = ChrW(21)

        ''' <summary>Every field as {begin, separator, end} positions, in the order of their begin.</summary>
        Friend Function FieldSpans() As List(Of Integer())
            Dim found As New List(Of Integer())
            Dim open As New Stack(Of Integer())
            For i As Integer = 0 To Buffer.Length - 1
                Select Case Buffer(i)
                    Case FieldBegin
                        open.Push(New Integer() {i, -1, -1})
                    Case FieldSeparator
                        If open.Count > 0 Then open.Peek()(1) = i
                    Case FieldEnd
                        If open.Count > 0 Then
                            Dim f As Integer() = open.Pop()
                            If f(1) < 0 Then f(1) = i
                            f(2) = i
                            found.Add(f)
                        End If
                End Select
            Next
            Return found.OrderBy(Function(f) f(0)).ToList()
        End Function

        Public ReadOnly Property Fields As Fields
            Get
                Return Content.Fields
            End Get
        End Property

        Public ReadOnly Property TablesOfContents As TablesOfContents
            Get
                Return New TablesOfContents(Me)
            End Get
        End Property

        Private Sub DescribeFields(ByVal sb As StringBuilder)
            Dim n As Integer = 0
            For Each f In FieldSpans()
                n += 1
                sb.AppendLine("field " & n & ": code=""" & Visible(Buffer.ToString(f(0) + 1, f(1) - f(0) - 1)) & """ result=""" & Visible(If(f(2) > f(1), Buffer.ToString(f(1) + 1, f(2) - f(1) - 1), "")) & """")
            Next
        End Sub
    End Class

    Partial Public Class Range
        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property
    End Class

    Partial Public Class Selection
        ''' <summary>Selects the next field from the selection's start (the one it stands in, or the first after it) and returns it.</summary>
        Public Function NextField() As Field
            Dim f = Document.FieldSpans().FirstOrDefault(Function(x) x(2) >= Start)
            If f Is Nothing Then Return Nothing
            Dim field As New Field(Document, f(0))
            field.Select()
            Return field
        End Function
    End Class

    ''' <summary>The fields that a range overlaps (a collapsed range: the fields around it).</summary>
    Partial Public Class Fields
        Inherits WordCollection(Of Field)
        Private ReadOnly _range As Range

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        Friend Overrides Function All() As List(Of Field)
            Dim s As Integer = _range.Start, e As Integer = _range.End
            Return _range.Document.FieldSpans().Where(Function(f) If(s = e, f(0) < s AndAlso s <= f(2), f(0) < e AndAlso f(2) >= s)).
                Select(Function(f) New Field(_range.Document, f(0))).ToList()
        End Function

        ''' <summary>Puts a field in place of Range; its code is Text. An empty field added at the
        ''' selection leaves the selection inside its code, ready for typing (as Ctrl+F9 does).</summary>
        Public Function Add(ByVal Range As Range, Optional ByVal Type As Object = Nothing, Optional ByVal Text As Object = Nothing, Optional ByVal PreserveFormatting As Object = Nothing) As Field
            Dim doc As Document = Range.Document
            Dim code As String = If(Text Is Nothing, "", CStr(Text))
            Dim b As Integer = Range.Start
            Dim atSelection As Boolean = doc.Selection.Start = Range.Start AndAlso doc.Selection.End = Range.End
            doc.Edit(Range.Start, Range.End, Document.FieldBegin & code & Document.FieldSeparator & Document.FieldEnd)
            Dim field As New Field(doc, b)
            If code <> "" Then field.Update()
            If atSelection Then
                If code = "" Then doc.Selection.SetRange(b + 1, b + 1) Else doc.Selection.SetRange(field.EndPosition + 1, field.EndPosition + 1)
            End If
            Return field
        End Function

        Public Function Update() As Integer
            For Each f In All()
                f.Update()
            Next
            Return 0
        End Function

        Public Sub Unlink()
            For Each f In All().AsEnumerable().Reverse()
                f.Unlink()
            Next
        End Sub
    End Class

    Partial Public Class Field
        Private ReadOnly _doc As Document
        ''' <summary>A live range at the field's begin character, so the field is found again after edits.</summary>
        Private ReadOnly _at As Range

        Friend Sub New(ByVal doc As Document, ByVal begin As Integer)
            _doc = doc
            _at = New Range(doc, begin, begin + 1)
        End Sub

        Private Function Span() As Integer()
            Return _doc.FieldSpans().First(Function(f) f(0) = _at.Start)
        End Function

        Friend ReadOnly Property EndPosition As Integer
            Get
                Return Span()(2)
            End Get
        End Property

        Public ReadOnly Property Code As Range
            Get
                Dim f = Span()
                Return New Range(_doc, f(0) + 1, f(1))
            End Get
        End Property

        Public ReadOnly Property Result As Range
            Get
                Dim f = Span()
                Return New Range(_doc, Math.Min(f(1) + 1, f(2)), f(2))
            End Get
        End Property

        Public Sub [Select]()
            Dim f = Span()
            _doc.Range(f(0), f(2) + 1).Select()
        End Sub

        ''' <summary>A SEQ field counts the SEQ fields of its name up to itself (\r n restarts the count
        ''' at n; \* ALPHABETIC / alphabetic shows it as letters); other codes keep their result.</summary>
        Public Function Update() As Boolean
            Dim m As Match = Regex.Match(Code.Text, "^\s*SEQ\s+(\S+)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return True
            Dim n As Integer = 0
            For Each f In _doc.FieldSpans()
                Dim other As Match = Regex.Match(_doc.Buffer.ToString(f(0) + 1, f(1) - f(0) - 1), "^\s*SEQ\s+(\S+)", RegexOptions.IgnoreCase)
                If other.Success AndAlso String.Equals(other.Groups(1).Value, m.Groups(1).Value, StringComparison.OrdinalIgnoreCase) Then
                    Dim restart As Match = Regex.Match(_doc.Buffer.ToString(f(0) + 1, f(1) - f(0) - 1), "\\r\s+(\d+)", RegexOptions.IgnoreCase)
                    n = If(restart.Success, CInt(restart.Groups(1).Value), n + 1)
                End If
                If f(0) = _at.Start Then Exit For
            Next
            Dim shown As String = CStr(n)
            Dim letters As Match = Regex.Match(Code.Text, "\\\*\s*(ALPHABETIC)", RegexOptions.IgnoreCase)
            If letters.Success AndAlso n > 0 Then
                shown = New String(ChrW(AscW("A"c) + (n - 1) Mod 26), (n - 1) \ 26 + 1)
                If letters.Groups(1).Value = "alphabetic" Then shown = shown.ToLower()
            End If
            Dim r As Range = Result
            _doc.Edit(r.Start, r.End, shown)
            Return True
        End Function

        Public Sub Unlink()
            Dim f = Span()
            Dim resultText As String = _doc.Buffer.ToString(Math.Min(f(1) + 1, f(2)), f(2) - Math.Min(f(1) + 1, f(2)))
            _doc.Edit(f(0), f(2) + 1, resultText)
        End Sub
    End Class

    ''' <summary>The tables of contents: the TOC fields; a TOC's range is its result.</summary>
    Partial Public Class TablesOfContents
        Inherits WordCollection(Of TableOfContents)
        Private ReadOnly _doc As Document
        Friend Sub New(ByVal doc As Document)
            _doc = doc
        End Sub

        Friend Overrides Function All() As List(Of TableOfContents)
            Return _doc.Fields.Cast(Of Field)().Where(Function(f) f.Code.Text.Trim().StartsWith("TOC", StringComparison.OrdinalIgnoreCase)).Select(Function(f) New TableOfContents(f)).ToList()
        End Function
    End Class

    Partial Public Class TableOfContents
        Private ReadOnly _field As Field
        Friend Sub New(ByVal field As Field)
            _field = field
        End Sub
        Public ReadOnly Property Range As Range
            Get
                Return _field.Result
            End Get
        End Property
    End Class
End Namespace
