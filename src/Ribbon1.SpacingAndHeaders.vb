' Ribbon handlers for a Word add-in that change the current selection: paragraph spacing,
' character spacing and position, exact line and row heights, numbering, and the primary headers
' and footers of sections. Other handlers open the PDF tool forms, the registration dialog or a
' guide file, or run progress-bar demos. Most edit handlers first re-read `_wordApp` from the
' add-in host and then work on `Application.Selection`, so each click acts on whatever is selected
' at that moment. Several handlers check `WordToolkit.登录状态` first and stop with a message when it
' is False. Table and shading work is passed to the shared `_toolkit` instance.
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon
Imports ParentForm
Imports System.Drawing
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft
Partial Public Class Ribbon1
    Inherits RibbonBase
    Private _toolkit As New WordToolkit
    ''' <summary>
    ''' This value is set once, when the ribbon is built. Most handlers assign it again from the
    ''' add-in host before using it, so a later edit always runs against the host's current
    ''' Application object.
    ''' </summary>
    Private _wordApp As Microsoft.Office.Interop.Word.Application = AddInHost.AddInContext.ThisAddIn.Application
    ''' <summary>
    ''' Guide paths from the string table are tried in a fixed order, and the first existing file is
    ''' opened with `Process.Start`, which uses the shell's default program for it. The last
    ''' candidate is relative to the add-in's base directory. If no candidate exists, a message box
    ''' is shown. If the flag is False, the handler exits before any path is checked.
    ''' </summary>
    Private Sub OpenUserGuide(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles Group3.DialogLauncherClick
        If WordToolkit.登录状态 = False Then
            MsgBox(Resources2.StringTable.awr(5638), , Nothing)
            Exit Sub
        End If
        If System.IO.File.Exists(Resources2.StringTable.awr(23986)) Then
            Process.Start(Resources2.StringTable.awr(23986))
            Exit Sub
        End If
        If System.IO.File.Exists(Resources2.StringTable.awr(24094)) Then
            Process.Start(Resources2.StringTable.awr(24094))
            Exit Sub
        End If
        If System.IO.File.Exists(Resources2.StringTable.awr(24190)) Then
            Process.Start(Resources2.StringTable.awr(24190))
            Exit Sub
        End If
        If System.IO.File.Exists(Resources2.StringTable.awr(24298)) Then
            Process.Start(Resources2.StringTable.awr(24298))
            Exit Sub
        End If
        If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Resources2.StringTable.awr(24394)) Then
            Process.Start(AppDomain.CurrentDomain.BaseDirectory & Resources2.StringTable.awr(24438))
            Exit Sub
        End If
        MsgBox(Resources2.StringTable.awr(24484), MsgBoxStyle.OkOnly, Nothing)
    End Sub
    Private Sub ApplyMyIndent(sender As Object, e As RibbonControlEventArgs) Handles 选定段落首行缩进.Click
        我的缩进()
    End Sub
    ''' <summary>
    ''' `CharacterUnitFirstLineIndent` is measured in character widths rather than points, so the
    ''' indent follows the font size of each paragraph.
    ''' </summary>
    Public Sub 我的缩进()
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Every selected paragraph gets a first-line indent of two characters.
        _wordApp.Selection.ParagraphFormat.CharacterUnitFirstLineIndent = 2
    End Sub
    ''' <summary>
    ''' Each pass of the loop passes the step number as text, together with a total of 10 and the
    ''' current step, to `进度条简单版`. The calling thread then sleeps one second, so the demo blocks for
    ''' about ten seconds.
    ''' </summary>
    Public Sub 进度条函数测试简单版()
        '调用函数
        Dim 进度条窗 As New programBarShow()
        For i As Integer = 1 To 10
            进度条窗.进度条简单版(i.ToString, 10, i)
            System.Threading.Thread.Sleep(1000)
        Next
    End Sub
    ''' <summary>
    ''' This demo runs three rounds of `进度条` calls on one window, each round opened by a message
    ''' box. Only the fourth argument changes between rounds (0, 2, 3), along with the loop length.
    ''' Each step sleeps one second.
    ''' </summary>
    Public Sub 进度条函数测试专业版()
        '调用函数
        Dim 进度条窗 As New programBarShow()
        MsgBox("测试一个进度条")
        For i As Integer = 1 To 3
            进度条窗.进度条(i.ToString, 3, i, 0, 2, 5)
            System.Threading.Thread.Sleep(1000)
        Next
        MsgBox("测试二个进度条")
        For i As Integer = 1 To 3
            进度条窗.进度条(i.ToString, 3, i, 2, 1, 5)
            System.Threading.Thread.Sleep(1000)
        Next
        MsgBox("测试三个进度条")
        For i As Integer = 1 To 4
            进度条窗.进度条(i.ToString, 4, i, 3, 2, 5)
            System.Threading.Thread.Sleep(1000)
        Next
        MsgBox("测试完毕")
    End Sub
    ''' <summary>
    ''' The rounds match the previous demo, but they go through `_toolkit.进度条`, which is handed the
    ''' window as its first argument. Here the second round counts to 4 and the third to 3.
    ''' </summary>
    Public Sub 进度条函数测试专业版02()
        '调用函数
        Dim 进度条窗 As New programBarShow()
        MsgBox("测试一个进度条")
        For i As Integer = 1 To 3
            _toolkit.进度条(进度条窗, CStr(i), 3, i, 0, 2, 5)
            System.Threading.Thread.Sleep(1000)
        Next
        MsgBox("测试二个进度条")
        For i As Integer = 1 To 4
            _toolkit.进度条(进度条窗, CStr(i), 4, i, 2, 1, 5)
            System.Threading.Thread.Sleep(1000)
        Next
        MsgBox("测试三个进度条")
        For i As Integer = 1 To 3
            _toolkit.进度条(进度条窗, CStr(i), 3, i, 3, 2, 5)
            System.Threading.Thread.Sleep(1000)
        Next
        MsgBox("测试完毕")
    End Sub
    Private Sub OnNormalFindClick(sender As Object, e As RibbonControlEventArgs) Handles 下一个一般.Click
        普通查找()
    End Sub
    Private Sub OnWildcardFindClick(sender As Object, e As RibbonControlEventArgs) Handles 下一个通配.Click
        通配符查找()
    End Sub
    Private Sub OnRegexFindClick(sender As Object, e As RibbonControlEventArgs) Handles 下一个正则.Click
        vbs正则查找()
    End Sub
    ''' <summary>
    ''' The registration window opens with `ShowDialog`, so it is modal. The PDF forms below use
    ''' `Show` and stay modeless beside Word.
    ''' </summary>
    Private Sub ShowRegistration(sender As Object, e As RibbonControlEventArgs) Handles 软件注册.Click
        Dim 窗 As New 软件注册
        窗.ShowDialog()
    End Sub

    Private Sub ShowAbout(sender As Object, e As RibbonControlEventArgs) Handles SplitButton2.Click
        MsgBox("暂无说明", , Nothing)
    End Sub

    Private Sub ShowQuestionToolsAbout(sender As Object, e As RibbonControlEventArgs) Handles SplitButton1.Click
        MsgBox("暂无说明", , Nothing)
    End Sub

    Private Sub ShowPdfPageNumberForm(sender As Object, e As RibbonControlEventArgs) Handles 加页码.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("亲，您还没有登录呢,升级为VIP用户可以解锁全部功能,使用软件其它功能不受影响.您可以找客服开通")
            Exit Sub
        End If
        Dim frm As New PDF加页码0
        frm.Show()
    End Sub

    Private Sub ShowPdfSplitForm(sender As Object, e As RibbonControlEventArgs) Handles PDF分割.Click
        Dim frm As New PDF分割器
        frm.Show()
    End Sub

    Private Sub ShowPdfMergeForm(sender As Object, e As RibbonControlEventArgs) Handles Button2.Click
        Dim frm As New PDF合并工具
        frm.Show()
    End Sub

    ''' <summary>
    ''' Two built-in Word controls are found by their numeric IDs and executed one after the other,
    ''' both acting on the current selection.
    ''' </summary>
    Private Sub ExecuteCommandPair(sender As Object, e As RibbonControlEventArgs) Handles 去除段落首尾空格.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.FindControl(, 122).Execute()
        _wordApp.CommandBars.FindControl(, 123).Execute()
    End Sub

    Private Sub ReplaceWildcardsInSelection(sender As Object, e As RibbonControlEventArgs) Handles 自动编号替换为手动编号.Click
        '自动编号转为手动编号
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' When the selection is only an insertion point, it is expanded to the whole paragraph.
        ' Without this, the number conversion and the search below would have no text range to
        ' work on.
        If _wordApp.Selection.Type = Microsoft.Office.Interop.Word.WdSelectionType.wdSelectionIP Then _wordApp.Selection.Expand(Microsoft.Office.Interop.Word.WdUnits.wdParagraph)
        '自动编号转为文本
        _wordApp.Selection.Range.ListFormat.ConvertNumbersToText()
        With _wordApp.Selection.Find
            .ClearFormatting()
            .Replacement.ClearFormatting()
            ' The replacement text is the first half of the search text, so each match of the
            ' doubled pattern is cut down to one copy. `^13` is Word's paragraph mark in wildcard
            ' mode.
            .Text = "\n^13\n^13"
            ' `wdFindStop` keeps `ReplaceAll` from wrapping to the rest of the document once the
            ' end of the searched range is reached.
            .Wrap = Microsoft.Office.Interop.Word.WdFindWrap.wdFindStop
            .Replacement.Text = "\n^13"
            .MatchWildcards = True
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

    End Sub
    Private Sub OnIncreaseParagraphSpacingClick(sender As Object, e As RibbonControlEventArgs) Handles 段落间距增加.Click
        增大段落前后间距()
    End Sub
    Public Sub 增大段落前后间距()
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        '关闭屏幕更新
        _wordApp.Application.ScreenUpdating = False
        With _wordApp.Selection.ParagraphFormat
            ' Turning off the line-height grid stops Word from snapping the new spacing to the
            ' document grid. Without it, small steps could have no visible effect.
            .DisableLineHeightGrid = True
            .LineSpacingRule = Microsoft.Office.Interop.Word.WdLineSpacing.wdLineSpaceMultiple
            ' `LineUnitBefore` and `LineUnitAfter` are measured in lines, so each click adds a
            ' tenth of a line to each side. For example, a spacing of 0.5 becomes 0.6.
            .LineUnitBefore += 0.1
            .LineUnitAfter += 0.1
        End With
        '打开屏幕更新
        _wordApp.Application.ScreenUpdating = True
    End Sub

    Private Sub OnDecreaseParagraphSpacingClick(sender As Object, e As RibbonControlEventArgs) Handles 段落间距减小.Click
        缩小段落前后间距()
    End Sub
    Public Sub 缩小段落前后间距()
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        '关闭屏幕更新
        _wordApp.Application.ScreenUpdating = False
        With _wordApp.Selection.ParagraphFormat
            .DisableLineHeightGrid = True
            .LineSpacingRule = Microsoft.Office.Interop.Word.WdLineSpacing.wdLineSpaceMultiple
            ' Each value is clamped at zero, so repeated clicks never produce negative spacing.
            ' For example, 0.05 − 0.1 = −0.05, which becomes 0.
            .LineUnitBefore = Math.Max(.LineUnitBefore - 0.1, 0)
            .LineUnitAfter = Math.Max(.LineUnitAfter - 0.1, 0)
        End With
        '打开屏幕更新
        _wordApp.Application.ScreenUpdating = True
    End Sub
    Private Sub ApplyThreeLineTablesToDocument(sender As Object, e As RibbonControlEventArgs) Handles 全文三线表.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("亲，您还没有登录呢,升级为VIP用户可以解锁全部功能,使用软件其它功能不受影响.您可以找客服开通")
            Exit Sub
        End If
        _toolkit.处理全文表格为三线表()
    End Sub

    Private Sub ApplyThreeLineTablesToSelection(sender As Object, e As RibbonControlEventArgs) Handles 三线表.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("亲，您还没有登录呢,升级为VIP用户可以解锁全部功能,使用软件其它功能不受影响.您可以找客服开通")
            Exit Sub
        End If
        _toolkit.处理选定表格为三线表()
    End Sub

    Private Sub ClearFontShading(sender As Object, e As RibbonControlEventArgs) Handles 全文字体去除底色.Click
        _toolkit.全文字体清除底色()
    End Sub

    Private Sub SetCharacterSpacing(sender As Object, e As RibbonControlEventArgs) Handles Button6.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' An empty reply, including Cancel, or text that is not a number exits.
        Dim 输入间距 As String = InputBox("重新设置间距", "亲,自己输入间距数值即可", 1)
        If Not IsNumeric(输入间距) Then Exit Sub
        ' Word measures `Font.Spacing` in points. Positive values widen the gaps between
        ' characters, and negative values condense them.
        _wordApp.Selection.Font.Spacing = CDbl(输入间距)
    End Sub

    Private Sub SetExactLineSpacing(sender As Object, e As RibbonControlEventArgs) Handles 自定义间距.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim My行距 As Double
        With _wordApp.Selection.ParagraphFormat
            ' The current spacing is offered as the default, so pressing OK unchanged reapplies it
            ' as an exact value. Entering 0, nothing or no number (Cancel too) exits without a change.
            My行距 = Val(InputBox("重新设置间距", "亲,自己输入间距数值即可", .LineSpacing))
            If My行距 = 0 Then Exit Sub
            .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceExactly
            .LineSpacing = My行距
        End With
    End Sub
    Private Sub IncreaseCharacterSpacing(sender As Object, e As RibbonControlEventArgs) Handles Button1.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Each click adds 0.1 pt to character spacing. There is no upper or lower bound, so
        ' repeated clicks keep moving the value.
        _wordApp.Selection.Font.Spacing += 0.1
    End Sub
    Private Sub DecreaseCharacterSpacing(sender As Object, e As RibbonControlEventArgs) Handles Button3.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.Selection.Font.Spacing -= 0.1
    End Sub
    Private Sub LowerTextPosition(sender As Object, e As RibbonControlEventArgs) Handles 字体下降.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' `Font.Position` is an offset in points from the baseline. Subtracting 1 lowers the text
        ' by one point, and the matching handler below raises it by one point.
        _wordApp.Selection.Font.Position -= 1
    End Sub
    Private Sub RaiseTextPosition(sender As Object, e As RibbonControlEventArgs) Handles 字体提升.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.Selection.Font.Position += 1
    End Sub
    Private Sub AdjustLineAndRowSpacing(sender As Object, e As RibbonControlEventArgs) Handles Button8.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.ScreenUpdating = False
        ' Inside a table, the selected rows are set to an exact height and grown by 2 pt. For
        ' example, a row at 20 pt becomes 22 pt. Outside a table, the line spacing is changed
        ' instead.
        If _wordApp.Selection.Tables.Count > 0 Then
            With _wordApp.Selection.Rows
                .HeightRule = Microsoft.Office.Interop.Word.WdRowHeightRule.wdRowHeightExactly
                _wordApp.Selection.Rows.Height += 2
            End With
        Else
            Dim LineSpacing As Double
            With _wordApp.Selection.ParagraphFormat
                LineSpacing = .LineSpacing
                ' When the selected paragraphs have different line spacings, Word returns its
                ' large "undefined" value instead of a real one. In that case the first
                ' paragraph's spacing is used as the base. `LineSpacing` is in points, so 18
                ' becomes 19 for every selected paragraph. The spacing rule is left as it is.
                If LineSpacing > 2000 Then
                    With _wordApp.Selection.Paragraphs.Item(1).Range.ParagraphFormat
                        LineSpacing = .LineSpacing
                    End With
                End If
                .LineSpacing = LineSpacing + 1
            End With
        End If
        _wordApp.ScreenUpdating = True
    End Sub


    Private Sub SetHeaderText(sender As Object, e As RibbonControlEventArgs) Handles 页眉设置.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Pressing Cancel or clearing the box returns an empty string, and the handler then exits
        ' without touching the header.
        Dim 页眉名称 As String = InputBox("请输入页眉名称", "页眉设置", "页眉名称")
        If 页眉名称 = "" Then
            Exit Sub
        Else
            ' Only the primary header of the first section in the selection is replaced. Its whole
            ' range text is overwritten by the entered name, and the 9-pt size is applied
            ' afterwards to that same range.
            _wordApp.Selection.Sections.Item(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text = 页眉名称
        End If
        _wordApp.Selection.Sections.Item(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Font.Size = 9
    End Sub

    Private Sub UnlinkHeaderAndFooter(sender As Object, e As RibbonControlEventArgs) Handles 断开页眉页码联系.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("亲，您还没有登录呢,升级为VIP用户可以解锁全部功能,使用软件其它功能不受影响.您可以找客服开通")
            Exit Sub
        End If
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application '设置页眉不与前节相同
        ' The header text is captured before the links are cut. The blank check below uses this
        ' captured value, not the header as it reads after unlinking.
        Dim str页眉内容 As String = _wordApp.Selection.Sections.Item(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text
        ' Both the primary header and the primary footer of the selection's first section stop
        ' following the previous section. Other sections and other header types keep their links.
        _wordApp.Selection.Sections.Item(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = False
        _wordApp.Selection.Sections.Item(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = False
        ' A blank header still holds its paragraph mark.
        If Replace(str页眉内容, vbCr, "") = "" Then
            With _wordApp.Selection
                .Sections.Item(1).Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Borders.Enable = False
            End With
        End If
    End Sub

    Private Sub OnSmartRemoveHeaderLineClick(sender As Object, e As RibbonControlEventArgs) Handles 断开页眉联系.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("亲，您还没有登录呢,升级为VIP用户可以解锁全部功能,使用软件其它功能不受影响.您可以找客服开通")
            Exit Sub
        End If
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application '设置页眉不与前节相同
        Dim str页眉内容 As String = _wordApp.Selection.Sections.Item(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text
        ' The bottom border's line style is an enum value, stored here through its string form.
        Dim 横线样式数 As String = _wordApp.Selection.Sections.Item(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderBottom).LineStyle

        ' Only the header is unlinked here. Unlike the handler above, this one leaves the footer
        ' link unchanged.
        _wordApp.Selection.Sections.Item(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = False
        If 横线样式数 = "" Then
            页眉横线智能删除(_wordApp)
        End If
    End Sub
    ''' <summary>
    ''' The loop walks every section of the active document, with the section count taken from
    ''' `_wordApp`. For each section, the primary header range receives a late-bound method call
    ''' whose name comes from the string table. Its bottom border is then set to `wdLineStyleNone`,
    ''' which removes the rule under the header.
    ''' </summary>
    Public Sub 页眉横线智能删除(应用对象 As Object)
        For 节号 As Integer = 1 To Me._wordApp.ActiveDocument.Sections.Count
            CallByName(应用对象.ActiveDocument.Sections(节号).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range, Resources2.StringTable.awr(5922), CallType.Method)
            应用对象.ActiveDocument.Sections(节号).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleNone
        Next
    End Sub
    '断开页码和节
    Private Sub UnlinkFooterFromPrevious(sender As Object, e As RibbonControlEventArgs) Handles 断开页码联系.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("亲，您还没有登录呢,升级为VIP用户可以解锁全部功能,使用软件其它功能不受影响.您可以找客服开通")
            Exit Sub
        End If
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Only the primary footer of the selection's first section is unlinked. Its header, and
        ' all other sections, keep their current link state.
        _wordApp.Selection.Sections.Item(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = False
        '设置页码不与前节相同
    End Sub
End Class
