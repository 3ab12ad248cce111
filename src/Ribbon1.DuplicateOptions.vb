' Ribbon button handlers that edit the active Word document in place using Find loops. One pass
' turns bracketed spans of the form "${...}" into equations placed after their paragraph. Another
' pass walks each multiple-choice question, from its option A line back to the numbered stem and
' forward over its option lines, and reports stems whose options repeat. Each Find loop collapses
' its found range to the end after handling a match, so the next Execute resumes beyond it. The
' loops call Application.DoEvents so pending window messages run between matches. 重复选项检测函数 uses
' the shared _wordApp without setting it, so that field must already be assigned.
Imports Microsoft.Office.Tools.Ribbon
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Ribbon1
    Inherits RibbonBase

    Private Sub OnRemoveMarkedText(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 题目后面答案自动还原到题干后.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application

        With _wordApp.ActiveDocument
            Dim iLineCount As Integer
            Dim strText As String
            Dim rngTmp As Word.Range
            Dim objFind As Word.Find

            objFind = .Range.Find
            objFind.ClearFormatting()
            ' With MatchWildcards set, * spans any text between the two delimiter characters, so
            ' each Execute moves .Parent onto one delimited span.
            objFind.Text = ChrW(12302) + "*" + ChrW(12303)
            objFind.Replacement.Text = vbNullString
            objFind.MatchWildcards = True

            With objFind
                Do While .Execute
                    Application.DoEvents()
                    iLineCount = .Parent.ComputeStatistics(Word.WdStatistic.wdStatisticLines)

                    Dim index As Integer = 0
                    ' Index caps this at 21 trims, so a match whose paragraphs never fit the
                    ' pattern cannot loop forever.
                    Do While Not .Parent.Paragraphs(1).Range.Text Like "【*】"
                        ' The found range loses one paragraph from its end until its first
                        ' paragraph matches the bracket pattern.
                        .Parent.MoveEnd(Word.WdUnits.wdParagraph, -1)
                        index = index + 1
                        If index > 20 Then
                            Exit Do
                        End If
                    Loop

                    rngTmp = .Parent.Paragraphs(1).Range
                    With rngTmp
                        .MoveEndUntil("【", Word.WdConstants.wdBackward)
                        .MoveStartUntil("】", Word.WdConstants.wdForward)
                    End With

                    ' Like treats $ { } literally and * as any text, so only spans starting with
                    ' "${" and ending with "}" go on; the first other span ends the whole search,
                    ' not just this match.
                    If Not rngTmp.Text Like "${*}" Then
                        Exit Do
                    End If

                    ' Mid drops the first and last characters: "${ab}" (5 characters) gives
                    ' Mid(text, 2, 3) = "{ab".
                    strText = Mid(rngTmp.Text, 2, Len(rngTmp.Text) - 2)
                    ' InsertAfter on a paragraph range that ends with its mark puts the text at
                    ' the start of the following paragraph, which the next statement turns into an
                    ' OMath equation.
                    .Parent.Paragraphs.First.Range.InsertAfter("equ" & strText & "quq")
                    .Parent.Paragraphs.First.Next.Range.OMaths.Add(.Parent.Paragraphs.First.Next.Range)
                    ' Replacing the delimited span with one character stops it from matching
                    ' again.
                    rngTmp.Text = ChrW(12304)
                    .Parent.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                Loop
            End With
            objFind = Nothing

            ' The message box appears only when the returned path contains "Ribbon1"; without
            ' debug symbols the path is Nothing and InStr gives 0.
            strText = vbnet标题获取()
            If InStr(strText, "Ribbon1") <> 0 Then
                MsgBox("完成！")
            End If
        End With

    End Sub

    Public Sub 整理格式()
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application

        ' Where a paragraph starts with a letter and one of the three stop marks, five spaces are
        ' appended after that label.
        _wordApp.ActiveDocument.Content.Find.Execute(FindText:="^13[A-Za-z][.、．]", Wrap:=Word.WdFindWrap.wdFindStop, MatchWildcards:=True, ReplaceWith:="^&     ", Replace:=Word.WdReplace.wdReplaceAll)

        _wordApp.ActiveDocument.Content.Find.Execute(FindText:="([^13])udl", Wrap:=Word.WdFindWrap.wdFindStop, MatchWildcards:=True, ReplaceWith:="\1 udl", Replace:=Word.WdReplace.wdReplaceAll)

        ' One space goes between udl and a following paragraph mark; the next pass shrinks two
        ' spaces there to one.
        _wordApp.ActiveDocument.Content.Find.Execute(FindText:="udl([^13])", Wrap:=Word.WdFindWrap.wdFindStop, MatchWildcards:=True, ReplaceWith:="udl \1", Replace:=Word.WdReplace.wdReplaceAll)
        _wordApp.ActiveDocument.Content.Find.Execute(FindText:="udl  ([^13])", Wrap:=Word.WdFindWrap.wdFindStop, MatchWildcards:=True, ReplaceWith:="udl \1", Replace:=Word.WdReplace.wdReplaceAll)

    End Sub

    Public Function vbnet标题获取() As String

        Dim strVBMethodName As String = ""
        Dim strVCTypeName As String = ""
        Dim strVCFileName As String = ""
        ' GetFrame(0) is this function's own frame, so it returns its own source file path; method
        ' and type names go only to debug output.
        Dim s = New System.Diagnostics.StackTrace(True)
        Dim f As System.Diagnostics.StackFrame = s.GetFrame(0)
        strVBMethodName = f.GetMethod.Name
        Debug.WriteLine(strVBMethodName)
        strVCTypeName = f.GetMethod.ReflectedType.FullName
        Debug.WriteLine(strVCTypeName)
        strVCFileName = f.GetFileName
        Return strVCFileName

    End Function

    Private Sub OnSplitChoices(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 选择题自动分行并加入制表符.Click
        选择题自动分行并加入制表符函数()
    End Sub

    Private Sub OnDetectDuplicates(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 重复选项检查.Click
        重复选项检测函数()
    End Sub

    Public Sub 重复选项检测函数()

        Dim strError As String
        Dim i As Integer
        ' Every ASCII character in the document is set to Times New Roman before checking.
        _wordApp.ActiveDocument.Range.Font.NameAscii = "Times New Roman"

        Dim seenOptions As Object
        Dim labelPattern As Object
        seenOptions = CreateObject("Scripting.Dictionary")
        labelPattern = CreateObject("VBScript.RegExp")
        labelPattern.Global = True '全文本查找
        labelPattern.ignorecase = True '忽略大小写
        labelPattern.MultiLine = True '$匹配行的结尾
        ' An option's label, with the space or tab before it, splits one line's options apart.
        labelPattern.Pattern = "\s*[A-Z][.、．]"

        With _wordApp.ActiveDocument.Range.Find
            .ClearFormatting()
            ' No Replace argument is passed, so nothing is replaced; .Parent becomes a paragraph
            ' mark followed by an A label.
            Do While .Execute(FindText:="^13A[.、．]", MatchWildcards:=True, ReplaceWith:="^&")
                Application.DoEvents()
                Dim rng As Word.Range

                ' The match starts with the previous paragraph's mark, so Paragraphs(1) is the
                ' paragraph before option A and Next is the option A paragraph.
                rng = .Parent.Paragraphs(1).Next.Range

                ' Back from the options to the numbered stem, at most ten paragraphs.
                i = 0
                ' Like "#*" stops at text starting with a digit; the cap allows at most 11
                ' MoveStart steps.
                Do Until rng.Text Like "#*"
                    Application.DoEvents()

                    rng.MoveStart(Word.WdUnits.wdParagraph, -1)
                    i = i + 1
                    If i > 10 Then
                        Exit Do
                    End If
                Loop

                Dim stemLabel As String

                ' The first space-separated token of the stem is what the report lists for this
                ' question.
                stemLabel = Split(Replace(rng.Text, vbCr, " "))(0)

                ' The found range takes in every option line that follows.
                Do
                    ' Do...Loop While always adds at least one paragraph; ?. passes Nothing to 是选项
                    ' when no paragraph follows.
                    .Parent.MoveEnd(Word.WdUnits.wdParagraph, 1)
                Loop While 是选项(.Parent.Next(Word.WdUnits.wdParagraph)?.Text)

                Dim parts As Object

                ' Spaces are dropped, each label and the whitespace before it become Chr(13), and
                ' then the text is split: a mark followed by "A.3 B.5 C.3" becomes a mark followed
                ' by "3", a mark, "5", a mark, "3", which splits into "", "3", "5", "3", and the
                ' second "3" flags the stem.
                parts = Split(labelPattern.Replace(Replace(.Parent.Text, " ", vbNullString), Chr(13)), Chr(13))
                Dim k As Integer
                For k = LBound(parts) To UBound(parts)
                    If parts(k) = vbNullString Then
                        ' The part before an option's label is no option.
                    ElseIf seenOptions.Exists(parts(k)) Then
                        ' Exit For keeps each question to one entry, however many repeats it has.
                        strError = strError & stemLabel & vbCrLf
                        Exit For
                    Else
                        seenOptions.Add(parts(k), 1)
                    End If
                Next

                .Parent.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                ' Clearing the dictionary keeps the comparison within one question.
                seenOptions.RemoveAll()
            Loop

        End With

        If strError <> vbNullString Then
            MsgBox(strError)
            Exit Sub
        Else
            MsgBox("完美，没有发现重复选项！")
            Exit Sub
        End If

    End Sub

    Private Sub OnFillBlankIndent(ByVal sender As System.Object, ByVal e As RibbonControlEventArgs) Handles 题干首行和悬挂缩进.Click
        seq域填空题选择题题干加选项缩进函数()
    End Sub
End Class
