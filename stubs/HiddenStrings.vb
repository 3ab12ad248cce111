' Stand-in for the obfuscator's string runtime (Resources2.StringTable, Texts.StringLookup, TextHelper).
' Its data is not in the sources: these decode nothing and give back a token made from the key.
Namespace Resources2
    Public NotInheritable Class StringTable
        Public Shared Function awr(ByVal key As Integer) As String
            Return "#" & key
        End Function

        Public Shared Function GetString(ByVal key As Integer) As String
            Return "#" & key
        End Function
    End Class
End Namespace

Namespace Texts
    Public NotInheritable Class StringLookup
        Public Shared Function abp(ByVal key As Integer) As String
            Return "#" & key
        End Function
    End Class
End Namespace

Public NotInheritable Class TextHelper
    Public Shared Function azf(ByVal key As String) As String
        Return "#" & key
    End Function
End Class
