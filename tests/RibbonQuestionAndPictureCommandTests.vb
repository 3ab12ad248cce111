Imports Word = Microsoft.Office.Interop.Word
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

' The ribbon's question (and question-to-PowerPoint), chart, picture and table-wrap commands, each
' through its ribbon click in the host session.
Public Class RibbonQuestionAndPictureCommandTests
    ''' <summary>
    ''' Trims every trailing paragraph mark before splitting on vbCr, so the result has no empty
    ''' last element: "a" &amp; vbCr &amp; "b" &amp; vbCr gives {"a", "b"}, and blank paragraphs at
    ''' the end are dropped as well.
    ''' </summary>
    Private Shared Function Paras(ByVal doc As Word.Document) As String()
        Return doc.Content.Text.TrimEnd(vbCr).Split(vbCr)
    End Function

    ''' <summary>
    ''' Saves a blank w×h PNG in a fresh folder and returns it as a "![](path)" line, which
    ''' OpenDocument turns into one of the document's InlineShapes in the tests below.
    ''' </summary>
    Private Shared Function Picture(ByVal w As Integer, ByVal h As Integer) As String
        Dim path As String = IO.Path.Combine(NewFolder(), "p.png")
        Using b As New Drawing.Bitmap(w, h)
            b.Save(path, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return "![](" & path & ")"
    End Function

    ''' <summary>
    ''' Adds the slides at positions 1 to n with layout 1, then registers the application under the
    ''' same ProgId that the no-PowerPoint test clears by registering Nothing.
    ''' </summary>
    Private Shared Function RunningPowerPoint(ByVal slides As Integer) As PowerPoint.Application
        Dim ppt As New PowerPoint.Application()
        For i As Integer = 1 To slides
            ppt.ActivePresentation.Slides.Add(i, 1)
        Next
        RunningObjects.Register("PowerPoint.Application", ppt)
        Return ppt
    End Function

    <Fact>
    Public Sub QuestionsGoToPowerPointOneSlideEach()
        ' The presentation starts with no slides, and the command adds one slide per question, so
        ' two questions give Count 2.
        Dim ppt = RunningPowerPoint(0)
        Dim doc = OpenDocument("1.哪项正确（ ）", "A.甲", "B.乙", "2.第二题（ ）", "A.丙")
        Dim shown = Click("Word题目转PPT")
        Assert.Contains("请注意模板类型", shown.Single())
        ' On success the Word text is rewritten too: the full-width brackets become "( )" and a
        ' period is appended to each stem.
        Assert.Equal({"1.哪项正确( ).", "A.甲", "B.乙", "2.第二题( ).", "A.丙"}, Paras(doc))
        Dim s = ppt.ActivePresentation.Slides
        Assert.Equal(2, s.Count)
        ' On each slide, shape 1 holds the stem and shape 2 holds the options, joined by paragraph
        ' marks.
        Assert.Equal("1.哪项正确( ).", s(1).Shapes(1).TextFrame.TextRange.Text)
        Assert.Equal("A.甲" & vbCr & "B.乙", s(1).Shapes(2).TextFrame.TextRange.Text)
        Assert.Equal("A.丙", s(2).Shapes(2).TextFrame.TextRange.Text)
    End Sub

    <Fact>
    Public Sub QuestionsToPowerPointStopWithoutPowerPointOrWithOnlyOneSlide()
        Dim doc = OpenDocument("1.题（ ）", "A.甲")
        RunningObjects.Register("PowerPoint.Application", Nothing)
        ' TrimEnd with a character set removes any trailing space, "|", "O" or "K", not the
        ' literal " | OK" suffix.
        Assert.Equal("Word: 请打开目标PPT", Click("Word题目转PPT").Single().TrimEnd(" |OK".ToCharArray()))
        ' With a single slide the command stops with the "当前激活的PPT页面不存在" message, and neither the
        ' presentation nor the Word text changes: the full-width brackets remain.
        Dim ppt = RunningPowerPoint(1)
        Assert.Contains("当前激活的PPT页面不存在", Click("Word题目转PPT").Single())
        Assert.Equal("空白演示文稿", ppt.ActivePresentation.TemplateName)
        Assert.Equal(1, ppt.ActivePresentation.Slides.Count)
        Assert.Equal({"1.题（ ）", "A.甲"}, Paras(doc))
    End Sub

    <Fact>
    Public Sub SpacesAfterOptionsBecomeTabs()
        ' One or two full-width spaces after an option collapse to a single tab.
        Dim doc = OpenDocument("A.甲　　B.乙　C.丙")
        Click("选项后空格变制表符")
        Assert.Equal("A.甲" & vbTab & "B.乙" & vbTab & "C.丙", Paras(doc)(0))
    End Sub

    <Fact>
    Public Sub EachOptionOnItsOwnLine()
        ' The split falls before each option letter, so the 、 separator starts the new line
        ' instead of ending the previous one.
        Dim doc = OpenDocument("1.题目、A.甲、B.乙")
        Click("每个选项单独一行")
        Assert.Equal({"1.题目", "、A.甲", "、B.乙"}, Paras(doc))
    End Sub

    <Fact>
    Public Sub BTypeQuestionsGetTheSharedOptionsEach()
        ' The options that come before the numbered questions are shared, so questions 1 and 2
        ' each get a copy, while question 3 keeps only its own A.一.
        Dim doc = OpenDocument("A.甲", "B.乙", "1.第一题", "2.第二题", "3.独立题", "A.一")
        Click("B型题转A型题")
        Assert.Equal({"1.第一题", "A.甲", "B.乙", "2.第二题", "A.甲", "B.乙", "3.独立题", "A.一"}, Paras(doc))
        ' With a selection only the selected questions change.
        doc = OpenDocument("A.甲", "1.第一题", "X", "A.乙", "2.第二题")
        ' "A.甲" plus its mark takes 0–3 and "1.第一题" takes 4–8, so the selection covers the shared
        ' option and question 1 only. A.甲 moves below question 1 and question 2 is left alone.
        doc.Range(0, 9).Select()
        Click("B型题转A型题")
        Assert.Equal({"1.第一题", "A.甲", "X", "A.乙", "2.第二题"}, Paras(doc))
    End Sub

    <Fact>
    Public Sub AnswerSequenceAtTheCursor()
        Dim doc = OpenDocument("1.题目")
        ' "1.题目" is four characters long, so the cursor sits at the end of the paragraph, and the
        ' inserted "、A." is followed by a new empty paragraph.
        doc.Range(4, 4).Select()
        Assert.Contains("自定义答案序列添加成功", Click("自定义答案序列").Single())
        Assert.Equal("1.题目、A." & vbCr & vbCr, doc.Content.Text)
    End Sub

    <Fact>
    Public Sub AnswerSequenceOverSelectedOptionsBecomesSeqFields()
        Dim doc = OpenDocument("1.题目", "A.甲", "B.乙", "C.丙")
        ' Each option letter becomes a SEQ 答案 field in alphabetic format, and only the first one
        ' restarts the count at 1, so the three fields read A, B, C.
        doc.Content.Select()
        Click("自定义答案序列")
        Assert.Equal({"SEQ 答案 \* ALPHABETIC \r 1", "SEQ 答案 \* ALPHABETIC", "SEQ 答案 \* ALPHABETIC"}, doc.Fields.Cast(Of Word.Field)().Select(Function(f) f.Code.Text).ToArray())
        ' Fields and numbering to plain text (全文去除域和超链接): the letters come back as the fields' results.
        Click("全文去除域和超链接")
        Assert.Equal(0, doc.Fields.Count)
        Assert.Equal({"1.题目", "A.甲", "B.乙", "C.丙"}, Paras(doc))
    End Sub

    <Fact>
    Public Sub AnswersAfterQuestionsLeaveADocumentWithoutMarkedAnswersAlone()
        ' There is no marked answer after the stem, so the command must leave both paragraphs as
        ' they are.
        Dim doc = OpenDocument("题目『甲』", "【答案】")
        Click("题目后面答案自动还原到题干后")
        Assert.Equal({"题目『甲』", "【答案】"}, Paras(doc))
    End Sub

    <Fact>
    Public Sub DuplicateOptionsReportTheQuestionNumbers()
        Dim doc = OpenDocument("1 第一题", "A.甲", "B.甲")
        ' A.甲 and B.甲 repeat, so the report starts with question number 1, and the check also sets
        ' the ASCII font of the whole content.
        Assert.StartsWith("Word: 1", Click("重复选项检查").Single())
        Assert.Equal("Times New Roman", doc.Content.Font.NameAscii)
    End Sub

    <Fact>
    Public Sub ScreenUpdatingBackOn()
        OpenDocument("x")
        ' Screen updating is switched off first so the assertion shows that the unlock command
        ' turns it back on.
        Session.Application.ScreenUpdating = False
        Click("文档解锁")
        Assert.True(Session.Application.ScreenUpdating)
    End Sub

    <Fact>
    Public Sub ChartAxesBlackAndBoldInSelectionOrEverywhere()
        Dim doc = OpenDocument("![chart](1,2)", "![chart](3)")
        ' Range(0, 1) covers only the first chart, so the second one must keep its 0.75-point axis
        ' until the whole-document command runs.
        doc.Range(0, 1).Select()
        Assert.Contains("图表坐标轴加粗完成", Click("选区坐标轴黑粗").Single())
        Dim first = doc.InlineShapes(1).Chart, second = doc.InlineShapes(2).Chart
        ' The selection command makes axis 2 1.5 points wide with a minimum of 0, removes axis 1's
        ' major gridlines, sets the marker colour to 0 and gives point 2 dash style 1.
        Assert.Equal(1.5!, first.Axes(2).Format.Line.Weight)
        Assert.Equal(0, first.Axes(2).MinimumScale)
        Assert.False(first.Axes(1).HasMajorGridlines)
        Assert.Equal(0, first.SeriesCollection(1).MarkerForegroundColor)
        Assert.Equal(1, first.SeriesCollection(1).Points(2).Format.Line.DashStyle)
        Assert.Equal(0.75!, second.Axes(1).Format.Line.Weight)
        Click("全文图表坐标轴黑粗")
        Assert.Equal(1.5!, second.Axes(1).Format.Line.Weight)
        Assert.Equal("Times New Roman", second.Axes(1).TickLabels.Font.Name)
    End Sub

    <Fact>
    Public Sub WidePicturesNarrowedToTheTextWidth()
        Dim doc = OpenDocument(Picture(800, 400), Picture(200, 100))
        Click("全文图片自动调整宽度")
        ' The 800-pixel picture is wider than the text, so it is narrowed to 425.25 points with
        ' its 2:1 ratio kept (212.625). At 0.75 points per pixel, the 200×100 picture is 150×75
        ' points and stays that size.
        Assert.Equal({425.25!, 212.625!}, {doc.InlineShapes(1).Width, doc.InlineShapes(1).Height})
        Assert.Equal({150.0!, 75.0!}, {doc.InlineShapes(2).Width, doc.InlineShapes(2).Height})
    End Sub

    <Fact>
    Public Sub IdPhotosFillAnA4Page()
        Dim doc = OpenDocument(Picture(200, 100), Picture(100, 400))
        Click("证件图片调整大小A4")
        ' The landscape photo is fitted to the 425.25-point width, and the portrait photo is
        ' fitted to a height of about 697.9, with its width a quarter of that, 174.5.
        Assert.Equal(425.25!, doc.InlineShapes(1).Width)
        Assert.Equal(212.625!, doc.InlineShapes(1).Height)
        Assert.Equal(697.9, doc.InlineShapes(2).Height, 1)
        Assert.Equal(174.5, doc.InlineShapes(2).Width, 1)
    End Sub

    <Fact>
    Public Sub PicturesWrapAndBackInline()
        Dim doc = OpenDocument("前", Picture(40, 20), "后")
        doc.Content.Select()
        Click("嵌入图片转环绕")
        Assert.Equal(0, doc.InlineShapes.Count)
        Dim s = doc.Shapes(1)
        ' After wrapping, the picture has wrap type 1 with overlap allowed and side 0, and it no
        ' longer appears among the InlineShapes.
        Assert.Equal({1, 1, 0}, {s.WrapFormat.Type, s.WrapFormat.AllowOverlap, s.WrapFormat.Side})
        ' "前" and its paragraph mark take positions 0–1, so Range(2, 3) selects the floating
        ' picture's anchor. The picture returns at position 2, 30 points wide (40 pixels).
        doc.Range(2, 3).Select()
        Click("浮动图像转嵌入")
        Assert.Equal(0, doc.Shapes.Count)
        Assert.Equal(30.0!, doc.InlineShapes(1).Width)
        Assert.Equal(2, doc.InlineShapes(1).Range.Start)
    End Sub

    <Fact>
    Public Sub TablesWrapAndBackInline()
        Dim doc = OpenDocument("|a|b|", "|c|d|")
        Click("嵌入表格转环绕")
        ' Word reports the table's wrap state as -1 for True and 0 for False.
        Assert.Equal(-1, doc.Tables(1).Rows.WrapAroundText)
        Click("环绕表格转嵌入")
        Assert.Equal(0, doc.Tables(1).Rows.WrapAroundText)
    End Sub

    <Fact>
    Public Sub TrailingSpacesUnderlined()
        Dim doc = OpenDocument("x")
        Click("尾部空格添加下划线")
        ' The underline comes from two compatibility options rather than from any change to the
        ' text.
        Assert.True(doc.Compatibility(Word.WdCompatibility.wdApplyBreakingRules))
        Assert.False(doc.Compatibility(Word.WdCompatibility.wdDontULTrailSpace))
    End Sub

    ''' <summary>Jobs whose patterns, ProgIds or member names are hidden strings: they run with the tokens
    ''' and end where a token is asked to be a pattern, a class or a member.</summary>
    <Theory>
    <InlineData("题干首行和悬挂缩进", "Word: #31326")>
    <InlineData("答案部分切换黑白色", "Word: #31326")>
    <InlineData("选项次序不规范检查", "MissingMemberException: Public member '#33630' on type 'Range' not found.")>
    <InlineData("本文档重复题目检查", "Exception: Cannot create ActiveX component.")>
    <InlineData("题干后答案存在判断", "Exception: Cannot create ActiveX component.")>
    <InlineData("PPT选定段落出现随机动画", "Exception: Cannot create ActiveX component.")>
    <InlineData("选择题自动分行并加入制表符", "Exception: Cannot create ActiveX component.")>
    Public Sub HiddenStringJobsRunWithTheTokens(ByVal control As String, ByVal result As String)
        OpenDocument("1.题目", "A.甲")
        Dim shown As New List(Of String)
        ' If Click throws, shown keeps its new empty list and receives the base exception's type
        ' name and message. Otherwise Click's own list replaces it.
        Try
            shown = Click(control)
        Catch ex As Exception
            shown.Add(ex.GetBaseException().GetType().Name & ": " & ex.GetBaseException().Message)
        End Try
        ' Dialog texts end with " | OK", which is removed so that both kinds of result can be
        ' compared with one expected string.
        Assert.Equal(result, shown.Single().Replace(" | OK", ""))
    End Sub

    <Fact>
    Public Sub HiddenStringJobsThatChangeTheDocument()
        Dim doc = OpenDocument("1.题目")
        Click("显示所有符号")
        Assert.Equal("#20178", Session.Application.BuiltInCommands.Last())
        doc.Range(0, 0).Select()
        ' The cursor is at position 0, and the command that adds blank lines between questions
        ' must keep the text inserted there.
        Click("当前位置插入seq域编号")
        Assert.Contains("#26894#31654", doc.Content.Text)
        Click("题目之间增加空行")
        Assert.Contains("#26894#31654", doc.Content.Text)
    End Sub

    <Fact>
    Public Sub WildcardFindLauncherOpensTheEnhancedFind()
        OpenDocument("x")
        Click("Group10")
        ' No Word window is found here (user32 stand-in), so the form is shown without an owner.
        Assert.Equal(0, WordAddIn.Support.GlobalState.WordWindowHandle)
        ' The form is closed so it doesn't stay in OpenForms, where the later Opened helper takes
        ' the last form of a type and Single would find two.
        Dim f = Application.OpenForms.OfType(Of Word实用工具箱.strongFind)().Single()
        Assert.True(f.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub ChoiceLayoutAtACursorOnlyAsksForASelection()
        Dim doc = OpenDocument("1.题目")
        ' With only a cursor, the command shows its message and also puts the prompt text at the
        ' start of the paragraph.
        Assert.Contains("本函数只能对一个选择题进行操作", Click("选择题自动分行").Single())
        Assert.Equal("你需要将光标点在要分行的区域内！1.题目", Paras(doc)(0))
    End Sub
End Class
