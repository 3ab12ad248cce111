' Placeholders for other issues' members that issue 4's files need to compile; the integrator deletes
' this file when those issues' real code arrives.
Imports System.Runtime.CompilerServices

Partial Public Class Ribbon1
    ' PLACEHOLDER for issue 3
    Private _wordApp As Microsoft.Office.Interop.Word.Application = AddInHost.AddInContext.ThisAddIn.Application
End Class

' PLACEHOLDER for issue 5
Public Class strongFind
    Inherits System.Windows.Forms.Form
End Class

' PLACEHOLDER for issue 7
Public Class 试卷重复题目对比
    Inherits System.Windows.Forms.Form
End Class

' PLACEHOLDER for issue 7
Public Class 按Txt列表读取word文档
    Inherits System.Windows.Forms.Form
End Class

' PLACEHOLDER for issue 3
Friend Module Issue3Placeholders
    <Extension> Function Fields(ByVal r As Microsoft.Office.Interop.Word.Range) As Microsoft.Office.Interop.Word.Fields
        Return New Microsoft.Office.Interop.Word.Fields()
    End Function
    <Extension> Function NextField(ByVal r As Microsoft.Office.Interop.Word.Range) As Microsoft.Office.Interop.Word.Field
        Return New Microsoft.Office.Interop.Word.Field()
    End Function
    <Extension> Function ListFormat(ByVal r As Microsoft.Office.Interop.Word.Range) As Microsoft.Office.Interop.Word.ListFormat
        Return New Microsoft.Office.Interop.Word.ListFormat()
    End Function
    <Extension> Function Tables(ByVal d As Microsoft.Office.Interop.Word.Document) As List(Of Microsoft.Office.Interop.Word.Table)
        Return New List(Of Microsoft.Office.Interop.Word.Table)
    End Function
End Module

Namespace Global.Microsoft.Office.Interop.Word
    ' PLACEHOLDER for issue 3
    Public Class Fields
        Public Function Add(ByVal Range As Range, Optional ByVal Type As Object = Nothing, Optional ByVal Text As Object = Nothing, Optional ByVal PreserveFormatting As Object = Nothing) As Field
            Return New Field()
        End Function
        Public Sub Update()
        End Sub
        Public Sub Unlink()
        End Sub
    End Class
    ' PLACEHOLDER for issue 3
    Public Class Field
        Public Sub [Select]()
        End Sub
    End Class
    ' PLACEHOLDER for issue 3
    Public Class ListFormat
        Public Sub ConvertNumbersToText()
        End Sub
    End Class
    ' PLACEHOLDER for issue 3
    Public Class Table
        Public ReadOnly Property Rows As New Rows()
    End Class
    ' PLACEHOLDER for issue 3
    Public Class Rows
        Public Property WrapAroundText As Integer
    End Class
End Namespace
