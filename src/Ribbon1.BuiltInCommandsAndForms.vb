' Handles the add-in's ribbon buttons and combo boxes for Word. Most handlers first reload the
' shared _wordApp field from AddInHost.AddInContext.ThisAddIn.Application, then act on the active
' document or the selection. Many handlers just run a built-in Word command through
' CommandBars.ExecuteMso or open a modeless form, and several form openers first require
' WordToolkit.登录状态 to be True. The rest edit text directly: 替换空行 inserts text with blank lines
' dropped and saves after every tenth insertion through _editCount, while 全文替换 and 选定替换 run a
' replace-all over the document or the selection. 删除空段落 collapses runs of paragraph marks for both
' the blank-line paste and the delete-blank-paragraphs buttons. Other handlers split the document
' by page, number paragraphs, map outline levels to heading styles and build EQ fields.
Imports Microsoft.Office.Core
Imports System.Web
Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports System.Data
Imports System.Web.HttpUtility
Imports O2S.Components.PDFRender4NET
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports word = Microsoft.Office.Interop.Word

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Counts insertions made by 替换空行 across calls; when it reaches 10 the active document is saved
    ''' if it has a file path, and the count goes back to 0 either way.
    ''' </summary>
    Private _editCount As Integer

    ''' <summary>
    ''' Takes any text (the parameter is untyped), turns every line ending into vbCr, drops blank
    ''' lines and left-trims the rest, then inserts them at the selection joined by vbCr and selects
    ''' the result. It uses _wordApp as it already stands, so another handler must have loaded it
    ''' first.
    ''' </summary>
    Function 替换空行(ByVal sourceText)
        Dim keptLines As String
        Dim lineText As Object

        Dim lines As Object

        ' CRLF is turned into CR before a lone LF is, so "a" CRLF "b" LF "c" becomes "a" CR "b" CR
        ' "c" and splits into three lines; replacing LF first would leave a CR CR pair and an
        ' extra empty element.
        lines = Replace(Replace(sourceText, vbCrLf, vbCr), vbLf, vbCr)
        ' Clipboard lines end in CRLF (Windows) or LF (X): as vbCr, splitting gives one element per line.
        lines = Split(lines, vbCr)


        For Each part In lines
            ' Kept lines keep their spaces; a line of ASCII spaces alone is blank. Tabs and
            ' full-width spaces count as text, so such lines are kept.
            lineText = part
            ' Example: "   abc" is kept as "abc", and inner spaces as in "a b" stay; "   " becomes
            ' empty and is skipped below.
            lineText = LTrim(lineText)

            If Replace(lineText, " ", "") = "" Then
                ' The jump to NextPart acts as a continue for the loop.
                GoTo NextPart
            End If

            ' Every kept line carries a trailing vbCr, so the last one is cut off when inserting:
            ' kept lines "a" and "b" give "a" CR "b" CR, of length 4, and three characters are
            ' inserted.
            keptLines = keptLines + lineText + vbCr
NextPart:


        Next

        '获取插入文字起始位置
        Dim startloc As Integer
        ' If every source line is blank, keptLines stays empty and nothing is inserted.
        If keptLines = "" Then Exit Function
        ' The start is read before Range.Text is set, because setting it replaces the selected
        ' text; the range from this start spanning Len(keptLines) characters is then selected.
        startloc = _wordApp.Selection.Start

        '直接插入文字
        _wordApp.Selection.Range.Text = Left(keptLines, Len(keptLines) - 1)


        '选中新插入的文字
        _wordApp.ActiveDocument.Range(startloc, startloc + Len(keptLines)).Select()
        ' Reached only when text was inserted, since the all-blank case left the function earlier.
        _editCount += 1
        If _editCount = 10 Then
            '自动保存
            If _wordApp.ActiveDocument.Path <> "" Then
                ' An empty Path means the document has never been saved to a file, so no save is
                ' attempted for it.
                _wordApp.ActiveDocument.Save()
            End If
            ' The reset happens whether or not a save took place, so the next save check comes ten
            ' insertions later.
            _editCount = 0
        End If

    End Function
    ''' <summary>
    ''' Selection.ClearFormatting removes character and paragraph formatting from the selected text
    ''' only.
    ''' </summary>
    Private Sub ClearFormatting(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 清除格式.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.Selection.ClearFormatting()
    End Sub

    ''' <summary>
    ''' At the start of each selected paragraph, puts a field built from one random label, followed
    ''' by "、". The same label serves every paragraph in one click.
    ''' </summary>
    Private Sub InsertRandomFields(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 选定段落增加大写编号.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("未登录")
            Exit Sub
        End If
        ' Screen updates are paused for the whole loop and turned back on at its end.
        _wordApp.ScreenUpdating = False
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Thirty-one labels, at indices 0 to 30, split on "、".
        Dim labels = Split("甲、乙、丙、丁、戊、己、庚、辛、壬、子、丑、寅、卯、辰、巳、午、未、申、酉、戌、亥、零、一、二、三、四、五、六、七、八、九", "、")
        ' Int(Rnd() * 25) + 1 lies in 1 to 25, so only labels(1) to labels(25), 乙 through 四, can
        ' be picked; Rnd() = 0.5 gives Int(12.5) + 1 = 13, which is 辰.
        Dim num As Integer = Int(Rnd() * 25) + 1

        Dim label = labels(num)

        ' The original end and range are kept because each pass moves the selection onto one
        ' paragraph; the saved range is selected again at the end of every pass.
        Dim selectionEnd = _wordApp.Selection.End


        Dim selectionRange = _wordApp.Selection.Range

        For Each para In _wordApp.Selection.Paragraphs
            ' Ends the loop once the selection, restored to the saved range, starts after the end
            ' recorded before any field was added.
            If _wordApp.Selection.Start > selectionEnd Then
                Exit For
            End If


            ' Selecting the paragraph and collapsing it (toward its start by default) leaves the
            ' insertion point at the paragraph's first character, where the field goes.
            para.Range.Select()

            _wordApp.Selection.Collapse()
            ' An empty field, whose code is typed in next.
            _wordApp.Selection.Fields.Add(_wordApp.Selection.Range, word.WdFieldType.wdFieldEmpty)
            ' The text typed here, together with the text typed after the step back below, forms
            ' the code of the field just added, with the label placed in it.
            _wordApp.Selection.TypeText("TEST{" + label)
            ' This steps back two characters, so the next text lands before the last two typed
            ' characters.
            _wordApp.Selection.MoveLeft(word.WdUnits.wdCharacter, 2)
            _wordApp.Selection.TypeText(" EQ \er}")
            ' Updating the fields in the selection evaluates the code just typed, so the field
            ' shows its result.
            _wordApp.Selection.Fields.Update()
            ' Selecting the next field and then moving right one character collapses the selection
            ' past that field, so "、" is typed right after it.
            _wordApp.Selection.NextField.Select()
            _wordApp.Selection.MoveRight(word.WdUnits.wdCharacter, 1)
            _wordApp.Selection.TypeText("、")
            ' Returning to the saved range keeps both the guard above and the next paragraph
            ' working against the original selection.
            selectionRange.Select()

        Next

        选定替换("、", "、", False)
        ' Screen updating comes back only after the loop and the 选定替换 call on the restored
        ' selection have both run.
        _wordApp.ScreenUpdating = True

    End Sub

    Private Sub OpenWordToPdf(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Word转PDF.Click
        Dim Form = New Word转PDF
        ' Show opens the form modelessly, so this handler returns at once while the form stays
        ' open beside Word.
        Form.Show()
    End Sub

    Private Sub OpenDocMerge(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 文档合并.Click
        Dim Form = New 文档合并
        Form.Show()
    End Sub

    ''' <summary>
    ''' Splits the active document into one document a page (选定页内容 gives each page's range),
    ''' saved beside it as name_1, name_2 ... with its extension.
    ''' </summary>
    Private Sub SplitDocument(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 文档分割.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim doc As word.Document = _wordApp.ActiveDocument
        ' Parts are saved into the document's own folder, so an unsaved document with an empty
        ' Path is refused before any new document is made.
        If doc.Path = "" Then MsgBox("请先保存文档") : Exit Sub
        ' The page count comes from Word's layout statistics for the whole content and sets how
        ' many parts are written.
        Dim pages As Integer = doc.Content.ComputeStatistics(word.WdStatistic.wdStatisticPages)
        For p As Integer = 1 To pages
            Dim page As word.Range = 选定页内容(p)
            ' ChrW(12) is the manual page break character; a page whose range ends with it loses
            ' just that last character, which keeps the break out of the new part.
            If page.Text.EndsWith(ChrW(12)) Then page.End -= 1
            Dim part As word.Document = _wordApp.Documents.Add()
            ' FormattedText carries the page's text, with its formatting, into the new document's
            ' content.
            part.Content.FormattedText = page.FormattedText
            ' Example: page 3 of report.docx is saved as report_3.docx in the same folder.
            part.SaveAs2(Path.Combine(doc.Path, Path.GetFileNameWithoutExtension(doc.Name) & "_" & p & Path.GetExtension(doc.Name)))
            part.Close()
        Next
        ' Documents.Add makes each new part the active document, so the source is brought back to
        ' the front after the loop.
        doc.Activate()
        MsgBox("文档已分割为 " & pages & " 个文档")
    End Sub

    ''' <summary>
    ''' Runs one replace-all over a new range covering the document's main text. matchCase defaults
    ''' to True, so "Word" is not replaced when searching for "word" unless False is passed.
    ''' </summary>
    Public Function 全文替换(ByVal findText As String, ByVal replaceText As String, Optional ByVal matchCase As Boolean = True)

        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        With _wordApp.ActiveDocument.Range().Find
            'Execute常量。执行查找和替换操作。
            .Execute(FindText:=findText, ReplaceWith:=replaceText, Replace:=word.WdReplace.wdReplaceAll, MatchCase:=matchCase)

        End With
    End Function

    ''' <summary>
    ''' Runs the same replace-all as 全文替换, but confined to the selection's range; InsertRandomFields
    ''' calls it with matchCase set to False.
    ''' </summary>
    Public Function 选定替换(ByVal findText As String, ByVal replaceText As String, Optional ByVal matchCase As Boolean = True)
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        With _wordApp.Selection.Range.Find
            'Execute常量。执行查找和替换操作。
            .Execute(FindText:=findText, ReplaceWith:=replaceText, Replace:=word.WdReplace.wdReplaceAll, MatchCase:=matchCase)

        End With
    End Function


    Private Sub OpenDocToImage(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Word转图片.Click
        ' When WordToolkit.登录状态 is False the handler shows a message and opens no form; the other
        ' form openers that carry this check behave the same way.
        If WordToolkit.登录状态 = False Then
            MsgBox("未登录")
            Exit Sub
        End If
        Dim Form = New 文档转图片
        Form.Show()
    End Sub

    Private Sub OpenImageToPdf(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 图片转PDF.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("未登录")
            Exit Sub
        End If
        Dim Form = New 图片转PDF
        Form.Show()
    End Sub

    Private Sub ShowQrCodeToolNotice(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button7.Click
        MsgBox("有独立的图片二维码软件，word中的二维码软件可能-会有兼容问题")

    End Sub

    Private Sub OpenBatchRename(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button17.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("未登录")
            Exit Sub
        End If
        Dim Form = New ZL文件批量重命名
        Form.Show()
    End Sub

    Private Sub OpenImageExtract(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 图片提取.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("未登录")
            Exit Sub
        End If
        Dim Form = New 文档内图片提取
        Form.Show()
    End Sub

    ''' <summary>
    ''' Unlike the image-extraction opener, this handler opens its form without the login check.
    ''' </summary>
    Private Sub OpenImageDelete(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 删除小图片.Click
        Dim Form = New Word文档图片删除
        Form.Show()
    End Sub

    Private Sub ApplyFontName(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles fontsco.TextChanged
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' On each text change, whatever text the combo box holds is applied as the font name of
        ' the selection.
        _wordApp.Selection.Font.Name = fontsco.Text
    End Sub

    Private Sub ApplyFontSize(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ComboBox2.TextChanged
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Maps three Chinese size names to points and is rebuilt on every change; "小四" gives 12.
        Dim 字号 = New Dictionary(Of String, Integer)
        字号.Add("小三", 14)
        字号.Add("小四", 12)
        字号.Add("五号", 10)
        ' A name not in the map makes the lookup throw, and the catch then treats the text as a
        ' font name, so choosing "宋体" sets the font instead of the size.
        Try
            _wordApp.Selection.Font.Size = 字号(ComboBox2.Text)
        Catch ex As Exception
            _wordApp.Selection.Font.Name = ComboBox2.Text
        End Try

    End Sub

    ''' <summary>
    ''' Carries no Handles clause here and has an empty body.
    ''' </summary>
    Private Sub OnEmptyClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)

    End Sub

    Private Sub ExecuteClearFormatting(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 清除选定格式.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' ExecuteMso runs the built-in Office control with this idMso as if its own button were
        ' pressed; this handler and the similar ones below differ only in the idMso string.
        _wordApp.CommandBars.ExecuteMso("ClearFormatting")

    End Sub

    Private Sub ExecuteBorderShadingDialog(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 页面边框底纹.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("BorderShadingDialog")

    End Sub

    Private Sub ExecutePictureInsertFromFile(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入图片.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' An exception from ExecuteMso here is caught and dropped, so the click simply ends; the
        ' other ExecuteMso handlers do not catch.
        Try
            _wordApp.CommandBars.ExecuteMso("PictureInsertFromFile")
        Catch ex As Exception

        End Try


    End Sub

    Private Sub ExecuteScreenClipping(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 屏幕截图.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("ScreenClipping")

    End Sub

    Private Sub ExecuteTableDrawTable(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 绘制表格.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("TableDrawTable")

    End Sub

    Private Sub ExecuteFormattingMarkManager(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 样式管理器.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("FormattingMarkManager")

    End Sub

    Private Sub ExecuteTableInsertTableMenu(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入表格.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("TableInsertTableMenu")

    End Sub

    Private Sub ExecuteChartInsert(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入图表.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("ChartInsert")
    End Sub

    Private Sub ExecuteReviewInsertCommentMenu(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入批注.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("ReviewInsertCommentMenu")
    End Sub

    Private Sub ExecuteBookmarkInsertDialog(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入书签.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("BookmarkInsertDialog")
    End Sub

    Private Sub ExecuteSymbolInsertMoreSymbols(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 其他符号.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("SymbolInsertMoreSymbols")
    End Sub

    Private Sub ExecuteObjectInsert(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入对象.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("ObjectInsert")
    End Sub

    Private Sub ExecuteTextInsertAttachObjTextWord(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入word文档.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("TextInsertAttachObjTextWord")
    End Sub

    Private Sub ExecuteListNumbers(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入编号.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("ListNumbers")
    End Sub

    Private Sub ShowNotice(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入二维码.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        MsgBox("请使用工具箱的二维码识别工具")
    End Sub

    Private Sub ExecuteWatermarkInsert(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 自定义水印.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("WatermarkInsert")
    End Sub

    Private Sub ExecuteIndexCompile(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 目录设置.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("IndexCompile")
    End Sub

    Private Sub ExecuteTableOfAuthoritiesLongCitation(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 引文目录.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("TableOfAuthoritiesLongCitation")
    End Sub

    Private Sub ExecuteTableInsertTableOfFigures(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 表目录.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("TableInsertTableOfFigures")
    End Sub

    Private Sub ExecuteIndexMark(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入索引.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("IndexMark")
    End Sub

    Private Sub ExecuteInsertCrossReferenceMenu(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入交叉引用.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("InsertCrossReferenceMenu")
    End Sub

    Private Sub ExecuteXmlInsertText(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Xml映射窗格.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("XmlInsertText")
    End Sub

    Private Sub ExecuteVisualBasic(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VBE编辑器.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("VisualBasic")
    End Sub

    Private Sub ExecuteWordInstallationDialog(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Word加载项.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("WordInstallationDialog")
    End Sub

    Private Sub ExecuteAddInsDialog(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles COM加载项.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("AddInsDialog")
    End Sub

    Private Sub ApplyHalfWidth(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 全角转为半角.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Setting CharacterWidth on the selection's range applies half width to every character in
        ' it.
        _wordApp.Selection.Range.CharacterWidth = Microsoft.Office.Interop.Word.WdCharacterWidth.wdWidthHalfWidth
    End Sub

    Private Sub ExecutePageSetupColumnsMore(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 分栏设置.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("PageSetupColumnsMore")
    End Sub

    Private Sub OnNoOpClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 字体宽度设置.Click
        ' Only reloads _wordApp; the button performs no other action.
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
    End Sub

    Private Sub ExecuteFieldInsert(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 插入域.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.CommandBars.ExecuteMso("FieldInsert")
    End Sub

    Private Sub InsertSuperscriptField(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 当前位置插入上标.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        '应该是实现插入上标
        _wordApp.Selection.InsertAfter("@")
        ' MoveRight moves one character and returns how many it moved. That count is passed as
        ' MoveLeft's first argument, its Unit, and a value of 1 is wdCharacter, so the insertion
        ' point steps back one character.
        _wordApp.Selection.MoveLeft(_wordApp.Selection.MoveRight())

        Dim oField As Word.Field
        Dim lEnd1 As Integer

        ' The code below turns the empty field into an EQ field using the \s switch.
        oField = _wordApp.Selection.Fields.Add(_wordApp.Selection.Range, word.WdFieldType.wdFieldEmpty)
        oField.Code.Text = "eq \s()"
        ' Update evaluates the new field code so the field shows its result in place.
        oField.Update()

        ' lEnd1 is one position before the selection end after the field is added; once the
        ' insertion point has moved right two characters, the superscript range is measured from
        ' lEnd1.
        lEnd1 = _wordApp.Selection.End - 1
        _wordApp.Selection.MoveRight(word.WdUnits.wdCharacter, 2)

        '自定义字体样式是上标
        If _wordApp.ActiveDocument.Range(lEnd1 - 1, _wordApp.Selection.End).Text = Resources2.StringTable.awr(27152) Then
            ' When the text from lEnd1 - 1 to the selection end equals the resource string
            ' awr(27152), that wider range is made superscript and the handler returns; otherwise
            ' the range from lEnd1 is used below.
            _wordApp.ActiveDocument.Range(lEnd1 - 1, _wordApp.Selection.End).Font.Superscript = 1
            Exit Sub
        End If

        _wordApp.ActiveDocument.Range(lEnd1, _wordApp.Selection.End).Font.Superscript = 1

    End Sub
    Private Sub OutlineLevelsToHeadings(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 大纲级别转标题.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Example: a paragraph at outline level 3 gets style -4, which is wdStyleHeading3; level
        ' 10 is body text and fails the test.
        For Each para As word.Paragraph In _wordApp.ActiveDocument.Paragraphs
            ' Outline level n (1 to 9) takes 标题 n, whose built-in style number is -1 - n; body text stays.
            If para.OutlineLevel < word.WdOutlineLevel.wdOutlineLevelBodyText Then para.Range.Style = -1 - para.OutlineLevel
        Next
    End Sub

    Private Sub PasteSkippingBlankLines(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 无空行粘贴.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' The start is taken before pasting. After Paste the selection sits at the end of the
        ' pasted content, so the two positions bound the paste.
        Dim 起点 As Integer = _wordApp.Selection.Start
        _wordApp.Selection.Paste()
        ' One character more on each side takes in the marks beside the paste, so a blank paragraph formed at its edges goes too.
        删除空段落(_wordApp.ActiveDocument.Range(Math.Max(起点 - 1, 0), _wordApp.Selection.End + 1))
    End Sub

    Private Sub DeleteBlankParagraphs(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button14.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        删除空段落(_wordApp.ActiveDocument.Content)
    End Sub

    Public Sub 删除空段落(ByVal rng As word.Range)
        With rng.Find
            ' Formatting criteria left from an earlier search are cleared on both the find and the
            ' replacement side, so only the text pattern counts.
            .ClearFormatting()
            .Replacement.ClearFormatting()
            ' A run of paragraph marks becomes one, so the empty paragraphs between them go.
            .Text = "^13{2,}"
            .Replacement.Text = "^p"
            ' Wildcards are needed for ^13 and the {2,} count; for example, three marks in a row
            ' between "a" and "b" become one. A paragraph holding only spaces has text between its
            ' marks, so it stays.
            .MatchWildcards = True
            ' wdFindStop keeps the search from wrapping past the range given.
            .Wrap = word.WdFindWrap.wdFindStop
            .Execute(Replace:=word.WdReplace.wdReplaceAll)
        End With
    End Sub

    Private Sub DeleteHeaderFromParagraphGroup(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button15.Click
        ' Passes the same sender and event arguments on to ClearHeaderClick.
        ClearHeaderClick(sender, e)
    End Sub

    Private Sub AddLowerCaseNumbers(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button16.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim n As Integer = 0
        ' Each selected paragraph gets the next lower-case letter: "a、", "b、", ...
        For Each para As word.Paragraph In _wordApp.Selection.Paragraphs
            n += 1
            ' ChrW(AscW("a") + n - 1) gives "a" for n = 1 and "z" for n = 26; paragraph 27 gets
            ' the next code point, "{".
            para.Range.InsertBefore(ChrW(AscW("a") + n - 1) & "、")
        Next
    End Sub

    Private Sub StartGalleryTool(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Gallery1.Click
        ' The clicked item's Tag names the program to start.
        Process.Start(Gallery1.SelectedItem.Tag)
    End Sub

    ''' <summary>
    ''' This handler and the next two each call one parameterless routine and do nothing else.
    ''' </summary>
    Private Sub RunProgressTestSimple(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button9.Click
        进度条函数测试简单版()
    End Sub

    Private Sub RunProgressTestPro(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button10.Click
        进度条函数测试专业版()
    End Sub

    Private Sub RunProgressTestPro02(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button12.Click
        进度条函数测试专业版02()
    End Sub
End Class
