' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): the paragraph format
' values of the question commands - left indent in characters and tab stops (kept per paragraph as the
' list of their positions in points).
Namespace Microsoft.Office.Interop.Word
    Partial Public Class ParagraphFormat
        Public Property CharacterUnitLeftIndent As Single
            Get
                Return CSng(GetValue("CharacterUnitLeftIndent", 0!))
            End Get
            Set(ByVal value As Single)
                SetValue("CharacterUnitLeftIndent", value)
            End Set
        End Property

        Public ReadOnly Property TabStops As TabStops
            Get
                Return New TabStops(_range)
            End Get
        End Property
    End Class

    Partial Public Class TabStops
        Private ReadOnly _range As Range
        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        ''' <summary>Adds a tab stop at Position (points) to each paragraph of the range.</summary>
        Public Sub Add(ByVal Position As Single, Optional ByVal Alignment As Object = Nothing, Optional ByVal Leader As Object = Nothing)
            Dim doc As Document = _range.Document
            For Each m In doc.ParagraphMarks(_range.Start, _range.End)
                Dim v As Object = Nothing
                Dim list As New List(Of Single)
                If doc.Chars(m).Para.TryGetValue("TabStops", v) Then list.AddRange(CStr(v).Split(" "c).Select(Function(s) Single.Parse(s, Globalization.CultureInfo.InvariantCulture)))
                Dim p As Single = CSng(Math.Round(Position, 2))
                If Not list.Contains(p) Then list.Add(p)
                list.Sort()
                doc.Chars(m).Para("TabStops") = String.Join(" ", list.Select(Function(x) x.ToString(Globalization.CultureInfo.InvariantCulture)))
            Next
        End Sub
    End Class

    Partial Public Class Document
        Private ReadOnly _compatibility As New Dictionary(Of WdCompatibility, Boolean)

        ''' <summary>The document's layout compatibility options, off until set.</summary>
        Public Property Compatibility(ByVal Type As WdCompatibility) As Boolean
            Get
                Dim v As Boolean
                Return _compatibility.TryGetValue(Type, v) AndAlso v
            End Get
            Set(ByVal value As Boolean)
                _compatibility(Type) = value
            End Set
        End Property
    End Class
End Namespace
