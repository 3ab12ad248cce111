' Placeholders so issue 7's dialogs build before issues 3 and 4 are merged; the integrator deletes this
' file at merge, when the real code arrives.
Imports System.Text

' PLACEHOLDER for issue 3: WordToolkit.vb (out of the build until issue 3) — the licence flag and the
' INI functions, copied from it unchanged.
Public Class WordToolkit
    Public Shared 登录状态 As Boolean  '表示用户是否已经登陆

    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Public Shared Function INIRead(ByVal section As String, ByVal key As String, ByVal iniFile As String) As String
        Dim buffer As String = Space(256), length As Integer
        Dim defaultValue As String = 1

        length = GetPrivateProfileString(section, key, defaultValue, buffer, buffer.Length, iniFile)
        Return Left(buffer, InStr(buffer, Chr(0)) - 1)
    End Function

    Public Shared Function INIWrite(ByVal section As String, ByVal key As String, ByVal value As String, ByVal iniFile As String) As Integer
        Dim result As Integer
        result = WritePrivateProfileString(section, key, value, iniFile)
        Select Case result
            Case 0
                Return 0
        End Select

        Return 1
    End Function
End Class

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
    ' PLACEHOLDER for issue 3
    Private _wordApp As Microsoft.Office.Interop.Word.Application

    ' PLACEHOLDER for issue 3 (copy of issue 7's block in Ribbon1.11.vb)
    Private Sub OpenDocMerge(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 文档合并.Click
        Dim Form = New 文档合并
        Form.Show()
    End Sub

    ''' <summary>
    ''' Splits the active document into one document a page (选定页内容 gives each page's range),
    ''' saved beside it as name_1, name_2 ... with its extension.
    ''' </summary>
    Private Sub SplitDocument(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 文档分割.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim doc As Microsoft.Office.Interop.Word.Document = _wordApp.ActiveDocument
        If doc.Path = "" Then MsgBox("请先保存文档") : Exit Sub
        Dim pages As Integer = doc.Content.ComputeStatistics(Microsoft.Office.Interop.Word.WdStatistic.wdStatisticPages)
        For p As Integer = 1 To pages
            Dim text As String = 选定页内容(p).Text
            Dim part As Microsoft.Office.Interop.Word.Document = _wordApp.Documents.Add()
            part.Content.Text = text.TrimEnd(ChrW(12))
            part.SaveAs2(System.IO.Path.Combine(doc.Path, System.IO.Path.GetFileNameWithoutExtension(doc.Name) & "_" & p & System.IO.Path.GetExtension(doc.Name)))
            part.Close()
        Next
        doc.Activate()
        MsgBox("文档已分割为 " & pages & " 个文档")
    End Sub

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
