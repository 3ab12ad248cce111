Imports Word实用工具箱
Imports Word = Microsoft.Office.Interop.Word

' The ribbon's paragraph, spacing, font, header/footer, page number, table of contents and table commands
' and its buttons for Word's built-ins, clicked through the host session on small documents, then the
' rules they rest on (WordToolkit's progress text and find check and the like).
Public Class RibbonFormattingCommandTests
    ''' <summary>
    ''' Every document starts logged out. Tests of gated commands set 登录状态 to True after opening.
    ''' </summary>
    Private Shared Function Doc(ParamArray lines As String()) As Word.Document
        WordToolkit.登录状态 = False
        Return Host.OpenDocument(lines)
    End Function

    Private Shared Function Sel(ByVal d As Word.Document, ByVal s As Integer, ByVal e As Integer) As Word.Document
        d.Range(s, e).Select()
        Return d
    End Function

    ''' <summary>Types text into the first text box of an InputBox and accepts it.</summary>
    Private Shared Function Typed(ByVal text As String) As Action(Of Form)
        ' Collects every TextBox in the form's control tree, depth first, and fills the first one.
        ' boxes(0) throws if the form has none.
        Return Sub(f)
                   Dim boxes As New List(Of TextBox)
                   ' Declared as Nothing first so the lambda can call itself through the variable.
                   Dim walk As Action(Of Control) = Nothing
                   walk = Sub(c)
                              If TypeOf c Is TextBox Then boxes.Add(CType(c, TextBox))
                              For Each k As Control In c.Controls
                                  walk(k)
                              Next
                          End Sub
                   walk(f)
                   boxes(0).Text = text
               End Sub
    End Function

    Private Shared Function Header(ByVal d As Word.Document, ByVal n As Integer) As Word.HeaderFooter
        ' Primary header of section n, where n counts from 1.
        Return d.Sections(n).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary)
    End Function

    Private Shared Function Footer(ByVal d As Word.Document, ByVal n As Integer) As Word.HeaderFooter
        Return d.Sections(n).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary)
    End Function

    ''' <summary>Two sections, the selection in the second.</summary>
    Private Shared Function TwoSections() As Word.Document
        Dim d = Doc("one", "two")
        ' "one" and its mark take 0 to 3, so 4 is the start of "two". The break puts "two" in
        ' section 2, whose header and footer start linked to section 1's.
        d.Range(4, 4).InsertBreak(Word.WdBreakType.wdSectionBreakNextPage)
        Header(d, 1).Range.Text = "H1"
        Footer(d, 1).Range.Text = "F1"
        ' The break character sits at 4, so 6 lies inside "two", in section 2.
        Return Sel(d, 6, 6)
    End Function

    ' ---- Group5: paragraphs and spacing ----

    <Fact>
    Public Sub FirstLineIndentOfSelectedParagraphs()
        ' "a", mark, "b", mark take 0 to 3, so the selection reaches paragraphs 1 and 2 but not 3.
        Dim d = Sel(Doc("a", "b", "c"), 0, 3)
        Click("选定段落首行缩进")
        Assert.Equal(2.0!, d.Paragraphs(1).Format.CharacterUnitFirstLineIndent)
        Assert.Equal(2.0!, d.Paragraphs(2).Format.CharacterUnitFirstLineIndent)
        Assert.Equal(0.0!, d.Paragraphs(3).Format.CharacterUnitFirstLineIndent)
    End Sub

    <Fact>
    Public Sub ParagraphSpacingUpThenDown()
        Dim d = Sel(Doc("a", "b"), 0, 0)
        Click("段落间距增加")
        Click("段落间距增加")
        ' Two increases of 0.1 line each. The 3-place precision absorbs Single rounding.
        Assert.Equal(0.2!, d.Paragraphs(1).Format.LineUnitBefore, 3)
        Click("段落间距减小")
        ' One decrease from 0.2 leaves 0.1, so the commands change space before and after
        ' together.
        Assert.Equal(0.1!, d.Paragraphs(1).Format.LineUnitAfter, 3)
        Assert.Equal(Word.WdLineSpacing.wdLineSpaceMultiple, d.Paragraphs(1).Format.LineSpacingRule)
        ' Only the caret's paragraph is changed.
        Assert.Equal(0.0!, d.Paragraphs(2).Format.LineUnitBefore)
    End Sub

    <Fact>
    Public Sub CharacterSpacingTypedUpAndDown()
        Dim d = Sel(Doc("abc"), 0, 2)
        ' Button6 asks for a value; "3" sets the spacing of the selected "ab" to 3.
        Click("Button6", Typed("3"))
        Assert.Equal(3.0!, d.Range(0, 2).Font.Spacing)
        Click("Button1")
        ' Button1 adds 0.1 and Button3 takes 0.1 off, so 3 + 0.1 − 0.2 = 2.9.
        Assert.Equal(3.1!, d.Range(0, 2).Font.Spacing, 3)
        Click("Button3")
        Click("Button3")
        Assert.Equal(2.9!, d.Range(0, 2).Font.Spacing, 3)
        ' The unselected "c" keeps its spacing.
        Assert.Equal(0.0!, d.Range(2, 3).Font.Spacing)
        ' Cancel (an empty reply) changes nothing.
        Click("Button6", Typed(""))
        ' A reply that is not a number also changes nothing.
        Click("Button6", Typed("abc"))
        Assert.Equal(2.9!, d.Range(0, 2).Font.Spacing, 3)
    End Sub

    <Fact>
    Public Sub TextPositionUpAndDown()
        Dim d = Sel(Doc("abc"), 1, 2)
        Click("字体提升")
        Click("字体提升")
        Click("字体下降")
        ' Two steps up and one down leave position 1 on "b" alone.
        Assert.Equal(1, d.Range(1, 2).Font.Position)
        Assert.Equal(0, d.Range(0, 1).Font.Position)
    End Sub

    <Fact>
    Public Sub ExactLineSpacingTyped()
        Dim d = Sel(Doc("a", "b"), 0, 0)
        Click("自定义间距", Typed("20"))
        Assert.Equal(20.0!, d.Paragraphs(1).Format.LineSpacing)
        Assert.Equal(Word.WdLineSpacing.wdLineSpaceExactly, d.Paragraphs(1).Format.LineSpacingRule)
        ' Neither 0 nor an empty reply replaces the 20 set before.
        Click("自定义间距", Typed("0"))
        Click("自定义间距", Typed(""))
        Assert.Equal(20.0!, d.Paragraphs(1).Format.LineSpacing)
    End Sub

    <Fact>
    Public Sub LineSpacingStepTakesFirstParagraphWhenMixed_AndRowHeightInTables()
        Dim d = Doc("a", "b", "|x|y|")
        d.Paragraphs(1).Format.LineSpacing = 18
        ' 0 to 4 covers both text paragraphs. With mixed spacing the step starts from the first
        ' paragraph's 18, so both become 19.
        Sel(d, 0, 4)
        Click("Button8")
        Assert.Equal(19.0!, d.Paragraphs(1).Format.LineSpacing)
        Assert.Equal(19.0!, d.Paragraphs(2).Format.LineSpacing)
        d.Tables(1).Rows.Height = 20
        Sel(d, 4, 4)
        ' With the caret in the table the command raises the row height instead: 20 → 22, made
        ' exact.
        Click("Button8")
        Assert.Equal(22.0!, d.Tables(1).Rows.Height)
        Assert.Equal(Word.WdRowHeightRule.wdRowHeightExactly, d.Tables(1).Rows.HeightRule)
    End Sub

    <Fact>
    Public Sub AutoNumbersToTextKeepsOneOfRepeatedPairs()
        ' 0 to 5 covers "an" and "n". Afterwards only "an" and "b" remain.
        Dim d = Sel(Doc("an", "n", "b"), 0, 5)
        Click("自动编号替换为手动编号")
        Assert.Equal("an" & vbCr & "b" & vbCr, d.Content.Text)
    End Sub

    <Fact>
    Public Sub LineBreaksBecomeParagraphMarks()
        ' ChrW(11) is Word's manual line break inside a paragraph.
        Dim d = Doc("a" & ChrW(11) & "b")
        Click("换行符转为段落标记")
        Assert.Equal(2, d.Paragraphs.Count)
        Assert.Equal("a" & vbCr & "b" & vbCr, d.Content.Text)
    End Sub

    <Fact>
    Public Sub WesternWrapOffForWholeDocument()
        Dim d = Doc("a", "b")
        Click("西文换行")
        Assert.Equal(0, d.Content.ParagraphFormat.WordWrap)
    End Sub

    <Fact>
    Public Sub ClearFormattingOfSelection()
        Dim d = Doc("abc")
        d.Content.Font.Bold = 1
        Sel(d, 0, 2)
        Click("清除格式")
        Assert.Equal(0, d.Range(0, 2).Font.Bold)
        ' Only the selected "ab" loses its bold; "c" keeps it.
        Assert.Equal(1, d.Range(2, 3).Font.Bold)
    End Sub

    <Fact>
    Public Sub UpperCaseNumberFieldBeforeEachSelectedParagraph()
        Dim d = Doc("a", "b")
        WordToolkit.登录状态 = True
        Sel(d, 0, 4)
        Click("选定段落增加大写编号")
        Dim fields = d.Fields.Cast(Of Word.Field)().ToList()
        Assert.Equal(2, fields.Count)
        ' One EQ field per selected paragraph, with the code shown.
        Assert.All(fields, Sub(f) Assert.Contains(" EQ \er}", f.Code.Text))
        ' ChrW(19) is Word's field-begin character, so each paragraph now starts with its field.
        Assert.All(d.Paragraphs.Cast(Of Word.Paragraph)(), Sub(p) Assert.StartsWith(ChrW(19), p.Range.Text))
        ' Splitting on "、" gives one more part than there are marks, so the count is one mark per
        ' paragraph.
        Assert.Equal(2, d.Content.Text.Split("、"c).Length - 1)
    End Sub

    <Fact>
    Public Sub HalfWidthOfSelection()
        ' 0 to 4 covers Ａ, Ｂ, １ and the ideographic space. Ｃ, outside the selection, stays
        ' full-width.
        Dim d = Sel(Doc("ＡＢ１　Ｃ"), 0, 4)
        Click("全角转为半角")
        Assert.Equal("AB1 Ｃ" & vbCr, d.Content.Text)
    End Sub

    <Fact>
    Public Sub FontNameAndSizeBoxes_AndSelectionChangeFillsThem()
        Dim d = Sel(Doc("abc"), 0, 2)
        Click("fontsco=黑体")
        Click("ComboBox2=小四")
        Assert.Equal("黑体", d.Range(0, 2).Font.Name)
        ' 小四 in the size box gives 12 pt.
        Assert.Equal(12.0!, d.Range(0, 2).Font.Size)
        ' A font name entered in the size box still sets the font name.
        Click("ComboBox2=楷体")
        Assert.Equal("楷体", d.Range(0, 2).Font.Name)
        Dim ribbon = AddInHost.AddInContext.RibbonWrapper.Ribbon1
        Sel(d, 2, 3)
        ' Moving the selection to the untouched "c" refills the font box from that text.
        Assert.Equal("Times New Roman", ribbon.fontsco.Text)
        Sel(d, 0, 1)
        Assert.Equal("楷体", ribbon.fontsco.Text)
        ' Back on "a", both boxes show its font and its size in points.
        Assert.Equal("12", ribbon.ComboBox2.Text)
    End Sub

    ' ---- Group4: headers, footers, page numbers, breaks, TOC ----

    <Fact>
    Public Sub SectionAndPageBreaks()
        ' The caret sits between "a" and "b", so section 1 ends with "a" and the break character.
        Dim d = Sel(Doc("ab"), 1, 1)
        Click("分节符")
        Assert.Equal(2, d.Sections.Count)
        Assert.Equal("a" & ChrW(12), d.Sections(1).Range.Text)
        Click("分页符")
        Assert.Equal(2, d.Sections.Count)
        ' The page break adds a second ChrW(12) after the section break without adding a section.
        Assert.Equal("a" & ChrW(12) & ChrW(12) & "b" & vbCr, d.Content.Text)
    End Sub

    <Fact>
    Public Sub HeaderTextSetForSelectionsSection()
        Dim d = Sel(Doc("a"), 0, 0)
        Click("页眉设置", Typed("标题"))
        Assert.Equal("标题" & vbCr, Header(d, 1).Range.Text)
        ' The typed header text is set at 9 pt.
        Assert.Equal(9.0!, Header(d, 1).Range.Font.Size)
    End Sub

    <Fact>
    Public Sub HeaderViewShown()
        Dim d = Doc("a")
        Click("页眉视图")
        Assert.Equal(Word.WdSeekView.wdSeekCurrentPageHeader, d.ActiveWindow.ActivePane.View.SeekView)
        ' 9 is the number of wdSeekCurrentPageHeader, as the host's description prints it.
        Assert.Contains("window: SeekView=9", d.Describe())
    End Sub

    <Fact>
    Public Sub UnlinkHeaderAndFooter_KeepsWhatShowedAndTakesEmptyHeadersBorders()
        Dim d = TwoSections()
        ' Logged out, the command leaves the link in place.
        Click("断开页眉页码联系")
        Assert.True(Header(d, 2).LinkToPrevious)
        WordToolkit.登录状态 = True
        Click("断开页眉页码联系")
        Assert.False(Header(d, 2).LinkToPrevious)
        Assert.False(Footer(d, 2).LinkToPrevious)
        Header(d, 2).Range.Text = "H2"
        ' Section 2 now has its own header, so editing it leaves H1 in section 1.
        Assert.Equal("H1" & vbCr, Header(d, 1).Range.Text)
        ' The unlinked footer keeps a copy of what it showed while linked.
        Assert.Equal("F1" & vbCr, Footer(d, 2).Range.Text)
        ' A blank header shown by the section loses its line.
        d = TwoSections()
        Header(d, 1).Range.Text = ""
        ' A blank section 1 header that still has a bottom line, shown in section 2 through the
        ' link.
        Header(d, 1).Range.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        WordToolkit.登录状态 = True
        Click("断开页眉页码联系")
        ' After unlinking, section 2's blank header loses the line while section 1 keeps it.
        Assert.Equal(Word.WdLineStyle.wdLineStyleNone, Header(d, 2).Range.Borders(Word.WdBorderType.wdBorderBottom).LineStyle)
        Assert.Equal(Word.WdLineStyle.wdLineStyleSingle, Header(d, 1).Range.Borders(Word.WdBorderType.wdBorderBottom).LineStyle)
    End Sub

    <Fact>
    Public Sub UnlinkHeaderOnly_ThenFooterOnly()
        Dim d = TwoSections()
        WordToolkit.登录状态 = True
        ' Only the header is unlinked; the footer link waits for the next command.
        Click("断开页眉联系")
        Assert.False(Header(d, 2).LinkToPrevious)
        Assert.True(Footer(d, 2).LinkToPrevious)
        Click("断开页码联系")
        Assert.False(Footer(d, 2).LinkToPrevious)
    End Sub

    <Fact>
    Public Sub LinkHeaderAndFooterToPrevious()
        Dim d = TwoSections()
        Header(d, 2).LinkToPrevious = False
        Footer(d, 2).LinkToPrevious = False
        Header(d, 2).Range.Text = "H2"
        Click("页眉链接到前一节")
        ' Relinking drops H2, and section 2 shows section 1's header again.
        Assert.Equal("H1" & vbCr, Header(d, 2).Range.Text)
        Footer(d, 2).PageNumbers.RestartNumberingAtSection = True
        Click("页脚链接到前一节")
        Assert.True(Footer(d, 2).LinkToPrevious)
        ' Linking the footer also turns off the restart of page numbers.
        Assert.False(Footer(d, 2).PageNumbers.RestartNumberingAtSection)
    End Sub

    <Fact>
    Public Sub PageNumbersRestartAtOne()
        Dim d = TwoSections()
        Click("页码重新开始于1")
        Assert.True(Footer(d, 2).PageNumbers.RestartNumberingAtSection)
        Assert.Equal(1, Footer(d, 2).PageNumbers.StartingNumber)
        ' Only the caret's section restarts; section 1 is untouched.
        Assert.False(Footer(d, 1).PageNumbers.RestartNumberingAtSection)
    End Sub

    <Fact>
    Public Sub ArabicAndRomanPageNumbersAddOneNumberEach()
        Dim d = Sel(Doc("a"), 0, 0)
        Click("阿拉伯格式页码")
        ' Logged out, no page number is added.
        Assert.Equal(0, Footer(d, 1).PageNumbers.Count)
        WordToolkit.登录状态 = True
        Click("阿拉伯格式页码")
        Assert.Equal(1, Footer(d, 1).PageNumbers.Count)
        Assert.Equal(Word.WdPageNumberStyle.wdPageNumberStyleArabic, Footer(d, 1).PageNumbers.NumberStyle)
        Click("罗马格式页码")
        ' The Roman numbers replace the Arabic ones rather than adding a second set, and numbering
        ' restarts at 1.
        Assert.Equal(1, Footer(d, 1).PageNumbers.Count)
        Assert.Equal(Word.WdPageNumberStyle.wdPageNumberStyleUppercaseRoman, Footer(d, 1).PageNumbers.NumberStyle)
        Assert.True(Footer(d, 1).PageNumbers.RestartNumberingAtSection)
        Assert.Equal(1, Footer(d, 1).PageNumbers.StartingNumber)
    End Sub

    <Fact>
    Public Sub DeleteHeaderTextAndLine_DeleteFooter()
        Dim d = TwoSections()
        Header(d, 2).LinkToPrevious = False
        Header(d, 2).Range.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        Click("删除页眉")
        ' The header is emptied down to its paragraph mark and its bottom line removed. Section
        ' 1's header, on its own after the unlink, is untouched.
        Assert.Equal(vbCr, Header(d, 2).Range.Text)
        Assert.Equal(Word.WdLineStyle.wdLineStyleNone, Header(d, 2).Range.Borders(Word.WdBorderType.wdBorderBottom).LineStyle)
        Assert.Equal("H1" & vbCr, Header(d, 1).Range.Text)
        Click("删除页码")
        ' The caret's section is section 2, whose footer is linked, so emptying it empties section
        ' 1's footer as well.
        Assert.Equal(vbCr, Footer(d, 1).Range.Text)
    End Sub

    <Fact>
    Public Sub DeleteAllHeaders_CancelKeepsThem_YesClearsEverySection()
        Dim d = TwoSections()
        Header(d, 2).LinkToPrevious = False
        Header(d, 2).Range.Text = "H2"
        WordToolkit.登录状态 = True
        ' Cancelling the confirmation keeps every header.
        Click("删除页眉页脚", Sub(f) f.DialogResult = DialogResult.Cancel)
        Assert.Equal("H2" & vbCr, Header(d, 2).Range.Text)
        Dim shown = Click("删除页眉页脚", Sub(f) f.DialogResult = DialogResult.Yes)
        ' Yes is the only message shown, and both sections' headers are emptied.
        Assert.Single(shown)
        Assert.Equal(vbCr, Header(d, 1).Range.Text)
        Assert.Equal(vbCr, Header(d, 2).Range.Text)
    End Sub

    <Fact>
    Public Sub TocInsertedAtTheCaret_CancelInsertsNone()
        Dim d = Sel(Doc("a"), 0, 0)
        WordToolkit.登录状态 = True
        ' An empty reply inserts no field.
        Click("当前位置插入目录", Typed(""))
        Assert.Equal(0, d.Fields.Count)
        Click("当前位置插入目录", Typed("2"))
        ' The field code ends with the typed level followed by a string from the resource table.
        Assert.EndsWith("2" & Resources2.StringTable.awr(31398), d.Fields(1).Code.Text)
    End Sub

    <Fact>
    Public Sub FindTocPutsCaretAtItsCode()
        Dim d = Doc("a", "b")
        ' The field starts at 2, so its code begins at 3, where the command puts the caret.
        d.Fields.Add(d.Range(2, 2), , "TOC \o ""1-3""")
        d.Range(0, 0).Select()
        Click("快速定位目录位置")
        Assert.Equal(3, d.Application.Selection.Start)
        Assert.Equal(3, d.Application.Selection.End)
    End Sub

    <Fact>
    Public Sub TocLevelOneEntriesBold()
        Dim d = Doc("", "正文目标")
        Dim toc = d.Fields.Add(d.Range(0, 0), , "TOC \o")
        ' Three TOC lines: two level-1 entries, one with 目 and one without, around one level-2
        ' entry.
        toc.Result.Text = "第一章目录" & vbTab & "1" & vbCr & "1.1 节" & vbTab & "2" & vbCr & "第二章" & vbTab & "3" & vbCr
        d.Paragraphs(1).Format.Style = "目录 1"
        d.Paragraphs(2).Format.Style = "目录 2"
        d.Paragraphs(3).Format.Style = "目录 1"
        ' Everything is bold before the run, so any text left bold afterwards shows what the
        ' command kept.
        d.Range(0, d.Paragraphs(3).Range.End).Font.Bold = 1
        d.Range(0, 0).Select()
        Dim shown = Click("一级目录加粗")
        Assert.Contains(shown, Function(s) s.Contains("一级目录加粗完毕"))
        ' A level-1 entry is bold up to the first 目 or 录; the rest of the TOC is not.
        Dim at As Integer = d.Content.Text.IndexOf("目")
        Assert.Equal(1, d.Range(at - 3, at).Font.Bold)
        Assert.Equal(0, d.Range(at, d.Paragraphs(1).Range.End).Font.Bold)
        Assert.Equal(0, d.Paragraphs(2).Range.Font.Bold)
        ' A level-1 entry without either character is bold to its paragraph's end, and no further.
        Assert.Equal(1, d.Range(d.Paragraphs(3).Range.Start, d.Paragraphs(3).Range.End - 1).Font.Bold)
        ' Paragraph 5 is the body text after the TOC and stays plain, although it contains 目.
        Assert.Equal(0, d.Paragraphs(5).Range.Font.Bold)
    End Sub

    <Fact>
    Public Sub ReferenceListFormat()
        Dim d = Doc("[1] A", "[2] B", "end")
        ' Run with no selection, the command is applied as the first assertion shows.
        Click("参考文献格式整理")
        Assert.Equal("Times New Roman", d.Range(0, 1).Font.NameAscii)
        Sel(d, 0, 3)
        Dim shown = Click("参考文献格式整理")
        Assert.Contains(shown, Function(s) s.Contains("参考文献格式整理完毕"))
        Assert.Equal("宋体", d.Range(0, 3).Font.NameFarEast)
        ' Character 3 lies outside the 0–3 selection and keeps the first run's face.
        Assert.Equal("SimSun", d.Range(3, 4).Font.NameFarEast)
        ' Hanging indent of two characters with 1.5-line spacing. The caret ends at 0.
        Assert.Equal(-2.0!, d.Paragraphs(1).Format.CharacterUnitFirstLineIndent)
        Assert.Equal(Word.WdLineSpacing.wdLineSpace1pt5, d.Paragraphs(1).Format.LineSpacingRule)
        Assert.Equal(0, d.Application.Selection.Start)
    End Sub

    <Fact>
    Public Sub SuperscriptFieldAtCaret_RunsWithHiddenToken()
        Dim d = Sel(Doc("ab"), 1, 1)
        Click("当前位置插入上标")
        ' The field is inserted at the caret between "a" and "b".
        Assert.Equal("eq \s()", d.Fields(1).Code.Text)
        Assert.Contains("@", d.Content.Text)
        ' The three characters from just before the code start are superscript.
        Assert.Equal(1, d.Range(d.Fields(1).Code.Start - 1, d.Fields(1).Code.Start + 2).Font.Superscript)
    End Sub

    ' ---- Group9: tables ----

    <Fact>
    Public Sub ThreeLineTableForSelectedTable()
        Dim d = Doc("t", "|h1|h2|", "|a|b|", "|c|d|")
        d.Tables(1).Borders(Word.WdBorderType.wdBorderVertical).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        ' "t" and its mark take 0 and 1, so 3 lies inside the table.
        Sel(d, 3, 3)
        Click("三线表")
        ' Logged out, the table keeps its vertical lines.
        Assert.Equal(Word.WdLineStyle.wdLineStyleSingle, d.Tables(1).Borders(Word.WdBorderType.wdBorderVertical).LineStyle)
        WordToolkit.登录状态 = True
        Click("三线表")
        Dim t = d.Tables(1)
        Assert.Equal(Word.WdLineStyle.wdLineStyleNone, t.Borders(Word.WdBorderType.wdBorderVertical).LineStyle)
        ' Top and bottom rules are 1.5 pt and the header row's rule 0.75 pt, with 10.5 pt text and
        ' rows at least as high as set.
        Assert.Equal(Word.WdLineWidth.wdLineWidth150pt, t.Borders(Word.WdBorderType.wdBorderTop).LineWidth)
        Assert.Equal(Word.WdLineWidth.wdLineWidth150pt, t.Borders(Word.WdBorderType.wdBorderBottom).LineWidth)
        Assert.Equal(Word.WdLineStyle.wdLineStyleSingle, t.Rows(1).Borders(Word.WdBorderType.wdBorderBottom).LineStyle)
        Assert.Equal(Word.WdLineWidth.wdLineWidth075pt, t.Rows(1).Borders(Word.WdBorderType.wdBorderBottom).LineWidth)
        Assert.Equal(10.5!, t.Range.Font.Size)
        Assert.Equal(Word.WdRowHeightRule.wdRowHeightAtLeast, t.Rows.HeightRule)
    End Sub

    <Fact>
    Public Sub ThreeLineTablesFromSelectionToEnd()
        Dim d = Doc("|a|b|", "x", "|c|d|")
        WordToolkit.登录状态 = True
        ' 5 is the "x" line after the first table, so only tables from there on are styled.
        Sel(d, 5, 5)
        Dim shown = Click("全文三线表")
        Assert.Single(shown)
        Assert.Equal(Word.WdLineStyle.wdLineStyleNone, d.Tables(1).Borders(Word.WdBorderType.wdBorderTop).LineStyle)
        Assert.Equal(Word.WdLineStyle.wdLineStyleSingle, d.Tables(2).Borders(Word.WdBorderType.wdBorderTop).LineStyle)
        ' The caret is put back where it was. The saved file shows the document was saved.
        Assert.Equal(5, d.Application.Selection.Start)
        Assert.Contains("|c|d|", File.ReadAllText(d.FullName))
    End Sub

    <Fact>
    Public Sub WholeDocumentShadingCleared()
        Dim d = Doc("ab")
        d.Range(0, 1).Font.Shading.BackgroundPatternColor = Word.WdColor.wdColorRed
        d.Range(0, 1).HighlightColorIndex = Word.WdColorIndex.wdYellow
        Click("全文字体去除底色")
        ' Shading is reset to white over black and highlight to automatic across the whole
        ' document.
        Assert.Equal(Word.WdColor.wdColorWhite, d.Content.Font.Shading.BackgroundPatternColor)
        Assert.Equal(Word.WdColor.wdColorBlack, d.Content.Font.Shading.ForegroundPatternColor)
        Assert.Equal(Word.WdColorIndex.wdAuto, d.Content.HighlightColorIndex)
    End Sub

    ' ---- built-ins, messages, hidden strings ----

    <Fact>
    Public Sub BuiltInButtonsCallWordsCommands()
        Dim cases = {
            ("清除选定格式", "ClearFormatting"), ("页面边框底纹", "BorderShadingDialog"), ("插入图片", "PictureInsertFromFile"),
            ("屏幕截图", "ScreenClipping"), ("绘制表格", "TableDrawTable"), ("样式管理器", "FormattingMarkManager"),
            ("插入表格", "TableInsertTableMenu"), ("插入图表", "ChartInsert"), ("插入批注", "ReviewInsertCommentMenu"),
            ("插入书签", "BookmarkInsertDialog"), ("其他符号", "SymbolInsertMoreSymbols"), ("插入对象", "ObjectInsert"),
            ("插入word文档", "TextInsertAttachObjTextWord"), ("插入编号", "ListNumbers"), ("自定义水印", "WatermarkInsert"),
            ("目录设置", "IndexCompile"), ("引文目录", "TableOfAuthoritiesLongCitation"), ("表目录", "TableInsertTableOfFigures"),
            ("插入索引", "IndexMark"), ("插入交叉引用", "InsertCrossReferenceMenu"), ("Xml映射窗格", "XmlInsertText"),
            ("VBE编辑器", "VisualBasic"), ("Word加载项", "WordInstallationDialog"), ("COM加载项", "AddInsDialog"),
            ("分栏设置", "PageSetupColumnsMore"), ("插入域", "FieldInsert"), ("去除段落首尾空格", "FindControl:122, FindControl:123")}
        Doc("a")
        Dim record = Host.Session.Application.BuiltInCommands
        ' Clearing the record before each click keeps the commands of one button from mixing with
        ' another's.
        For Each c In cases
            record.Clear()
            Click(c.Item1)
            ' Commands run by one click are joined with ", ", as the last case shows with two
            ' FindControl calls.
            Assert.Equal(c.Item2, String.Join(", ", record))
        Next
    End Sub

    <Fact>
    Public Sub UserGuideLauncherTriesHiddenPathsThenSays()
        Doc("a")
        ' The launcher's single message differs between the logged-out and logged-in states, by
        ' the markers given.
        Assert.Contains("#5638", Click("Group3").Single())
        WordToolkit.登录状态 = True
        Assert.Contains("#24484", Click("Group3").Single())
    End Sub

    <Fact>
    Public Sub MicrogramSpacing_RunsWithHiddenTokensAndKeepsText()
        Dim d = Doc("5 ug", "ＡＢ")
        d.Range(0, 1).Font.Bold = 1
        WordToolkit.登录状态 = True
        Dim shown = Click("微克处理加空格")
        ' Two messages, while the text and the bold of "5" are unchanged.
        Assert.Equal(2, shown.Count)
        Assert.Equal("5 ug" & vbCr & "ＡＢ" & vbCr, d.Content.Text)
        Assert.Equal(1, d.Range(0, 1).Font.Bold)
    End Sub

    ' ---- rules the jobs rest on ----

    <Fact>
    Public Sub ProgressTextOfToolkitMatchesTheProgressWindows()
        Dim form As New programBarShow()
        Dim tk As New WordToolkit()
        Dim app = Host.Session.Application
        ' Step 1 of 4 is 25%. The label carries the text, and the window title adds a prefix.
        tk.进度条(form, "job", 4, 1, 0, 1, 1)
        Assert.Equal("25%  job", form.Label1.Text)
        Assert.Equal("进度:  25%  job", form.Text)
        ' The form's own method shows only what follows the last backslash: step 2 of 4 gives "50%
        ' job".
        form.进度条("a\job", 4, 2, 0, 1, 1)
        Assert.Equal("50%  job", form.Label1.Text)
        ' The window stays up until the last step of the last stage.
        Assert.True(form.Visible)
        ' At 99% the text lies over the bar and is seen there (read back from the screen).
        tk.进度条(form, "job", 100, 99, 0, 1, 1)
        ' Lets the form paint before the screen is read.
        Application.DoEvents()
        Using b As New Drawing.Bitmap(form.lblProgress.Width, form.lblProgress.Height)
            Using g = Drawing.Graphics.FromImage(b)
                g.CopyFromScreen(form.lblProgress.PointToScreen(Drawing.Point.Empty), Drawing.Point.Empty, b.Size)
            End Using
            ' Some pixel on the middle row is darker than 0.3 brightness, so the text is visible
            ' over the bar.
            Assert.Contains(Enumerable.Range(0, b.Width), Function(x) b.GetPixel(x, b.Height \ 2).GetBrightness() < 0.3)
        End Using
        form.Close()
    End Sub

    <Fact>
    Public Sub ToolkitFindCheckRunsAgainOnTheSameToolkit()
        Host.OpenDocument("a")
        Dim tk As New WordToolkit()
        Dialogs.Run(Sub() tk.查找替换())
        ' The second check on the same toolkit still reports the match.
        Assert.Contains(Dialogs.Run(Sub() tk.查找替换()), Function(s) s.Contains("gyZZZ发现啦"))
    End Sub

    <Fact>
    Public Sub DiskIdIsNothingWhereItsRegistryKeyIsAbsent()
        ' With the registry key absent the method returns Nothing rather than throwing.
        Assert.Null(New Hardware().硬盘id注册表())
    End Sub

    <Fact>
    Public Sub CopyFormCopiesItsBoxAndNothingWhenEmpty()
        Dim f As New Mytest()
        f.Show()
        ' Clicking with the box empty copies nothing and must not throw. The clipboard then holds
        ' only the later "copied".
        f.Button1.PerformClick()
        f.TextBox1.Text = "copied"
        f.Button1.PerformClick()
        f.Close()
        Assert.Equal("copied", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub HeaderLinkFollowsSectionsAndTablesSurviveSaving()
        Dim d = TwoSections()
        Header(d, 2).Range.Text = "shared"
        ' While linked, section 2's header is section 1's, so editing one changes both.
        Assert.Equal("shared" & vbCr, Header(d, 1).Range.Text)
        d.Range(0, 0).InsertBreak(Word.WdBreakType.wdSectionBreakContinuous)
        Assert.Equal(3, d.Sections.Count)
        ' A continuous break at 0 makes 3 sections, and the old second section is still linked.
        Assert.True(Header(d, 2).LinkToPrevious)
        Dim t = Doc("|a||", "b")
        ' The empty cell after a in "|a||" still counts as a column.
        Assert.Equal(2, t.Tables(1).Columns.Count)
        t.Save()
        ' The saved file holds the document in the same line form it was opened from, with LF
        ' endings.
        Assert.Equal("|a||" & vbLf & "b" & vbLf, File.ReadAllText(t.FullName))
    End Sub
End Class
