' Stand-in for VBScript's RegExp object (CreateObject("VBScript.RegExp")): Pattern, Global,
' MultiLine, IgnoreCase; Execute gives the matches (FirstIndex, Length, Value), Replace and Test
' hand on to .NET Regex.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace VBScript
    ''' <summary>
    ''' Gives VBScript's RegExp on top of .NET Regex, so .NET pattern syntax applies, and this
    ''' includes forms VBScript rejects, such as lookbehind. Each call builds a new Regex from the
    ''' current properties. Match has no SubMatches here, unlike VBScript's.
    ''' </summary>
    <ProgId("VBScript.RegExp")>
    Public Class RegExp
        Public Property Pattern As String = ""
        Public Property [Global] As Boolean
        Public Property MultiLine As Boolean
        Public Property IgnoreCase As Boolean

        Private Function ToRegex() As Regex
            Dim options As RegexOptions = RegexOptions.None
            If MultiLine Then options = options Or RegexOptions.Multiline
            If IgnoreCase Then options = options Or RegexOptions.IgnoreCase
            Return New Regex(Pattern, options)
        End Function

        Public Function Execute(ByVal sourceString As String) As MatchCollection
            Return New MatchCollection(Found(sourceString))
        End Function

        ''' <summary>All matches with Global, else the first (if any).</summary>
        Friend Function Found(ByVal sourceString As String) As IEnumerable(Of System.Text.RegularExpressions.Match)
            Dim re As Regex = ToRegex()
            If [Global] Then Return re.Matches(sourceString).Cast(Of System.Text.RegularExpressions.Match)()
            Dim m As System.Text.RegularExpressions.Match = re.Match(sourceString)
            Return If(m.Success, {m}, New System.Text.RegularExpressions.Match() {})
        End Function

        Public Function Test(ByVal sourceString As String) As Boolean
            Return ToRegex().IsMatch(sourceString)
        End Function

        Public Function Replace(ByVal sourceString As String, ByVal replaceString As String) As String
            Return If([Global], ToRegex().Replace(sourceString, replaceString), ToRegex().Replace(sourceString, replaceString, 1))
        End Function
    End Class

    Public Class MatchCollection
        Implements IEnumerable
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

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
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
