' Stand-in for Windows' running object table, through which GetObject(, "ProgId") reaches a running
' application (Word, PowerPoint). The Word stand-in host registers what it runs.
Public Module RunningObjects
    Private ReadOnly _running As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Sub Register(ByVal progId As String, ByVal instance As Object)
        _running(progId) = instance
    End Sub

    ''' <summary>The running instance registered under progId, or Nothing.</summary>
    Public Function GetActive(ByVal progId As String) As Object
        Dim o As Object = Nothing
        _running.TryGetValue(progId, o)
        Return o
    End Function
End Module
