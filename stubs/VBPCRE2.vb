' Stand-in for the VBPCRE2 COM library (a PCRE2 regular-expression object for VB): RegExp hands
' its pattern on to .NET Regex; Execute gives the matches with FirstIndex/Length, Replace
' replaces the first match or, with GlobalSearch, all of them.
Imports System.Text.RegularExpressions

Namespace VBPCRE2
    Public Class RegExp
        Public Property Pattern As String = ""
        Public Property Multiline As Boolean
        Public Property GlobalSearch As Boolean
        Public Property IgnoreCase As Boolean

        Private Function ToRegex() As Regex
            Dim options As RegexOptions = RegexOptions.None
            If Multiline Then options = options Or RegexOptions.Multiline
            If IgnoreCase Then options = options Or RegexOptions.IgnoreCase
            Return New Regex(Pattern, options)
        End Function

        Public Function Execute(ByVal Subject As String) As Matches
            Dim re As Regex = ToRegex()
            If GlobalSearch Then Return New Matches(re.Matches(Subject).Cast(Of System.Text.RegularExpressions.Match)())
            Dim m As System.Text.RegularExpressions.Match = re.Match(Subject)
            Return New Matches(If(m.Success, {m}, New System.Text.RegularExpressions.Match() {}))
        End Function

        Public Function Replace(ByVal Subject As String, ByVal Replacement As String) As String
            Return If(GlobalSearch, ToRegex().Replace(Subject, Replacement), ToRegex().Replace(Subject, Replacement, 1))
        End Function
    End Class

    Public Class Matches
        Implements IEnumerable(Of Match)
        Private ReadOnly _items As List(Of Match)

        Friend Sub New(ByVal found As IEnumerable(Of System.Text.RegularExpressions.Match))
            _items = found.Select(Function(m) New Match(m)).ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Match
            Get
                Return _items(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of Match) Implements IEnumerable(Of Match).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Match
        Private ReadOnly _m As System.Text.RegularExpressions.Match

        Friend Sub New(ByVal m As System.Text.RegularExpressions.Match)
            _m = m
        End Sub

        Public ReadOnly Property FirstIndex As Integer
            Get
                Return _m.Index
            End Get
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return _m.Length
            End Get
        End Property

        Public ReadOnly Property Value As String
            Get
                Return _m.Value
            End Get
        End Property
    End Class
End Namespace
