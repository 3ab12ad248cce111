' Ribbon commands that work on the active Word document through its Find object and its picture
' collections. One command steps through wildcard matches for answer options and pauses on each
' match until a separate choice form answers. Other commands resize every inline and floating
' picture, and one flips the colour of matched answer text and then turns marked bold and
' underlined runs red. The option check and the form share two GlobalState flags: the loop sets
' WaitingForChoice and the form clears it, and ContinueCheck is read afterwards to stop or go on.
' The colour switch calls the bold pass, which always ends by calling the underline pass, and
' every member invoked with CallByName is named by a string from the string table.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Tools.Ribbon
Imports WordAddIn.Support

Partial Public Class Ribbon1
    Inherits RibbonBase

    '--------------------------------------------------
    '选项的ABCD顺序是否规范
    '--------------------------------------------------
    Public Sub 选项顺序不规范检测()
        ' One form instance is reused for every match and is closed only when all passes end
        ' without the user stopping.
        Dim choiceForm As New 查找替换选择
        Dim bIsFind As Boolean = True
        With _wordApp.ActiveDocument
            ' Before any search, the ASCII font of the whole document is set to a name read from
            ' the string table.
            .Range().Font.NameAscii = Resources2.StringTable.awr(&H1934)
        End With

        ' With only an insertion point, the check covers the whole document content; otherwise it
        ' covers just the selected range.
        Dim searchRange As Word.Range = IIf(_wordApp.Selection.Type = Word.WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)
        ' Searching a duplicate leaves searchRange's own Start and End untouched, so they can be
        ' passed back after each pattern.
        With searchRange.Duplicate.Find
            .ClearFormatting()
            ' bIsFind is reset for each of the four patterns, so after a pass it only says whether
            ' the last pattern matched, and only then does the whole pass repeat.
            While bIsFind
                For Each sAllOption As String In {Resources2.StringTable.awr(&H82EE), Resources2.StringTable.awr(&H830A), Resources2.StringTable.awr(&H8326), Resources2.StringTable.awr(&H8342)}
                    .Text = sAllOption
                    .MatchWildcards = True
                    ' Each pattern search starts with the selection moved to the start of the
                    ' document.
                    _wordApp.Selection.HomeKey(Word.WdUnits.wdStory)
                    bIsFind = False
                    While .Execute()
                        bIsFind = True
                        System.Windows.Forms.Application.DoEvents()
                        CallByName(.Parent, Resources2.StringTable.awr(&H6322), CallType.Method)
                        ' The form clears WaitingForChoice when the user decides; DoEvents keeps it
                        ' responsive during the wait.
                        GlobalState.WaitingForChoice = True

                        ' The form is shown only while hidden, so one window stays up across
                        ' matches.
                        If Not choiceForm.Visible Then
                            With choiceForm
                                .Show()
                            End With
                        End If
                        ' Word is brought back to the front so the match is visible while the form
                        ' waits.
                        GlobalState.SetForegroundWindow(GlobalState.WordWindowHandle)
                        '等待用户选择
                        While GlobalState.WaitingForChoice
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        ' A zero ContinueCheck ends the whole check at once, skipping the closing
                        ' message.
                        If GlobalState.ContinueCheck = 0 Then
                            Return
                        Else
                            _wordApp.Selection.EndKey()
                        End If
                    End While
                    ' Once a pattern has no more matches, the original search bounds are passed to
                    ' a member of the find's parent range before the next pattern runs.
                    CallByName(.Parent, Resources2.StringTable.awr(&H835E), CallType.Method, searchRange.Start, searchRange.End)
                Next
            End While
        End With
        choiceForm.Close()
        ' This message appears only when no choice set ContinueCheck to 0.
        MsgBox(Resources2.StringTable.awr(&H8372))
    End Sub

    Private Sub HandleNoOpClick(sender As Object, e As RibbonControlEventArgs) Handles Button4.Click
    End Sub

    Private Sub ResizeImagesToWidth(sender As Object, e As RibbonControlEventArgs) Handles 全文图片自动调整宽度.Click
        Dim ratio As Double
        Dim ils As Word.InlineShape
        Dim shp As Word.Shape
        For Each ils In _wordApp.ActiveDocument.InlineShapes
            ils.Select()
            ratio = ils.Height / ils.Width
            ' Only pictures wider than 425.25 pt shrink, and height follows the saved ratio; for
            ' example, 600 x 300 gives ratio 0.5 and becomes 425.25 x 212.625, while narrower
            ' pictures keep their size.
            If ils.Width > 425.25 Then
                ils.Width = 425.25F
                ils.Height = ratio * ils.Width
            End If
        Next
        For Each shp In _wordApp.ActiveDocument.Shapes
            shp.Select()
            ratio = shp.Height / shp.Width
            ' Floating shapes follow the same width rule as inline pictures.
            If shp.Width > 425.25 Then
                shp.Width = 425.25F
                shp.Height = ratio * shp.Width
            End If
        Next
    End Sub

    ''' <summary>
    ''' Delegates to the batch routine, which scales every picture to the page area.
    ''' </summary>
    Private Sub AdjustIdPhotosBatch(sender As Object, e As RibbonControlEventArgs) Handles 证件图片调整大小A4.Click
        证件批量调整处理()
    End Sub

    Private Sub SwitchAnswersBlackWhite(sender As Object, e As RibbonControlEventArgs) Handles 答案部分切换黑白色.Click
        Dim state As Integer
        Dim lastStart As Integer
        ' Screen updating is off during the match loop and turned back on only after it finishes.
        _wordApp.ScreenUpdating = False
        With _wordApp.ActiveDocument.Range().Find
            .MatchWildcards = True
            .Text = Resources2.StringTable.awr(&H83B2)
            While .Execute()
                ' A match starting before the previous one means the search has wrapped, so the
                ' loop stops.
                If lastStart > CallByName(.Parent, Resources2.StringTable.awr(&H2FC4), CallType.Get) Then
                    Exit While
                End If
                lastStart = CInt(CallByName(.Parent, Resources2.StringTable.awr(&H2FC4), CallType.Get))
                ' The first match decides the direction: if it is white, state becomes 1 and every
                ' match turns black; otherwise state becomes 2 and every match turns white.
                If state = 0 Then
                    If CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H306C), CallType.Get), Resources2.StringTable.awr(&H3078), CallType.Get) = Word.WdColor.wdColorWhite Then
                        state = 1
                        CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H306C), CallType.Get), Resources2.StringTable.awr(&H3078), CallType.Let, Word.WdColor.wdColorBlack)
                    Else
                        state = 2
                        CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H306C), CallType.Get), Resources2.StringTable.awr(&H3078), CallType.Let, Word.WdColor.wdColorWhite)
                    End If
                ElseIf state = 1 Then
                    CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H306C), CallType.Get), Resources2.StringTable.awr(&H3078), CallType.Let, Word.WdColor.wdColorBlack)
                Else
                    CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H306C), CallType.Get), Resources2.StringTable.awr(&H3078), CallType.Let, Word.WdColor.wdColorWhite)
                End If
                ' A member of the found range is called with argument 0 before the next Execute.
                CallByName(.Parent, Resources2.StringTable.awr(&H2908), CallType.Method, 0)
            End While
        End With
        ' Red marking runs only when the answers were just made black (visible).
        If state = 1 Then
            加粗下划线变红色()
        End If
        _wordApp.ScreenUpdating = True
        MsgBox(Resources2.StringTable.awr(&H7A5E))
    End Sub

    Public Sub 加粗下划线变红色()
        Dim lastStart As Integer
        With _wordApp.ActiveDocument.Range().Find
            ' No search text is set, so with Format on, any bold run matches.
            .Font.Bold = 1
            .Format = True
            While .Execute()
                If lastStart > CallByName(.Parent, Resources2.StringTable.awr(&H2FC4), CallType.Get) Then
                    Exit While
                End If
                lastStart = CInt(CallByName(.Parent, Resources2.StringTable.awr(&H2FC4), CallType.Get))
                ' The match turns red only if text read through an indexed member (index 1) of the
                ' found range contains a fixed marker string.
                If InStr(CStr(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H28DA), CallType.Get, 1), Resources2.StringTable.awr(&H2FB6), CallType.Get), Resources2.StringTable.awr(&H28CE), CallType.Get)), Resources2.StringTable.awr(&H83D6)) > 0 Then
                    CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H306C), CallType.Get), Resources2.StringTable.awr(&H3078), CallType.Let, Word.WdColor.wdColorRed)
                End If
                CallByName(.Parent, Resources2.StringTable.awr(&H2908), CallType.Method, 0)
            End While
        End With
        下划线变红色()
    End Sub

    Public Sub 下划线变红色()
        Dim lastStart As Integer
        With _wordApp.ActiveDocument.Range().Find
            ' This pass repeats the bold pass, but matches single-underlined runs instead.
            .Font.Underline = Word.WdUnderline.wdUnderlineSingle
            .Format = True
            While .Execute()
                If lastStart > CallByName(.Parent, Resources2.StringTable.awr(&H2FC4), CallType.Get) Then
                    Exit While
                End If
                lastStart = CInt(CallByName(.Parent, Resources2.StringTable.awr(&H2FC4), CallType.Get))
                If InStr(CStr(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H28DA), CallType.Get, 1), Resources2.StringTable.awr(&H2FB6), CallType.Get), Resources2.StringTable.awr(&H28CE), CallType.Get)), Resources2.StringTable.awr(&H83D6)) > 0 Then
                    CallByName(CallByName(.Parent, Resources2.StringTable.awr(&H306C), CallType.Get), Resources2.StringTable.awr(&H3078), CallType.Let, Word.WdColor.wdColorRed)
                End If
                CallByName(.Parent, Resources2.StringTable.awr(&H2908), CallType.Method, 0)
            End While
        End With
    End Sub
    ''' <summary>
    ''' Sizes each picture (inline and floating) to fill an A4 page's text area, 15 cm x 24.62 cm,
    ''' keeping its proportions, so one certificate scan fills one page.
    ''' </summary>
    Public Sub 证件批量调整处理()
        Dim maxWidth As Single = 425.25F
        Dim maxHeight As Single = _wordApp.CentimetersToPoints(24.62F)
        Dim factor As Double
        For Each ils As Word.InlineShape In _wordApp.ActiveDocument.InlineShapes
            ' The smaller ratio wins, so pictures are scaled up or down until one side fits; for
            ' example, 850.5 x 600 pt gives min(0.5, about 1.16) = 0.5 and becomes 425.25 x 300.
            factor = Math.Min(maxWidth / ils.Width, maxHeight / ils.Height)
            ils.Height = ils.Height * factor
            ils.Width = ils.Width * factor
        Next
        For Each shp As Word.Shape In _wordApp.ActiveDocument.Shapes
            ' Floating shapes get the same factor rule, with height set before width.
            factor = Math.Min(maxWidth / shp.Width, maxHeight / shp.Height)
            shp.Height = shp.Height * factor
            shp.Width = shp.Width * factor
        Next
    End Sub
End Class
