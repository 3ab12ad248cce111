' Formats inline charts in Word in one fixed style: gridlines are removed, series markers, point
' lines, axis lines and tick labels turn black, and fonts become Times New Roman. The selection
' routine and the whole-document routine run the same steps and differ only in which inline shapes
' they walk, so a change to one must be copied to the other. Each ribbon click handler only calls
' its routine, and the third handler calls 选项顺序不规范检测.
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

#Region "图表处理"
    ''' <summary>
    ''' 选区图表坐标轴加粗
    ''' </summary>
    Public Sub 选区图表坐标轴加粗()
        ' c and c1 are untyped, so they are Object loop counters over series and points; k counts
        ' axes 1 and 2.
        Dim c, c1
        Dim k As Integer
        ' Only inline shapes inside the current selection are visited, so floating shapes are
        ' never changed.
        For Each element As Word.InlineShape In _wordApp.Selection.InlineShapes
            ' Inline shapes without a chart, such as plain pictures, are passed over untouched.
            If element.HasChart Then
                With element
                    If .HasChart Then
                        ' Gridlines are cleared on every axis the chart has, not only the two axes
                        ' styled further down.
                        For Each sc In .Chart.Axes
                            sc.HasMajorGridlines = False
                            sc.HasMinorGridlines = False
                        Next
                    End If
                End With
                ' Series are 1-based, so a chart with no series skips this loop and goes straight
                ' to the axes.
                For c = 1 To element.Chart.SeriesCollection.Count
                    element.Chart.SeriesCollection(c)
                    element.Chart.SeriesCollection(c).MarkerBackgroundColor = RGB(0, 0, 0)
                    element.Chart.SeriesCollection(c).MarkerForegroundColor = RGB(0, 0, 0)
                    Try
                        With element.Chart.FullSeriesCollection(1).Points(1).DataLabel.Font
                            .Name = "Times New Roman"
                            .Color = RGB(0, 0, 0)
                        End With
                    Catch ex As Exception
                    End Try
                    ' Each point of series c gets its own pass, so a series of 5 points gets 5
                    ' passes. A point that rejects a line setting is skipped by the Try, and the
                    ' loop moves on to the next point.
                    For c1 = 1 To element.Chart.SeriesCollection(c).Points.Count
                        Try
                            With element.Chart.SeriesCollection(c).Points(c1).Format.Line
                                ' DashStyle 1 is msoLineSolid, so each point's
                                ' line becomes visible, solid, black and 1.5 pt with no
                                ' transparency.
                                .Visible = Microsoft.Office.Core.MsoTriState.msoTrue
                                .DashStyle = 1
                                .ForeColor.RGB = RGB(0, 0, 0)
                                .Weight = 1.5
                                .Transparency = 0
                            End With
                        Catch ex As Exception
                        End Try
                    Next
                Next
                ' Axes 1 and 2 are the category and value axes. MinimumScale 0 sets the lower
                ' bound of a value axis to zero; a category axis has no scale and refuses it.
                For k = 1 To 2
                    Try
                        element.Chart.Axes(k).MinimumScale = 0
                    Catch ex As Exception
                    End Try
                    ' Unlike the scale step above, this step and the ones after it are not in a
                    ' Try, so a chart lacking axis k stops the whole routine with an error. Charts
                    ' already handled stay changed, and the message below is not shown.
                    element.Chart.Axes(k).MajorTickMark = 2
                    With element.Chart.Axes(k).Format.Line
                        .Visible = Microsoft.Office.Core.MsoTriState.msoTrue
                        .ForeColor.RGB = RGB(0, 0, 0)
                        .Weight = 1.5
                        .Transparency = 0
                    End With
                    With element.Chart.Axes(k).TickLabels.Font
                        .Name = "Times New Roman"
                        .Color = RGB(0, 0, 0)
                    End With
                Next
            End If
        Next
        ' The message shows once, after the loop, even when no chart was found.
        MsgBox("图表坐标轴加粗完成！")
    End Sub
    ''' <summary>
    ''' 文档全文中图表坐标轴加粗
    ''' </summary>
    Public Sub 全文图表坐标轴加粗()
        ' Same steps as the selection routine, but it walks the active document's inline shapes,
        ' so the selection does not matter.
        Dim c, c1
        Dim k As Integer
        For Each element As Word.InlineShape In _wordApp.ActiveDocument.InlineShapes
            If element.HasChart Then
                With element
                    If .HasChart Then
                        For Each sc In .Chart.Axes
                            sc.HasMajorGridlines = False
                            sc.HasMinorGridlines = False
                        Next
                    End If
                End With
                For c = 1 To element.Chart.SeriesCollection.Count
                    element.Chart.SeriesCollection(c)
                    element.Chart.SeriesCollection(c).MarkerBackgroundColor = RGB(0, 0, 0)
                    element.Chart.SeriesCollection(c).MarkerForegroundColor = RGB(0, 0, 0)
                    Try
                        With element.Chart.FullSeriesCollection(1).Points(1).DataLabel.Font
                            .Name = "Times New Roman"
                            .Color = RGB(0, 0, 0)
                        End With
                    Catch ex As Exception
                    End Try
                    For c1 = 1 To element.Chart.SeriesCollection(c).Points.Count
                        Try
                            With element.Chart.SeriesCollection(c).Points(c1).Format.Line
                                .Visible = Microsoft.Office.Core.MsoTriState.msoTrue
                                .DashStyle = 1
                                .ForeColor.RGB = RGB(0, 0, 0)
                                .Weight = 1.5
                                .Transparency = 0
                            End With
                        Catch ex As Exception
                        End Try
                    Next
                Next
                For k = 1 To 2
                    Try
                        ' Same rule as in the selection routine: only a value axis accepts a zero
                        ' minimum, and a refusal is ignored.
                        element.Chart.Axes(k).MinimumScale = 0
                    Catch ex As Exception
                    End Try
                    ' Not guarded either, so a chart without axis k stops the walk here with an
                    ' error, and charts after it stay unformatted.
                    element.Chart.Axes(k).MajorTickMark = 2
                    With element.Chart.Axes(k).Format.Line
                        .Visible = Microsoft.Office.Core.MsoTriState.msoTrue
                        .ForeColor.RGB = RGB(0, 0, 0)
                        .Weight = 1.5
                        .Transparency = 0
                    End With
                    With element.Chart.Axes(k).TickLabels.Font
                        .Name = "Times New Roman"
                        .Color = RGB(0, 0, 0)
                    End With
                Next
            End If
        Next
        ' Shown once after every inline shape has been visited, whether or not any held a chart.
        MsgBox("图表坐标轴加粗完成！")
    End Sub
#End Region

    ''' <summary>
    ''' Runs the selection version when the 选区坐标轴黑粗 ribbon button is clicked.
    ''' </summary>
    Private Sub OnBoldSelectionChartClick(sender As Object, e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 选区坐标轴黑粗.Click
        Call 选区图表坐标轴加粗()
    End Sub

    ''' <summary>
    ''' Runs the whole-document version when the 全文图表坐标轴黑粗 ribbon button is clicked.
    ''' </summary>
    Private Sub OnBoldAllChartClick(sender As Object, e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 全文图表坐标轴黑粗.Click
        Call 全文图表坐标轴加粗()
    End Sub

    ''' <summary>
    ''' Calls 选项顺序不规范检测 when the 选项次序不规范检查 ribbon button is clicked.
    ''' </summary>
    Private Sub OnCheckOrderClick(sender As Object, e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 选项次序不规范检查.Click
        Call 选项顺序不规范检测()
    End Sub

End Class
