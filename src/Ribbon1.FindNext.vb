Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Tools.Ribbon
Partial Public Class Ribbon1
    Private Sub ShowStrongFind(sender As Object, e As RibbonControlEventArgs) Handles 查找替换.Click
        Dim frm As New strongFind
        frm.Show()
    End Sub

    Private Sub ShowBatchFindReplace(sender As Object, e As RibbonControlEventArgs) Handles Group8.DialogLauncherClick
        Dim frm As New 批量查找替换
        frm.Show()
    End Sub

    ' Each edit box holds the text its "next" button looks for; typing in it finds the first match.
    Private Sub OnEditBox1TextChanged(sender As Object, e As RibbonControlEventArgs) Handles EditBox1.TextChanged
        普通查找()
    End Sub
    Private Sub OnEditBox2TextChanged(sender As Object, e As RibbonControlEventArgs) Handles EditBox2.TextChanged
        通配符查找()
    End Sub
    Private Sub OnEditBox3TextChanged(sender As Object, e As RibbonControlEventArgs) Handles EditBox3.TextChanged
        vbs正则查找()
    End Sub

    ''' <summary>Selects the next match of EditBox1's text after the selection (plain).</summary>
    Public Sub 普通查找()
        Word查找(EditBox1.Text, False)
    End Sub

    ''' <summary>Selects the next match of EditBox2's text after the selection (Word wildcards).</summary>
    Public Sub 通配符查找()
        Word查找(EditBox2.Text, True)
    End Sub

    Private Sub Word查找(ByVal 查找内容 As String, ByVal 通配符 As Boolean)
        If 查找内容 = "" Then Exit Sub
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Collapsing first makes the search start after the selection; at the end it wraps to the start.
        _wordApp.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        With _wordApp.Selection.Find
            .ClearFormatting()
            .Text = 查找内容
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .MatchWildcards = 通配符
            .Execute()
        End With
    End Sub

    ''' <summary>Selects the next match of EditBox3's regular expression after the selection, with
    ''' VBScript's RegExp as strongFind does; after the last match it starts again at the first.</summary>
    Public Sub vbs正则查找()
        If EditBox3.Text = "" Then Exit Sub
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim re As Object
        re = CreateObject("vbscript.regexp")
        re.Global = 1
        re.MultiLine = 1
        re.Pattern = EditBox3.Text
        Dim re_match As Object
        re_match = re.Execute(_wordApp.ActiveDocument.Content.Text)
        If re_match.Count = 0 Then Exit Sub
        Dim i As Integer
        For i = 0 To re_match.Count - 1
            If re_match(i).FirstIndex >= _wordApp.Selection.End Then Exit For
        Next
        If i = re_match.Count Then i = 0
        _wordApp.ActiveDocument.Range(re_match(i).FirstIndex, re_match(i).FirstIndex + re_match(i).Length).Select()
    End Sub
End Class
