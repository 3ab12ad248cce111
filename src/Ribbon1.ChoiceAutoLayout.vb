' Lays out a multiple-choice question by measuring the text at each option-letter match with
' regular expressions, then choosing between three row arrangements by summed widths. For the
' chosen arrangement it rewrites separators with a wildcard replace and adds tab stops on the
' paragraph or paragraphs. The regex object, the Word Find settings and the Selection are shared
' across loop passes, so the Find criteria must be restored after each inner replace.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Ribbon1
    Inherits RibbonBase

    ''' <summary>
    ''' Works on the current Word selection only and reports completion with a message box once the
    ''' search loop ends.
    ''' </summary>
    Public Sub 选择题自动分行函数()
        ' The application is fetched on every call, so `_wordApp` always refers to the running
        ' host before any Selection access.
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        Dim regex
        Dim tx0 As String
        Dim tx1 As String
        Dim tx2 As String
        Dim tx3 As String
        Dim tx4 As String
        Dim tx5 As String
        Dim stringlen As Integer
        Dim c0start As Integer
        Dim c0end As Integer
        Dim len1 As Integer
        Dim len2 As Integer
        Dim len3 As Integer
        Dim len4 As Integer
        Dim len5 As Integer
        Dim c1start As Integer
        Dim c1end As Integer
        Dim c2start As Integer
        Dim c2end As Integer
        Dim c3start As Integer
        Dim c3end As Integer
        Dim c4start As Integer
        Dim c4end As Integer
        Dim c5start
        Dim c5end As Integer
        Dim cntAA As Integer
        Dim cntBB As Integer
        Dim cntCC As Integer
        Dim cntDD As Integer
        Dim cntEE As Integer
        Dim cntFF As Integer
        Dim EASubCount As Integer
        Dim EBSubCount As Integer
        Dim ECSubCount As Integer

        ' A bare insertion point has no extent to search, so the method inserts a hint at the
        ' cursor and shows a message instead of laying anything out.
        If _wordApp.Selection.Type = Word.WdSelectionType.wdSelectionIP Then
            _wordApp.Selection.InsertAfter("你需要将光标点在要分行的区域内！")
            MsgBox("本函数只能对一个选择题进行操作，" & Chr(13) & "请将光标置于需要分行的选择题中后再进行操作。", MsgBoxStyle.OkOnly)
        Else
            FindAndReplace("A、", "A.", 1)
            ' A late-bound VBScript RegExp object is used; `Global` makes each `Replace` remove
            ' every match, not just the first.
            regex = CreateObject("vbscript.regexp")
            regex.IgnoreCase = True
            regex.Global = True
            regex.Multiline = True
            With _wordApp.Selection.Find
                ' The Word wildcard class matches one listed character followed by a period,
                ' full-width period or enumeration comma. `wdFindStop` ends the loop at the end of
                ' the search range instead of wrapping.
                .Text = "[...A-D][.。、]"
                .Replacement.Text = ""
                .MatchWildcards = True
                .Wrap = Word.WdFindWrap.wdFindStop
                Do While .Execute()
                    ' After a successful `Execute` the Selection has moved to the match, so `tx0`
                    ' is read from it.
                    tx0 = _wordApp.Selection.Text
                    stringlen = Len(tx0)
                    regex.Pattern = Resources2.StringTable.awr(32752)
                    c0start = Len(regex.Replace(tx0, ""))
                    ' Characters removed by the pattern count as half a unit each. For example, if
                    ' the text is 10 long and 6 remain, the width is 6 + 4/2 = 8. Assigning the
                    ' Double to an Integer rounds to nearest with ties to even, so 1.5 becomes 2.
                    c0end = c0start + (stringlen - c0start) / 2
                    regex.Pattern = Resources2.StringTable.awr(32790)
                    ' Each of the five blocks strips `tx0` with its own pattern, then measures the
                    ' rest with the same half-width rule as above, giving widths c1end to c5end.
                    tx1 = regex.Replace(tx0, "")
                    len1 = Len(tx1)
                    regex.Pattern = Resources2.StringTable.awr(32804)
                    c1start = Len(regex.Replace(tx1, ""))
                    c1end = c1start + (len1 - c1start) / 2
                    regex.Pattern = Resources2.StringTable.awr(32830)
                    tx2 = regex.Replace(tx0, "")
                    len2 = Len(tx2)
                    regex.Pattern = Resources2.StringTable.awr(32804)
                    c2start = Len(regex.Replace(tx2, ""))
                    c2end = c2start + (len2 - c2start) / 2
                    regex.Pattern = Resources2.StringTable.awr(32866)
                    tx3 = regex.Replace(tx0, "")
                    len3 = Len(tx3)
                    regex.Pattern = Resources2.StringTable.awr(32804)
                    c3start = Len(regex.Replace(tx3, ""))
                    c3end = c3start + (len3 - c3start) / 2
                    regex.Pattern = Resources2.StringTable.awr(32902)
                    tx4 = regex.Replace(tx0, "")
                    len4 = Len(tx4)
                    regex.Pattern = Resources2.StringTable.awr(32804)
                    c4start = Len(regex.Replace(tx4, ""))
                    c4end = c4start + (len4 - c4start) / 2
                    regex.Pattern = Resources2.StringTable.awr(32938)
                    tx5 = regex.Replace(tx0, "")
                    len5 = Len(tx5)
                    regex.Pattern = Resources2.StringTable.awr(32804)
                    c5start = Len(regex.Replace(tx5, ""))
                    c5end = c5start + (len5 - c5start) / 2
                    ' `cntEE` is all five widths. `cntFF`, `cntBB`, `cntAA` and `cntCC` are
                    ' partial sums minus one per item, used to test the two-row splits against the
                    ' same limit of 28.
                    cntEE = c1end + c2end + c3end + c4end + c5end
                    cntFF = c1end + c2end + c3end - 3
                    cntBB = c1end + c2end - 2
                    cntAA = c3end + c4end - 2
                    cntCC = c4end + c5end - 2
                    ' This branch is taken when everything fits on one row. The spare of 35 minus
                    ' the total is split into four equal gaps.
                    If cntEE < 28 Then
                        CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Let, CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Get) - 1)
                        With _wordApp.Selection.Find
                            .Execute(FindText:=Resources2.StringTable.awr(30850), MatchWildcards:=1, Wrap:=Word.WdFindWrap.wdFindStop, ReplaceWith:=Resources2.StringTable.awr(32962), Replace:=Word.WdReplace.wdReplaceAll)
                            EASubCount = (35 - cntEE) / 4
                            ' Tab positions are width units scaled by 15/39 cm, offset by 2 units.
                            ' For example, with c1end=5 and cntEE=20, the gap is 15/4=3.75, which
                            ' rounds to 4, so the tab is at (2+5+4)×15/39 ≈ 4.23 cm.
                            _wordApp.Selection.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + EASubCount) * 15 / 39))
                            _wordApp.Selection.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + c2end + EASubCount * 2) * 15 / 39))
                            _wordApp.Selection.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + c2end + c3end + EASubCount * 3) * 15 / 39))
                            _wordApp.Selection.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + c2end + c3end + c4end + EASubCount * 4) * 15 / 39))
                        End With
                        CallByName(.Parent, Resources2.StringTable.awr(10504), CallType.Method, 0)
                    ElseIf cntFF < 28 And cntCC < 28 Then
                        ' Writes the branch number to the console; the third branch writes 3.
                        Console.WriteLine(2)
                        CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Let, CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Get) - 1)
                        With _wordApp.Selection.Find
                            .Execute(FindText:=Resources2.StringTable.awr(32970), MatchWildcards:=1, Wrap:=Word.WdFindWrap.wdFindStop, ReplaceWith:=Resources2.StringTable.awr(28388), Replace:=Word.WdReplace.wdReplaceAll)
                            EBSubCount = (35 - cntFF) / 3

                            _wordApp.Selection.Paragraphs(1).Range.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + EBSubCount) * 15 / 39))
                            _wordApp.Selection.Paragraphs(1).Range.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + c2end + EBSubCount * 2) * 15 / 39))
                        End With
                        '分第二行
                        cntDD = (35 - cntCC) / 2
                        ' The second-row tab takes the first-row column when that lies past the
                        ' fourth option's width. Otherwise it sits after c4end plus half the row's
                        ' spare. For example, with c1end=6, EBSubCount=4 and c4end=8, 10 > 8 gives
                        ' a tab at 12×15/39 ≈ 4.62 cm.
                        If (c1end + EBSubCount) > c4end Then
                            _wordApp.Selection.Paragraphs(2).Range.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + EBSubCount) * 15 / 39))
                        Else
                            _wordApp.Selection.Paragraphs(2).Range.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c4end + cntDD) * 15 / 39))
                        End If
                    ElseIf cntBB < 28 And cntAA < 28 Then
                        Console.WriteLine(3)
                        CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Let, CallByName(.Parent, Resources2.StringTable.awr(25414), CallType.Get) - 1)
                        With _wordApp.Selection.Find
                            .Execute(FindText:=Resources2.StringTable.awr(32994), MatchWildcards:=1, Wrap:=Word.WdFindWrap.wdFindStop, ReplaceWith:=Resources2.StringTable.awr(28388), Replace:=Word.WdReplace.wdReplaceAll)
                            ECSubCount = (35 - cntBB) / 2

                            _wordApp.Selection.Paragraphs(1).Range.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + ECSubCount) * 15 / 39))
                            cntDD = (35 - cntAA) / 2
                            ' Mirrors the second-row rule above but compares against c3end, since
                            ' the third option starts the second row here.
                            If (c1end + ECSubCount) > c3end Then
                                _wordApp.Selection.Paragraphs(2).Range.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c1end + ECSubCount) * 15 / 39))
                            Else
                                _wordApp.Selection.Paragraphs(2).Range.ParagraphFormat.TabStops.Add(_wordApp.CentimetersToPoints((2 + c3end + cntDD) * 15 / 39))
                            End If
                        End With
                    End If
                    ' The inner `Execute` calls pass their own FindText and replacement, and those
                    ' persist on the Find object. These lines restore the option-letter search so
                    ' the loop's next `Execute` looks for the right pattern.
                    .Text = "[...A-D][.。、]"
                    .Replacement.Text = ""
                    CallByName(.Parent, Resources2.StringTable.awr(10504), CallType.Method, 0)
                Loop
            End With
            ' The regex object is released only after the loop ends, because every pass reuses it
            ' with new patterns.
            regex = Nothing
            MsgBox(Resources2.StringTable.awr(33016))
        End If
    End Sub
End Class
