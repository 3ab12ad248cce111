' Stand-in for VB's Interaction.GetObject, which fails under Mono ("Cannot create ActiveX component").
' It sits in the add-in's root namespace so that the add-in's GetObject calls bind to it. With no path it
' gives the running instance of the class (from the running objects the host registered) or fails as
' GetObject does; a path opens that document in the running Word.
Namespace Word实用工具箱
    Public Module ComObjects
        Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
            If PathName <> "" Then
                Dim word As Object = RunningObjects.GetActive(If([Class] <> "", [Class], "Word.Application"))
                If word Is Nothing Then Throw New Exception("Cannot create ActiveX component.")
                Return word.Documents.Open(PathName)
            End If
            Dim running As Object = RunningObjects.GetActive([Class])
            ' A word processor's own ProgId (kwps.Application) is served by the running Word.
            If running Is Nothing AndAlso String.Equals([Class], "kwps.Application", StringComparison.OrdinalIgnoreCase) Then running = RunningObjects.GetActive("Word.Application")
            If running Is Nothing Then Throw New Exception("Cannot create ActiveX component.")
            Return running
        End Function
    End Module
End Namespace
