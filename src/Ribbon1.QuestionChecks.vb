' Ribbon click handlers and helper routines for Word question documents: they reformat question
' paragraphs by pattern, insert fields at the selection, run a wildcard find-and-replace, and scan
' the document, reporting results in message boxes. The routines share the class field _wordApp
' for the Word application; some reassign it from the add-in host first, while the others use it
' as already set. Patterns, field codes, messages and late-bound member names all come from
' Resources2.StringTable.awr by number, and the scanning handlers drive Word objects and a created
' COM object through CallByName. Each loop calls DoEvents per paragraph or match so the interface
' keeps processing messages during long runs.
Imports Microsoft.Office.Tools.Ribbon
Imports System.Windows.Forms
Imports Word = Microsoft.Office.Interop.Word
Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Walks the paragraphs of the selection, or of the whole document when the selection is only
    ''' an insertion point, and sets hanging indents according to which table pattern each
    ''' paragraph's text matches with Like. Stem paragraphs get a first-line indent of -0.35 cm
    ''' followed by character-unit values, and paragraphs matching the third pattern also get a
    ''' character-unit left indent of 2.66.
    ''' </summary>
    Sub seq域填空题选择题题干加选项缩进函数()
        Dim scope As Word.Range
        scope = IIf(_wordApp.Selection.Type = Word.WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)
        For Each para As Word.Paragraph In scope.Paragraphs
            System.Windows.Forms.Application.DoEvents()
            ' And binds tighter than Or, so this branch takes text matching pattern 31280, or text
            ' matching 31298 that also contains string 14724. A paragraph matching 31280 therefore
            ' never reaches the ElseIf; only 31298 matches that lack that string fall through to
            ' it.
            If para.Range.Text Like (Resources2.StringTable.awr(31280)) Or para.Range.Text Like (Resources2.StringTable.awr(31298)) And InStr(para.Range.Text, Resources2.StringTable.awr(14724)) > 0 Then
                With para.Range.ParagraphFormat
                    .LeftIndent = 0
                    .CharacterUnitLeftIndent = 0
                    .LeftIndent = 0
                    .CharacterUnitLeftIndent = 0
                    .FirstLineIndent = 0
                    ' The point-based first-line indent is set first and the character-unit values
                    ' after it, and -1.5 is the last character-unit value assigned here.
                    .FirstLineIndent = _wordApp.CentimetersToPoints(-0.35)
                    .CharacterUnitFirstLineIndent = -2
                    .CharacterUnitFirstLineIndent = -1.5
                End With
            ElseIf para.Range.Text Like (Resources2.StringTable.awr(31280)) Or para.Range.Text Like (Resources2.StringTable.awr(31298)) Then
                ' A paragraph matching the stem patterns is indented only when the paragraph after
                ' it matches the pattern handled by the third branch; the last one has none.
                If para.Next?.Range.Text Like (Resources2.StringTable.awr(30610)) Then
                    With para.Range.ParagraphFormat
                        .LeftIndent = 0
                        .CharacterUnitLeftIndent = 0
                        .LeftIndent = 0
                        .CharacterUnitLeftIndent = 0
                        .FirstLineIndent = 0
                        .FirstLineIndent = _wordApp.CentimetersToPoints(-0.35)
                        .CharacterUnitFirstLineIndent = -2
                    End With
                End If
            ElseIf para.Range.Text Like (Resources2.StringTable.awr(30610)) Then
                With para.Range.ParagraphFormat
                    .LeftIndent = 0
                    .CharacterUnitLeftIndent = 0
                    .LeftIndent = 0
                    .CharacterUnitLeftIndent = 0
                    ' The character-unit left indent of 2.66 is written after the zero resets, so
                    ' these paragraphs sit to the right of the stems, with a first-line hang of
                    ' -1.75 characters.
                    .FirstLineIndent = _wordApp.CentimetersToPoints(-0.35)
                    .CharacterUnitLeftIndent = 2.66
                    .CharacterUnitFirstLineIndent = -1.75
                End With
            End If
        Next
        ' Shown once after all paragraphs are processed, however many were changed, including
        ' none.
        MsgBox(Resources2.StringTable.awr(31326))
    End Sub

    Private Sub OnPlaceholderClick(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 填空题答案自动放到题目后面.Click

    End Sub

    Sub 当前位置插入目录函数()
        Dim i As Integer
        ' An empty, zero or non-numeric reply (Cancel too) exits before any field is added.
        i = Val(InputBox(Resources2.StringTable.awr(31344), Resources2.StringTable.awr(9936), 3))
        If i = 0 Then Exit Sub
        ' The field code is the two table strings joined around the typed number, so a reply of 3
        ' puts the digit 3 between them; the Update on the next line computes the field result
        ' right away.
        _wordApp.Selection.Fields.Add(_wordApp.Selection.Range, , Resources2.StringTable.awr(31374) & i & Resources2.StringTable.awr(31398))
        _wordApp.Selection.Fields.Update()
    End Sub

    Private Sub AddBlankLinesBetweenQuestions(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 题目之间增加空行.Click
        ' As in the paragraph-indent routine, an insertion point widens the scope to the whole
        ' document; otherwise only the selected text is changed.
        Dim wordR As Word.Range = IIf(_wordApp.Selection.Type = Word.WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)
        With wordR.Find
            ' The arguments turn on wildcards (1) and replace every match in the range.
            .Execute(Resources2.StringTable.awr(31420), , , 1, , , , , , Resources2.StringTable.awr(31454), Word.WdReplace.wdReplaceAll)
        End With
    End Sub

    ''' <summary>
    ''' Searches the whole document with a wildcard pattern and, for each match, hands the adjusted
    ''' found range to a COM helper created from a table ProgID; every match the helper rejects adds
    ''' a text fragment to 错误题号, which a single message box reports at the end.
    ''' </summary>
    Private Sub CheckAnswersAfterStems(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 题干后答案存在判断.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application

        Dim 错误题号 As String
        Dim 读取题号 As Object
        读取题号 = CreateObject(Resources2.StringTable.awr(31472))
        ' The helper is configured through three late-bound property sets before the search
        ' starts, two taking 1 and the third a table string, so every test call runs with the same
        ' settings.
        CallByName(读取题号, Resources2.StringTable.awr(10112), CallType.Let, 1)
        CallByName(读取题号, Resources2.StringTable.awr(31070), CallType.Let, 1)
        CallByName(读取题号, Resources2.StringTable.awr(31094), CallType.Let, Resources2.StringTable.awr(31506))

        With _wordApp.ActiveDocument.Content.Find
            .ClearFormatting()

            ' The 1 in the fourth argument turns on wildcard matching, and the loop ends when
            ' Execute finds nothing more. Find on a range moves that range onto each match, so
            ' .Parent inside the loop is the found text.
            While .Execute(Resources2.StringTable.awr(12422), , , 1)
                System.Windows.Forms.Application.DoEvents()
                ' A member of the found range named by a table string is read, reduced by 2 and
                ' written back, so the helper receives the range with that value 2 lower than the
                ' raw match gave.
                CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Let, CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Get) - 2)
                ' For a rejected match, the fragment comes from a property chain starting at item
                ' 1 of a collection on the range, split on table string 26906 and cut to the part
                ' before its first occurrence, then wrapped in two table strings.
                If Not CallByName(读取题号, Resources2.StringTable.awr(10434), CallType.Method, .Parent) Then
                    错误题号 = 错误题号 & Resources2.StringTable.awr(3160) & Split(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(10446), CallType.Get), Resources2.StringTable.awr(26906))(0) & Resources2.StringTable.awr(31526)
                End If
                ' This call runs before the next Execute, which searches onward from the range as
                ' this call leaves it.
                CallByName(.Parent, Resources2.StringTable.awr(10504), CallType.Method, 0)
            End While

        End With
        ' If no match was rejected, 错误题号 is still Nothing, which & treats as an empty string, so
        ' only the closing text appears.
        MsgBox(错误题号 & Resources2.StringTable.awr(31536))
    End Sub


    ''' <summary>
    ''' Scans the whole document for wildcard matches and stops at the first text seen twice,
    ''' inserting a marker, coloring it red and naming it in a message; the created COM object 题库
    ''' keeps the texts already met.
    ''' </summary>
    Private Sub HighlightMatchingTextRed(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 本文档重复题目检查.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim 题库 As Object

        题库 = CreateObject(Resources2.StringTable.awr(31026))
        Dim 题目文本 As String

        With _wordApp.ActiveDocument.Range(, ).Find
            .ClearFormatting()
            ' MatchWildcards is set below, so this table string is a wildcard pattern; the same
            ' string also serves as the split separator in the answer check.
            .Text = Resources2.StringTable.awr(26906)

            .Replacement.Text = ""
            .MatchWildcards = True

            Do While .Execute
                System.Windows.Forms.Application.DoEvents()
                ' A match is considered only when three checks pass in order: a property chain on
                ' the range lacks table string 31552, a count on a related collection is above
                ' zero, and that collection's first item is numeric. The count test guards the
                ' later checks, which index item 1.
                If InStr(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(12314), CallType.Get, 1), Resources2.StringTable.awr(12350), CallType.Get), Resources2.StringTable.awr(4078), CallType.Get).ToString(), Resources2.StringTable.awr(31552)) = 0 Then
                    If CallByName(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(31566), CallType.Get), Resources2.StringTable.awr(5896), CallType.Get) > 0 Then
                        ' 题目文本 runs from the match's own position member to one short of the same
                        ' member on the related object.
                        If IsNumeric(CallByName(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(31566), CallType.Get, 1), Resources2.StringTable.awr(31582), CallType.Get)) Then
                            题目文本 = _wordApp.ActiveDocument.Range(CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Get), CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(25414), CallType.Get) - 1).Text
                            ' A repeat stops the scan at once, so only the first duplicate in
                            ' document order is marked; a first sighting is stored with value 1
                            ' and scanning goes on.
                            If CallByName(题库, Resources2.StringTable.awr(31144), CallType.Method, 题目文本) Then
                                _wordApp.ActiveDocument.Range(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(25414), CallType.Get) - 1, CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(25414), CallType.Get) - 1).InsertAfter(Resources2.StringTable.awr(12300))
                                ' The position is read again after the insertion, and the span
                                ' runs from 6 to 1 before it, so five characters turn red; with a
                                ' value of 100, characters 94 to 98 change.
                                _wordApp.ActiveDocument.Range(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(25414), CallType.Get) - 6, CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(25414), CallType.Get) - 1).Font.Color = Word.WdColor.wdColorRed
                                MsgBox(Resources2.StringTable.awr(31598) & CallByName(CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(10458), CallType.Get, 1), Resources2.StringTable.awr(12214), CallType.Get), Resources2.StringTable.awr(31566), CallType.Get, 1), Resources2.StringTable.awr(31582), CallType.Get) & Resources2.StringTable.awr(31608))
                                Exit Sub
                            Else
                                题库(题目文本) = 1
                            End If
                        End If
                    End If
                End If
                ' Lets the next Execute continue from the range as this call leaves it.
                CallByName(.Parent, Resources2.StringTable.awr(10504), CallType.Method, 0)
            Loop
        End With
        ' Reached only when the loop ends with no duplicate, since a duplicate exits the sub
        ' before this.
        MsgBox(Resources2.StringTable.awr(31636))

    End Sub


    Private Sub ShowDuplicateQuestionForm(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 两个试卷重复题目检查.Click
        ' Show opens the form modelessly, so this handler returns at once and Word stays usable
        ' while the form is open.
        Dim frm As New 试卷重复题目对比
        frm.Show()
    End Sub

    Private Sub InsertSeqNumberField(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 当前位置插入seq域编号.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' The text typed into the empty field becomes its code.
        _wordApp.Selection.Fields.Add(_wordApp.Selection.Range, Word.WdFieldType.wdFieldEmpty, , False)
        ' The typed code is table string 26894 followed by the suffix 31654, which the
        ' capital-number handler also uses with a different prefix. After Update computes the
        ' result, the selection moves to the next field after the cursor.
        _wordApp.Selection.TypeText(Resources2.StringTable.awr(26894) & Resources2.StringTable.awr(31654))
        _wordApp.Selection.Fields.Update()
        _wordApp.Selection.NextField.Select()

    End Sub

    Private Sub InsertSeqCapitalNumberField(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 当前位置插入seq域大写编号.Click
        ' Unlike the numbered variant, this handler does not reassign _wordApp and relies on the
        ' value set earlier.
        _wordApp.Selection.Fields.Add(_wordApp.Selection.Range, Word.WdFieldType.wdFieldEmpty, , False)
        _wordApp.Selection.TypeText(Resources2.StringTable.awr(31660) & Resources2.StringTable.awr(31654))
        _wordApp.Selection.Fields.Update()
        _wordApp.Selection.NextField.Select()
    End Sub

    Private Sub EnableScreenUpdating(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 文档解锁.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' Turning screen updating back on restores redrawing if another routine left it off.
        _wordApp.ScreenUpdating = True
    End Sub

    Private Sub RunBuiltInCommand(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 显示所有符号.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' ExecuteMso runs the built-in Office control whose id is this table string, as if its
        ' button had been pressed.
        _wordApp.CommandBars.ExecuteMso(Resources2.StringTable.awr(20178))
    End Sub

    Private Sub RunPptRandomAnimation(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PPT选定段落出现随机动画.Click
        ' Only forwards the click; none of the ribbon event's arguments are passed on.
        PPT选定段落出现随机动画函数()
    End Sub

End Class
