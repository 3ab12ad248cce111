Imports System.Windows.Forms
Imports System.Security.Permissions
Imports System.Web
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Tools.Word
Imports Microsoft.Office.Tools.Ribbon
Imports ParentForm
Imports WordAddIn.Support

Partial Public Class Ribbon1
    Inherits RibbonBase

    ''' <summary>
    ''' Converts every inline picture in the current selection into a floating shape and sets its
    ''' wrap options.
    ''' </summary>
    Private Sub ResetFormatting(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 嵌入图片转环绕.Click
        Dim wordObj As Object = AddInHost.AddInContext.ThisAddIn.Application
        For Each shape In wordObj.Selection.InlineShapes
            ' The loop variable is reassigned so the wrap settings below go to the new floating
            ' shape, not the inline one it replaced.
            shape = shape.ConvertToShape
            With shape
                .WrapFormat.Type = 1
                .WrapFormat.AllowOverlap = 1
                .WrapFormat.Side = 0
                .WrapFormat.DistanceTop = 0
            End With
        Next
    End Sub
    ''' <summary>
    ''' Turns each floating shape in the selection back into an inline picture.
    ''' </summary>
    Public Sub 环绕图片转嵌入() Handles 浮动图像转嵌入.Click
        Dim wordObj As Object = AddInHost.AddInContext.ThisAddIn.Application
        For Each shape In wordObj.Selection.ShapeRange
            shape.ConvertToInlineShape()
        Next
    End Sub

    Private Sub EnableTableWrapAround(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 嵌入表格转环绕.Click
        ' Applies to every table in the active document, not only the selection, and changes only
        ' tables not already wrapping.
        For Each tab As Word.Table In _wordApp.ActiveDocument.Tables
            If tab.Rows.WrapAroundText = False Then
                tab.Rows.WrapAroundText = True
            End If
        Next
    End Sub

    Private Sub DisableTableWrapAround(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 环绕表格转嵌入.Click
        ' Also covers every table in the document, and changes only tables that currently wrap.
        For Each tab As Word.Table In _wordApp.ActiveDocument.Tables
            If tab.Rows.WrapAroundText = True Then
                tab.Rows.WrapAroundText = False
            End If
        Next
    End Sub

    Private Sub ShowTxtListReader(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 按Txt列表读取word文档.Click
        Dim ad As New 按Txt列表读取word文档
        ad.Show()
    End Sub
    ''' <summary>
    ''' A zero end page means one page. With 10 pages, (3) spans page 3 up to the jump to page 4,
    ''' and (8, 10) runs to the document end.
    ''' </summary>
    Public Function 选定页内容(ByVal 起始页 As Integer, Optional ByVal 终止页 As Integer = 0) As Word.Range
        If 终止页 = 0 Then 终止页 = 起始页
        Dim fwe, endqu As Word.Range, startpos, endpos, pages As Integer
        fwe = _wordApp.ActiveDocument.Range(0, 0)
        startpos = fwe.GoTo(1, 1, 起始页).Start
        pages = _wordApp.ActiveDocument.Content.ComputeStatistics(Word.WdStatistic.wdStatisticPages)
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

    Private Sub ConvertNumbersAndUnlinkFields(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 全文去除域和超链接.Click
        ' Acts on the whole document, and both steps replace live numbering and fields with plain
        ' text.
        _wordApp.ActiveDocument.Range.ListFormat.ConvertNumbersToText()
        _wordApp.ActiveDocument.Range.Fields.Unlink()
    End Sub

    Private Sub ApplyCompatibilityOptions(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 尾部空格添加下划线.Click
        _wordApp.ActiveDocument.Compatibility(Word.WdCompatibility.wdApplyBreakingRules) = True
        _wordApp.ActiveDocument.Compatibility(Word.WdCompatibility.wdDontULTrailSpace) = False
    End Sub

    Private Sub ShowWildcardFind(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles Group10.DialogLauncherClick
        Dim fwefd As New strongFind
        ' Stores the window handle FindWindow found, or zero when none matches.
        GlobalState.TimeoutSeconds = GlobalState.NativeMethods.FindWindow("MSWordDoc", Nothing)
        ' Ctrl+Shift shows only the message and never opens the form.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            MsgBox(34032)
            Exit Sub
        ElseIf (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            fwefd.Show(New FormTop(GlobalState.TimeoutSeconds))
            Exit Sub
        ElseIf (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            fwefd.Show(New FormTop(GlobalState.TimeoutSeconds))
            Exit Sub
        ElseIf GlobalState.TimeoutSeconds = 0 Then
            fwefd.Show()
        Else
            fwefd.Show(New FormTop(GlobalState.TimeoutSeconds))        '将窗体设为Word进程的子窗口
        End If
    End Sub

End Class
