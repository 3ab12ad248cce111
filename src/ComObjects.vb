''' <summary>
''' GetObject for the add-in: VB's Interaction.GetObject fails under Mono, so calls in the add-in bind
''' to this one. With no path it gives the running instance of the class (from the running objects the
''' host registered) or fails as GetObject does; a path opens that document in the running Word.
''' </summary>
Friend Module ComObjects
    Friend Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName <> "" Then
            Dim word As Object = RunningObjects.GetActive(If([Class] <> "", [Class], "Word.Application"))
            If word Is Nothing Then Throw New Exception("Cannot create ActiveX component.")
            Return word.Documents.Open(PathName)
        End If
        Dim running As Object = RunningObjects.GetActive([Class])
        ' WPS's word processor (kwps.Application) is served by the running Word (issue 7's documents).
        If running Is Nothing AndAlso String.Equals([Class], "kwps.Application", StringComparison.OrdinalIgnoreCase) Then running = RunningObjects.GetActive("Word.Application")
        If running Is Nothing Then Throw New Exception("Cannot create ActiveX component.")
        Return running
    End Function
End Module
