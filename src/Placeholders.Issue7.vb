' Placeholders so issue 7's dialogs build before issues 3 and 4 are merged; the integrator deletes this
' file at merge, when the real code arrives.
Imports System.Text

' PLACEHOLDER for issue 4: the GetObject stand-in (Mono's GetObject cannot reach running instances):
' with no path, the running instance registered under the class's ProgId; a word processor's ProgId
' (kwps.Application) is served the Word stand-in.
Friend Module GetObjectPlaceholder
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        Dim running As Object = RunningObjects.GetActive([Class])
        If running Is Nothing AndAlso String.Equals([Class], "kwps.Application", StringComparison.OrdinalIgnoreCase) Then running = RunningObjects.GetActive("Word.Application")
        If running Is Nothing Then Throw New Exception("Cannot create ActiveX component.")
        Return running
    End Function
End Module

' PLACEHOLDER for issue 3 and issue 4: Ribbon1.11.vb (issue 3) holds the 文档合并/文档分割 handlers
' (issue 7's block, copied here unchanged) but is out of the build until issue 3; they use _wordApp
' (Ribbon1.7, issue 3) and 选定页内容 (Ribbon1.22, issue 4, copied unchanged).
Partial Public Class Ribbon1
    ' PLACEHOLDER for issue 4 (copy of Ribbon1.22.vb's 选定页内容)
    Public Function 选定页内容(ByVal 起始页 As Integer, Optional ByVal 终止页 As Integer = 0) As Microsoft.Office.Interop.Word.Range
        If 终止页 = 0 Then 终止页 = 起始页
        Dim fwe, endqu As Microsoft.Office.Interop.Word.Range, startpos, endpos, pages As Integer
        fwe = _wordApp.ActiveDocument.Range(0, 0)
        startpos = fwe.GoTo(1, 1, 起始页).Start
        pages = _wordApp.ActiveDocument.Content.ComputeStatistics(Microsoft.Office.Interop.Word.WdStatistic.wdStatisticPages)
        If 终止页 < pages Then
            endpos = fwe.GoTo(1, 1, 终止页 + 1).End
        Else
            endpos = _wordApp.ActiveDocument.Content.End
        End If
        ' Selects the range and also returns a new range over the same positions.
        _wordApp.ActiveDocument.Range(startpos, endpos).Select()
        endqu = _wordApp.ActiveDocument.Range(startpos, endpos)
        Return endqu
    End Function
End Class
