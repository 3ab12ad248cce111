' Stand-in for Windows' running object table: the applications running beside Word, by ProgId
' (the host registers its Word application and a running PowerPoint), for the add-in's GetObject.
Public NotInheritable Class RunningObjects
    Private Shared ReadOnly _items As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Shared Sub Register(ByVal progId As String, ByVal instance As Object)
        SyncLock _items
            _items(progId) = instance
        End SyncLock
    End Sub

    Public Shared Sub Revoke(ByVal progId As String)
        SyncLock _items
            _items.Remove(progId)
        End SyncLock
    End Sub

    ''' <summary>The running instance of progId, or Nothing.</summary>
    Public Shared Function [Get](ByVal progId As String) As Object
        SyncLock _items
            Dim o As Object = Nothing
            _items.TryGetValue(If(progId, ""), o)
            Return o
        End SyncLock
    End Function
End Class
