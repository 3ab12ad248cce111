' Placeholders for members of other issues' files that issue 5's files need before those land.
' The integrator deletes this file at merge.
Imports Microsoft.Office.Tools.Ribbon

' PLACEHOLDER for issue 3 (WordToolkit.vb)
Public Class WordToolkit
    Public Shared 登录状态 As Boolean ' PLACEHOLDER for issue 3
End Class

Partial Public Class Ribbon1
    Private _wordApp As Microsoft.Office.Interop.Word.Application ' PLACEHOLDER for issue 3 (Ribbon1.7.vb)

    ' PLACEHOLDER for issue 3: copies of Ribbon1.7.vb's three "next" button handlers
    Private Sub OnNormalFindClick(sender As Object, e As RibbonControlEventArgs) Handles 下一个一般.Click
        普通查找()
    End Sub
    Private Sub OnWildcardFindClick(sender As Object, e As RibbonControlEventArgs) Handles 下一个通配.Click ' PLACEHOLDER for issue 3
        通配符查找()
    End Sub
    Private Sub OnRegexFindClick(sender As Object, e As RibbonControlEventArgs) Handles 下一个正则.Click ' PLACEHOLDER for issue 3
        vbs正则查找()
    End Sub
End Class
