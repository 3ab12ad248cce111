' Stand-in for the VBPCRE2 COM library (a PCRE2 regular-expression object for VB): its RegExp is
' VBScript's (stubs/VBScriptRegExp.vb) under its own names: GlobalSearch for Global, Execute giving Matches.
Namespace VBPCRE2
    Public Class RegExp
        Inherits VBScript.RegExp

        Public Property GlobalSearch As Boolean
            Get
                Return [Global]
            End Get
            Set(ByVal value As Boolean)
                [Global] = value
            End Set
        End Property

        Public Shadows Function Execute(ByVal Subject As String) As Matches
            Return New Matches(Found(Subject))
        End Function
    End Class

    Public Class Matches
        Inherits VBScript.MatchCollection

        Friend Sub New(ByVal found As IEnumerable(Of System.Text.RegularExpressions.Match))
            MyBase.New(found)
        End Sub
    End Class
End Namespace
