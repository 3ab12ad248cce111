' Ribbon button handlers for a Word add-in act on the active document through the shared _wordApp
' field, which most handlers reload from AddInHost.AddInContext.ThisAddIn.Application before use.
' They reformat a selected reference list, bold level-one entries in a table of contents, link a
' section's header to the previous section, open a chapter-title form, turn off mid-word wrapping,
' and hand clipboard text to 替换空行. The handlers share no other state and can be clicked in any
' order. OpenChapterTitleSettings and PasteWithoutBlankLines first require WordToolkit.登录状态 to be
' True.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon
Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase


    Private Sub FormatSelectionText(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 参考文献格式整理.Click

        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' A bare insertion point has no text to format, so the handler stops before touching
        ' screen updating or fonts.
        If _wordApp.Selection.Type = Microsoft.Office.Interop.Word.WdSelectionType.wdSelectionIP Then MsgBox("请选中需要整理的参考文献！", MsgBoxStyle.OkOnly) : Exit Sub

        ' The start is saved because the replacements below change the text, and the cursor is
        ' later put back at this offset.
        Dim positionStart As Int64 = _wordApp.Selection.Start

        _wordApp.ScreenUpdating = False

        Dim mySelectRange As Microsoft.Office.Interop.Word.Range = _wordApp.Selection.Range

        ' East Asian characters get 宋体 and all other scripts get Times New Roman.
        With mySelectRange.Font
            .NameFarEast = "宋体"
            .NameAscii = "Times New Roman"
            .NameOther = "Times New Roman"
            .Name = "Times New Roman"
        End With

        ' A negative first-line indent gives a hanging indent. The point value is set first, then
        ' the value in character units, here two characters.
        With mySelectRange.ParagraphFormat
            .LineSpacingRule = Microsoft.Office.Interop.Word.WdLineSpacing.wdLineSpace1pt5
            .Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphJustify
            .FirstLineIndent = -10
            .CharacterUnitFirstLineIndent = -2
        End With

        ' The search runs on a Duplicate, so collapsing the found range in the loop never shrinks
        ' mySelectRange, which the replace-all calls below still need whole.
        Dim myFind As Microsoft.Office.Interop.Word.Find = mySelectRange.Duplicate.Find
        Dim i As Integer = 0
        Do While myFind.Execute(FindText:="", MatchWildcards:=1, ReplaceWith:="")

            i += 1
            ' The counter caps the loop at 50 matches, so a search that keeps matching cannot run
            ' forever.
            If i > 50 Then Exit Do

            ' The edit is made only when the match is followed by a paragraph mark (code 13) and
            ' preceded by something other than a space (code 32).
            If Asc(myFind.Parent.Next.Text) = 13 And Asc(myFind.Parent.Previous.Text) <> 32 Then myFind.Parent.InsertAfter("")
            ' wdCollapseEnd moves the found range to its end, so the next Execute searches after
            ' this match instead of finding it again.
            myFind.Parent.Collapse(Microsoft.Office.Interop.Word.WdCollapseDirection.wdCollapseEnd)

        Loop
        myFind = Nothing

        ' Each replace-all works on the whole original selection. They run one after another, so
        ' later patterns see the text the earlier ones left.
        mySelectRange.Find.Execute(FindText:="_x000D_", MatchWildcards:=1, ReplaceWith:="", Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        mySelectRange.Find.Execute(FindText:="^l", MatchWildcards:=1, ReplaceWith:="", Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        mySelectRange.Find.Execute(FindText:="_x000a_", MatchWildcards:=1, ReplaceWith:="", Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        mySelectRange.Find.Execute(FindText:="^13", MatchWildcards:=1, ReplaceWith:="", Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        mySelectRange.Find.Execute(FindText:="", MatchWildcards:=1, ReplaceWith:="", Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        _wordApp.ScreenUpdating = True

        ' The caret collapses back to the saved start offset, not to the reformatted range.
        _wordApp.ActiveDocument.Range(positionStart, positionStart).Select()


        MsgBox("参考文献格式整理完毕！", MsgBoxStyle.OkOnly)
    End Sub

    Private Sub BoldFirstLevelContentsEntries(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 一级目录加粗.Click

        Dim numpu As Integer

        _wordApp = AddInHost.AddInContext.ThisAddIn.Application


        ' An insertion point in a document with a table of contents means the first table is used.
        ' Any other selection is used as it is.
        Dim mySelectRange As Microsoft.Office.Interop.Word.Range = If(_wordApp.Selection.Type = Microsoft.Office.Interop.Word.WdSelectionType.wdSelectionIP And _wordApp.ActiveDocument.TablesOfContents.Count > 0, _wordApp.ActiveDocument.TablesOfContents(1).Range, _wordApp.Selection.Range)


        If mySelectRange.Fields.Count < 1 Then MsgBox("请先插入目录！  word ", MsgBoxStyle.OkOnly) : Exit Sub
        ' The first field's code is upper-cased, so the check for TOC ignores case.
        If InStr(UCase(mySelectRange.Fields(1).Code.Text), "TOC") = 0 Then MsgBox("请先插入目录！  word ", MsgBoxStyle.OkOnly) : Exit Sub

        If _wordApp.Selection.Type = Microsoft.Office.Interop.Word.WdSelectionType.wdSelectionIP Then
            mySelectRange.Fields(1).Select()
            mySelectRange = _wordApp.Selection.Range
            ' Leading paragraph marks are stepped over one character at a time, so the first
            ' paragraph in the loop is a real entry.
            While Asc(Left(mySelectRange.Text, 1)) = 13
                mySelectRange.MoveStart(Microsoft.Office.Interop.Word.WdUnits.wdCharacter, 1)
                mySelectRange.Select()
            End While
        End If

        Dim cp As Microsoft.Office.Interop.Word.Paragraph
        For Each cp In mySelectRange.Paragraphs
            Dim reP1, reP2 As Microsoft.Office.Interop.Word.Range

            ' A paragraph of fewer than three characters ends the whole loop, not just this entry.
            If Len(cp.Range.Text) < 3 Then Exit For


            reP1 = Me._wordApp.ActiveDocument.Range(cp.Range.Start, cp.Range.Start)
            ' reP1 grows from the paragraph start until it reaches a tab, which usually separates
            ' an entry's title from its page number.
            reP1.MoveEndUntil(Chr(9))
            reP2 = Me._wordApp.ActiveDocument.Range(reP1.End, cp.Range.End)
            numpu = 0
            If reP2.Text Like "1*" Or reP2.Text Like "2*" Or reP2.Text Like "3*" Then
                numpu = 1
            End If
            ' When the text before the tab ends in a digit and numpu is still 0, the character
            ' after that digit is replaced with Chr(160), a non-breaking space.
            If IsNumeric(reP1.Characters.Last) And numpu = 0 Then
                reP1.Characters.Last.Next.Text = Chr(160)
            End If


            ' InStr returns positions, so Or combines them bitwise. Any nonzero result, such as a
            ' local style name containing "1", marks the paragraph as level one.
            If (InStr(CStr(cp.Range.ParagraphFormat.Style.NameLocal), "1") Or InStr(CStr(cp.Range.ParagraphFormat.Style), "标题 1")) Then
                reP1 = Me._wordApp.ActiveDocument.Range(cp.Range.Start, cp.Range.Start)
                ' MoveEndUntil stops at the first 目, 录 or paragraph mark, so only the text
                ' before it, within this paragraph, is bolded and the rest is unbolded.
                reP1.MoveEndUntil("目录" & vbCr)
                reP1.Font.Bold = 1
                Me._wordApp.ActiveDocument.Range(reP1.End, cp.Range.End).Font.Bold = 0
            Else
                ' Every other entry is set to non-bold, so earlier bolding does not remain on
                ' lower levels.
                cp.Range.Font.Bold = 0
            End If


        Next

        MsgBox("一级目录加粗完毕！  word", MsgBoxStyle.OkOnly)


    End Sub

    Private Sub LinkHeaderToPrevious(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 页眉链接到前一节.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Only the primary header of the selection's first section is linked, so first-page and
        ' even-page headers keep their own content.
        _wordApp.Selection.Sections(1).Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = True
    End Sub

    Private Sub OpenChapterTitleSettings(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 自动设置章节标题.Click
        If WordToolkit.登录状态 = False Then MsgBox("") : Exit Sub
        Dim frm As New 章节标题批量设置
        ' Show opens the form modelessly, so this handler returns while the form stays open.
        frm.Show()

    End Sub

    Private Sub DisableWordWrap(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 西文换行.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        With _wordApp.ActiveDocument.Content.ParagraphFormat
            ' Setting WordWrap to 0 applies to every paragraph in the document body, so Latin
            ' words are no longer split across lines.
            .WordWrap = 0
        End With
    End Sub

    Private Sub PasteWithoutBlankLines(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 无格式粘贴及删除空行.Click
        If WordToolkit.登录状态 = False Then MsgBox("") : Exit Sub
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim clipText As String
        Dim clipBoard As IDataObject
        clipBoard = Windows.Forms.Clipboard.GetDataObject
        ' 替换空行 is called only when the clipboard holds text. Otherwise the click does nothing.
        If clipBoard.GetDataPresent(DataFormats.Text) Then clipText = clipBoard.GetData(DataFormats.Text) : 替换空行(clipText)
    End Sub

End Class
