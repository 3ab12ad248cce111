' Ribbon button handlers for bulk work on the active Word document's pictures, shapes, tables,
' fields and blank pages, plus launchers for two forms. Most handlers first refresh the shared
' _wordApp field from the add-in host, then act on the current selection or on the whole document.
' 选定页内容 turns page numbers into a document range, and DeleteBlankPages calls it once per page.
' Loops that delete or ungroup shapes run from the last index down, so the indexes still to be
' visited keep pointing at the same shapes.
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

    Private Sub ConvertInlinePicturesToFloating(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 嵌入图片转环绕.Click
        Dim wordObj As Object = AddInHost.AddInContext.ThisAddIn.Application
        For Each shape In wordObj.Selection.InlineShapes
            ' The loop variable is reassigned to the result of ConvertToShape, so the With block
            ' sets wrapping on the new floating shape and not on the inline one it replaced.
            shape = shape.ConvertToShape
            With shape
                .WrapFormat.Type = 1
                .WrapFormat.AllowOverlap = 1
                .WrapFormat.Side = 0
                .WrapFormat.DistanceTop = 0
            End With
        Next
    End Sub
    Public Sub 环绕图片转嵌入() Handles 浮动图像转嵌入.Click
        Dim wordObj As Object = AddInHost.AddInContext.ThisAddIn.Application
        ' Only shapes in the selection's ShapeRange are converted, which means floating shapes.
        For Each shape In wordObj.Selection.ShapeRange
            shape.ConvertToInlineShape()
        Next
    End Sub

    Private Sub EnableTableWrapAround(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 嵌入表格转环绕.Click
        ' Every table in the active document is changed, not only those in the selection, and a
        ' table is written to only when its value differs.
        For Each tab As Word.Table In _wordApp.ActiveDocument.Tables
            If tab.Rows.WrapAroundText = False Then
                tab.Rows.WrapAroundText = True
            End If
        Next
    End Sub

    Private Sub DisableTableWrapAround(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 环绕表格转嵌入.Click
        For Each tab As Word.Table In _wordApp.ActiveDocument.Tables
            If tab.Rows.WrapAroundText = True Then
                tab.Rows.WrapAroundText = False
            End If
        Next
    End Sub

    Private Sub ShowTxtListReader(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 按Txt列表读取word文档.Click
        Dim frm As New 按Txt列表读取word文档
        frm.Show()
    End Sub
    ''' <summary>
    ''' The range runs from the start of 起始页 to the start of the page after 终止页, or to the end of
    ''' the document when 终止页 is the last page or beyond. For example, with 5 pages, 起始页 = 2 and 终止页
    ''' = 3, it ends where page 4 begins. An omitted or zero 终止页 means the single page 起始页. The
    ''' range is also selected, so the user's selection moves.
    ''' </summary>
    Public Function 选定页内容(ByVal 起始页 As Integer, Optional ByVal 终止页 As Integer = 0) As Word.Range
        If 终止页 = 0 Then 终止页 = 起始页
        Dim docStart As Word.Range, startpos, endpos, pages As Integer
        docStart = _wordApp.ActiveDocument.Range(0, 0)
        startpos = docStart.GoTo(1, 1, 起始页).Start
        ' The page count is worked out again on every call, so DeleteBlankPages pays for it once
        ' per page.
        pages = _wordApp.ActiveDocument.Content.ComputeStatistics(Word.WdStatistic.wdStatisticPages)
        If 终止页 < pages Then
            endpos = docStart.GoTo(1, 1, 终止页 + 1).End
        Else
            endpos = _wordApp.ActiveDocument.Content.End
        End If
        _wordApp.ActiveDocument.Range(startpos, endpos).Select()
        Return _wordApp.ActiveDocument.Range(startpos, endpos)
    End Function

    Private Sub ConvertNumbersAndUnlinkFields(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 全文去除域和超链接.Click
        ' List numbering becomes literal text, and fields are replaced by their current results
        ' throughout the document.
        _wordApp.ActiveDocument.Range.ListFormat.ConvertNumbersToText()
        _wordApp.ActiveDocument.Range.Fields.Unlink()
    End Sub

    Private Sub ApplyCompatibilityOptions(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 尾部空格添加下划线.Click
        _wordApp.ActiveDocument.Compatibility(Word.WdCompatibility.wdApplyBreakingRules) = True
        ' Setting this to False lets trailing spaces show an underline.
        _wordApp.ActiveDocument.Compatibility(Word.WdCompatibility.wdDontULTrailSpace) = False
    End Sub

    Private Sub ShowWildcardFind(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles Group10.DialogLauncherClick
        Dim findForm As New strongFind
        ' FindWindow returns 0 when no window of that class is found.
        GlobalState.WordWindowHandle = GlobalState.NativeMethods.FindWindow("MSWordDoc", Nothing)
        ' Ctrl+Shift shows only a message and no form. Ctrl or Shift alone shows the form owned by
        ' the handle even when the handle is 0. Only a plain click checks the handle for 0.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            MsgBox(34032)
            Exit Sub
        ElseIf (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            findForm.Show(New FormTop(GlobalState.WordWindowHandle))
            Exit Sub
        ElseIf (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            findForm.Show(New FormTop(GlobalState.WordWindowHandle))
            Exit Sub
        ElseIf GlobalState.WordWindowHandle = 0 Then
            findForm.Show()
        Else
            findForm.Show(New FormTop(GlobalState.WordWindowHandle))        '将窗体设为Word进程的子窗口
        End If
    End Sub

    Private Sub InsertPicturesAtSelection(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 批量插入图片.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim ofd As New OpenFileDialog With {.Multiselect = True, .Filter = "图片|*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif"}
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Each picture goes in at the cursor, in the order chosen, one a paragraph.
        For Each f In ofd.FileNames
            _wordApp.Selection.InlineShapes.AddPicture(f)
            _wordApp.Selection.TypeParagraph()
        Next
    End Sub

    Private Sub AdjustPictureBrightnessContrast(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 图片亮度对比度调整.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Both values run from 0 to 1, and 0.5 is the picture as it came. An empty or non-numeric
        ' reply exits.
        Dim 亮度 As String = InputBox("请输入亮度(0-1)", "图片亮度对比度调整", 0.5)
        If Not IsNumeric(亮度) Then Exit Sub
        Dim 对比度 As String = InputBox("请输入对比度(0-1)", "图片亮度对比度调整", 0.5)
        If Not IsNumeric(对比度) Then Exit Sub
        ' Only inline pictures in the selection are changed, and floating ones are left as they
        ' are. The replies are numeric strings converted with CSng.
        For Each ils As Word.InlineShape In _wordApp.Selection.InlineShapes
            ils.PictureFormat.Brightness = CSng(亮度)
            ils.PictureFormat.Contrast = CSng(对比度)
        Next
    End Sub

    Private Sub SetSelectedImagesWidth(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 批量设定选定区域图片宽度.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim ratio As Double
        ' Entering 0 or nothing exits. Height follows the saved ratio, as in 全文图片自动调整宽度.
        Dim 宽度 As Double = Val(InputBox("请输入图片宽度(磅)", "批量设定选定区域图片宽度", 425.25))
        If 宽度 = 0 Then Exit Sub
        For Each ils As Word.InlineShape In _wordApp.Selection.InlineShapes
            ' The ratio is read before the width changes, so it comes from the original size. For
            ' example, 200 by 100 at width 425.25 gives ratio 0.5 and height 212.625.
            ratio = ils.Height / ils.Width
            ils.Width = 宽度
            ils.Height = ratio * ils.Width
        Next
    End Sub

    Private Sub UngroupPictures(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 图片去除组合.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Counted down, since ungrouping changes the shapes after the group.
        For i As Integer = _wordApp.ActiveDocument.Shapes.Count To 1 Step -1
            If _wordApp.ActiveDocument.Shapes(i).Type = Microsoft.Office.Core.MsoShapeType.msoGroup Then _wordApp.ActiveDocument.Shapes(i).Ungroup()
        Next
    End Sub

    Private Sub DeleteNonPictureShapes(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 删除非图片图形元素.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Only the document's Shapes collection, its floating shapes, is visited, so inline
        ' pictures are never seen here.
        For i As Integer = _wordApp.ActiveDocument.Shapes.Count To 1 Step -1
            With _wordApp.ActiveDocument.Shapes(i)
                If .Type <> Microsoft.Office.Core.MsoShapeType.msoPicture And .Type <> Microsoft.Office.Core.MsoShapeType.msoLinkedPicture Then .Delete()
            End With
        Next
    End Sub

    ''' <summary>
    ''' Transposes a table as plain text only, because cell formatting is lost when the new table
    ''' replaces the old one.
    ''' </summary>
    Private Sub TransposeTable(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 表格行列转置.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        If _wordApp.Selection.Tables.Count = 0 Then MsgBox("请将光标放在要转置的表格中！") : Exit Sub
        Dim 原表 As Word.Table = _wordApp.Selection.Tables(1)
        Dim 行数 As Integer = 原表.Rows.Count, 列数 As Integer = 原表.Columns.Count
        ' Both dimensions start at 0, and row 0 and column 0 stay unused so indexes match the
        ' table's 1-based cells.
        Dim 内容(行数, 列数) As String
        For i As Integer = 1 To 行数
            For j As Integer = 1 To 列数
                ' A cell's text ends with its end-of-cell mark, which starts at the last vbCr and is cut off.
                内容(i, j) = Left(原表.Cell(i, j).Range.Text, InStrRev(原表.Cell(i, j).Range.Text, vbCr) - 1)
            Next
        Next
        ' The new table takes the old one's place, with row i of the old one as its column i.
        Dim 位置 As Word.Range = 原表.Range
        原表.Delete()
        ' The row and column counts are swapped: a 2-row, 3-column table becomes 3 rows by 2
        ' columns, and old cell (1,3) lands in new cell (3,1).
        Dim 新表 As Word.Table = _wordApp.ActiveDocument.Tables.Add(位置, 列数, 行数)
        For i As Integer = 1 To 行数
            For j As Integer = 1 To 列数
                新表.Cell(j, i).Range.InsertBefore(内容(i, j))
            Next
        Next
    End Sub

    Private Sub DeleteBlankPages(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 删除空白页.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim 页 As Word.Range
        ' Counted down, so deleting a page leaves the numbers of the pages before it as they were.
        For i As Integer = _wordApp.ActiveDocument.Content.ComputeStatistics(Word.WdStatistic.wdStatisticPages) To 1 Step -1
            页 = 选定页内容(i)
            ' A blank last page also takes the break before it, which is what makes it a page.
            If 页.End = _wordApp.ActiveDocument.Content.End Then 页.MoveStart(Word.WdUnits.wdCharacter, -1)
            ' Paragraph marks and Chr(12) breaks are stripped and the rest trimmed, so a page
            ' holding only breaks, marks and spaces counts as blank. Since each page is selected
            ' in turn, the selection ends on page 1.
            If Trim(Replace(Replace(页.Text, vbCr, ""), Chr(12), "")) = "" Then 页.Delete()
        Next
    End Sub

End Class
