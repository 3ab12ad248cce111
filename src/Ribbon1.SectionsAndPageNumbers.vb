' Adds Word ribbon commands for page numbers, section and page breaks, headers and footers,
' thousands separators, find-and-replace and jumping to a table of contents. Each handler first
' sets the shared _wordApp field from the add-in's Application and then acts on the active
' document, so helpers such as 本节添加页码 and 千分位转换高速版 rely on that field. Most handlers work on the
' first section the selection touches. Several handlers stop with a notice when WordToolkit.登录状态
' is False.
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports Word = Microsoft.Office.Interop.Word
Imports System.Text.RegularExpressions
Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase





    ''' <summary>
    ''' When WordToolkit.登录状态 is False this shows a notice and stops; otherwise it numbers the
    ''' selection's first section in Arabic style.
    ''' </summary>
    Private Sub AddSectionPageNumbersClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 阿拉伯格式页码.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("试用版功能有限，请购买正式版解除功能限制。", vbOKOnly)
            Exit Sub
        End If
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        本节添加页码(_wordApp.Selection.Sections(1), Word.WdPageNumberStyle.wdPageNumberStyleArabic)
    End Sub

    ''' <summary>
    ''' Same as the Arabic handler, but with uppercase Roman numerals.
    ''' </summary>
    Private Sub AddSectionRomanPageNumbersClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 罗马格式页码.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("试用版功能有限，请购买正式版解除功能限制。", vbOKOnly)
            Exit Sub
        End If
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        本节添加页码(_wordApp.Selection.Sections(1), Word.WdPageNumberStyle.wdPageNumberStyleUppercaseRoman)
    End Sub


    ''' <summary>
    ''' Gives the primary footer of 节 page numbers in 页码样式 that restart at 1 in this section.
    ''' Returns nothing.
    ''' </summary>
    Function 本节添加页码(ByVal 节 As Word.Section, ByVal 页码样式 As Integer)
        Dim 缺省页眉页脚 As Boolean
        Dim 页码 As Word.PageNumbers

        页码 = 节.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers
        缺省页眉页脚 = InStr(Replace(节.Range.Text, vbTab, ""), "Header") Or InStr(Replace(节.Range.Text, vbTab, ""), "Footer")
        ' A True result links the footer to the previous section. Otherwise PageNumberAlignment on
        ' the collection's Parent is set to False.
        If 缺省页眉页脚 = True Then
            With 节.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary)
                .LinkToPrevious = True
            End With
        Else
            页码.Parent.PageNumberAlignment = False
        End If
        ' A number is added only when the footer has none, so repeated clicks don't stack page
        ' numbers.
        If 页码.Count = 0 Then
            页码.Add(1, 1)
        End If

        With 页码
            .NumberStyle = 页码样式
            .HeadingLevelForChapter = 0
        End With

        ' Numbering restarts at 1 in this section whatever the previous section ended on. The
        ' chapter number is left out of the page number.
        With 页码
            .IncludeChapterNumber = False
            .ChapterPageSeparator = Word.WdSeparatorType.wdSeparatorHyphen
            .RestartNumberingAtSection = True
            .StartingNumber = 1
        End With
        页码 = Nothing
    End Function

    ''' <summary>
    ''' Inserts thousands commas into every run of four or more digits in the selection, or in the
    ''' whole document when the selection is only an insertion point. The selection is then set to
    ''' that range.
    ''' </summary>
    Sub 千分位转换高速版()
        Dim myrange As Word.Range, i As Integer, canConvert As Integer
        Dim lineRange As Word.Range
        Dim numberLength As Integer
        Dim myFind As Word.Find

        _wordApp = AddInHost.AddInContext.ThisAddIn.Application

        myrange = IIf(_wordApp.Selection.Type = Word.WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)

        ' The Find belongs to a duplicate, so each Execute moves myFind.Parent onto the match and
        ' myrange stays fixed as the search limit.
        myFind = myrange.Duplicate.Find
        myFind.Text = "[0-9]{4,}" '替换的内容
        myFind.MatchWildcards = True


        '千分位转换
        Do While myFind.Execute()
            canConvert = 1
            ' Once a match lies outside myrange the loop ends, so text beyond the selection is
            ' never changed.
            If Not myFind.Parent.InRange(myrange) Then Exit Do '如果范围搜索到开头结尾
            If myFind.Parent.Start > _wordApp.ActiveDocument.Range().Start Then
                ' Paragraphs(1).Range.Text holds the whole paragraph text, so this only zeroes
                ' canConvert when that text is exactly "（".
                If myFind.Parent.Paragraphs(1).Range.Text.ToString = "（" Then
                    canConvert = 0
                End If
            End If
            ' A match is changed only when the previous paragraph is not empty and canConvert was not
            ' zeroed above.
            If myFind.Parent.Paragraphs(1).Range.Previous(Word.WdUnits.wdParagraph)?.Text.ToString <> Chr(13) And canConvert <> 0 Then
                lineRange = myFind.Parent.Duplicate
                numberLength = Len(myFind.Parent.Text) '返回行的长度

                ' The range is cut 3 characters from its right end, a comma goes after it, and the
                ' comma is cut off again. For "1234567" the steps are "1234" + "," (i=3) and then
                ' "1" + ",", which gives "1,234,567". The loop stops when 3 or fewer digits remain
                ' on the left.
                For i = 3 To numberLength Step 3
                    myFind.Parent.MoveEnd(Word.WdUnits.wdCharacter, -3)
                    ' i starts at 3 and steps by 3, so this test always holds.
                    If i / 3 = Int(i / 3) Then
                        myFind.Parent.InsertAfter(",")
                        myFind.Parent.MoveEnd(Word.WdUnits.wdCharacter, -1)
                    End If
                    If numberLength - i <= 3 Then
                        Exit For
                    End If
                Next
                ' lineRange was copied before the inserts, and the search moves on from its end.
                myFind.Parent.Start = lineRange.End
            End If
            ' Collapsing to the end makes the next Execute search forward from here and not
            ' re-find the same text.
            myFind.Parent.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        Loop

        myFind = Nothing
        myrange.Select()

    End Sub


    ''' <summary>
    ''' Stops with a notice when WordToolkit.登录状态 is False; otherwise runs the comma conversion.
    ''' </summary>
    Private Sub ThousandsSeparatorClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button5.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("试用版功能有限，请购买正式版解除功能限制。", vbOKOnly)
            Exit Sub
        End If
        千分位转换高速版()
    End Sub


    Private Sub InsertSectionBreakClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 分节符.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' A next-page section break starts a new section on a new page at the selection.
        _wordApp.Selection.InsertBreak(Word.WdBreakType.wdSectionBreakNextPage)
    End Sub

    Private Sub InsertPageBreakClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 分页符.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.Selection.InsertBreak(Word.WdBreakType.wdPageBreak)
    End Sub

    Private Sub ShowPageHeaderViewClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 页眉视图.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Moves the active pane into the header of the page that holds the selection.
        _wordApp.ActiveWindow.ActivePane.View.SeekView = Word.WdSeekView.wdSeekCurrentPageHeader
    End Sub

    ''' <summary>
    ''' Links the footer to the previous section and turns off its restart, so page numbers carry on
    ''' from the previous section.
    ''' </summary>
    Private Sub LinkFooterToPreviousClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 页脚链接到前一节.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.Selection.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = True
        _wordApp.Selection.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers.RestartNumberingAtSection = False
    End Sub

    ''' <summary>
    ''' Restarts this section's primary footer numbering at 1, leaving its style and position as
    ''' they are.
    ''' </summary>
    Private Sub RestartPageNumberingClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 页码重新开始于1.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.Selection.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers.RestartNumberingAtSection = True
        _wordApp.Selection.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers.StartingNumber = 1

    End Sub

    Private Sub ClearFooterClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 删除页码.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Deletes all content of this section's primary footer, page number fields included.
        _wordApp.Selection.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Delete()



    End Sub

    Private Sub ClearHeaderClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 删除页眉.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.Selection.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Delete()
        ' Turning borders off removes a header rule line that deleting the text leaves in place.
        _wordApp.Selection.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Borders.Enable = 0
    End Sub
    ''' <summary>
    ''' findText holds several search strings separated by vbCr. Each is replaced by replaceText in
    ''' order, so later strings are searched in text that earlier replacements have already changed.
    ''' </summary>
    Function DReplace2(ByVal text As String, ByVal findText As String, ByVal replaceText As String)
        Dim findList() As String
        Dim i As Integer
        ' Only vbCr splits the list. With vbCrLf separators, every item after the first begins
        ' with vbLf.
        findList = Split(findText, vbCr)
        For i = 0 To UBound(findList)
            text = Replace(text, findList(i), replaceText)
        Next
        Return text
    End Function
    ''' <summary>
    ''' Replaces findText in the selection, or in the whole document for an insertion point, in two
    ''' replace-all passes. The first treats findText as a wildcard pattern and the second as
    ''' literal text.
    ''' </summary>
    Function replace2(ByVal findText, ByVal replaceText)
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim myrange As Word.Range = IIf(_wordApp.Selection.Type = Word.WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)
        myrange.Select()
        ' Clearing stored formatting keeps criteria from an earlier search from narrowing these
        ' replacements.
        _wordApp.Selection.Find.ClearFormatting()
        _wordApp.Selection.Find.Replacement.ClearFormatting()
        With _wordApp.Selection.Find
            .Execute(FindText:=findText, MatchCase:=False, MatchWildcards:=True, Wrap:=Word.WdFindWrap.wdFindStop, ReplaceWith:=replaceText, Replace:=Word.WdReplace.wdReplaceAll)
        End With
        ' The selection is set again so the literal pass covers the same range as the wildcard
        ' pass.
        myrange.Select()
        With _wordApp.Selection.Find
            .Execute(FindText:=findText, MatchCase:=False, MatchWildcards:=False, Wrap:=Word.WdFindWrap.wdFindStop, ReplaceWith:=replaceText, Replace:=Word.WdReplace.wdReplaceAll)
        End With

    End Function
    ''' <summary>
    ''' Stops with a notice when WordToolkit.登录状态 is False; otherwise calls 当前位置插入目录函数.
    ''' </summary>
    Private Sub InsertTableOfContentsClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 当前位置插入目录.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("试用版功能有限，请购买正式版解除功能限制。", vbOKOnly)
            Exit Sub
        End If
        当前位置插入目录函数()

    End Sub

    Private Sub DeleteAllHeadersClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 删除页眉页脚.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("试用版功能有限，请购买正式版解除功能限制。", vbOKOnly)
            Exit Sub
        End If

        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Only Yes clears every section. No falls through to clearing only the header of the
        ' current section; Cancel clears nothing.
        Dim 回答 As MsgBoxResult = MsgBox("本功能主要用于删除页眉中的页眉线。Sections默认从第二节开始删，如果第一节没删除，可以手动删除。确定要删除页眉线吗？", MsgBoxStyle.Question + vbYesNoCancel, "友情提示")
        If 回答 = vbYes Then
            ' For Yes, each section's primary header is emptied and its bottom border set to no
            ' line.
            For 节号 As Integer = 1 To _wordApp.ActiveDocument.Sections.Count
                _wordApp.ActiveDocument.Sections(节号).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Delete()
                _wordApp.ActiveDocument.Sections(节号).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleNone

            Next
            Exit Sub

        End If
        ' Cancel ends here, and No goes on to clear only the current section's header as 删除页眉
        ' does.
        If 回答 = vbCancel Then Exit Sub
        _wordApp.Selection.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Delete()
        _wordApp.Selection.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Borders.Enable = 0
    End Sub

    Private Sub LineBreaksToParagraphMarksClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 换行符转为段落标记.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        With _wordApp.ActiveDocument.Content.Find
            ' Runs across the whole document whatever the selection, turning each manual line
            ' break (^l) into a paragraph mark (^p).
            .Execute(FindText:="^l", Wrap:=Word.WdFindWrap.wdFindStop, ReplaceWith:="^p", Replace:=Word.WdReplace.wdReplaceAll)
        End With

    End Sub

    Private Sub GoToTableOfContentsClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 快速定位目录位置.Click

        Dim fld As Word.Field
        Dim codeStart As Integer
        ' Any field code that contains "toc" in any case matches. The first such field in Fields
        ' order wins.
        Dim regex As New Regex("toc", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        For i As Integer = 1 To _wordApp.ActiveDocument.Fields.Count
            fld = _wordApp.ActiveDocument.Fields(i)
            If regex.IsMatch(fld.Code.Text) Then
                codeStart = fld.Code.Start
                ' Puts an empty selection at the start of that field's code. If no field matches,
                ' nothing moves.
                _wordApp.ActiveDocument.Range(codeStart, codeStart).Select()
                Exit Sub
            End If
        Next

    End Sub
End Class
