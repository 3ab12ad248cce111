' Deletes pictures from the active Word document and reports the count. The click handler checks
' that a limit was typed, walks the inline and floating collections as selected, and asks 要删除
' whether each picture's size in points exceeds the checked option's limit.
Partial Public Class Word文档图片删除

    Public Sub New()
        InitializeComponent()
        AddHandler Button1.Click, AddressOf Button1_Click
    End Sub

    ''' <summary>
    ''' Deletes the active document's pictures that the options select (inline and/or floating): all,
    ''' or those whose height, width or height × width (points) is over the value.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim doc As Microsoft.Office.Interop.Word.Document = AddInHost.AddInContext.ThisAddIn.Application.ActiveDocument
        Dim n As Integer = 0
        Dim 限定值 As TextBox = If(高度.Checked, 高度限定值, If(宽度.Checked, 宽度限定值, 高度乘以宽度限定值))
        If Not 删除所有.Checked AndAlso Trim(限定值.Text) = "" Then MsgBox("请输入限定值") : Exit Sub
        If 嵌入图片.Checked Then
            ' Counting down keeps the remaining indexes valid after a delete; counting up would
            ' skip the picture after each deleted one.
            For i As Integer = doc.InlineShapes.Count To 1 Step -1
                Dim shp = doc.InlineShapes(i)
                If 要删除(shp.Width, shp.Height) Then shp.Delete() : n += 1
            Next
        End If
        If 浮动图片.Checked Then
            For i As Integer = doc.Shapes.Count To 1 Step -1
                Dim shp = doc.Shapes(i)
                If 要删除(shp.Width, shp.Height) Then shp.Delete() : n += 1
            Next
        End If
        MsgBox("共删除图片 " & n & " 张")
    End Sub

    Private Function 要删除(ByVal w As Single, ByVal h As Single) As Boolean
        If 删除所有.Checked Then Return True
        ' Val reads the leading number, so "100" with a 120-point height deletes; unreadable text
        ' gives 0.
        If 高度.Checked Then Return h > Val(高度限定值.Text)
        If 宽度.Checked Then Return w > Val(宽度限定值.Text)
        Return h * w > Val(高度乘以宽度限定值.Text)
    End Function

End Class
