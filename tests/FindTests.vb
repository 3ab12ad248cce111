Imports Word = Microsoft.Office.Interop.Word

' The find group (Group8) and the find dialogs strongFind and 批量查找替换.
Public Class FindTests
    ''' <summary>
    ''' The text of the current selection, which each find moves.
    ''' </summary>
    Private Shared Function Selected() As String
        Return Host.Session.Application.Selection.Text
    End Function

    ''' <summary>
    ''' The gate is closed and the selection collapsed to position 0, so every search starts from
    ''' the top of the document.
    ''' </summary>
    Private Shared Function OpenAtStart(ParamArray lines As String()) As Word.Document
        Word实用工具箱.WordToolkit.登录状态 = False
        Dim doc As Word.Document = Host.OpenDocument(lines)
        doc.Range(0, 0).Select()
        Return doc
    End Function

    ' ---- Group8: typing selects the first match after the selection, "next" the one after it ----

    <Fact>
    Public Sub PlainNextSelectsTheNextMatch()
        OpenAtStart("a Beta b", "beta c")
        Host.Click("EditBox1=beta")
        ' The match ignores case: "Beta" starts at 2.
        Assert.Equal(2, Host.Session.Application.Selection.Start)
        Host.Click("下一个一般")
        ' "a Beta b" is 8 characters plus its paragraph mark, so the second paragraph's "beta"
        ' starts at 9.
        Assert.Equal(9, Host.Session.Application.Selection.Start)
        Assert.Equal("beta", Selected())
    End Sub

    <Fact>
    Public Sub WildcardNextUsesWordWildcards()
        OpenAtStart("no 12 x 345", "678")
        Host.Click("EditBox2=[0-9]{3}")
        ' "12" has only two digits, so the first match is "345".
        Assert.Equal("345", Selected())
        Host.Click("下一个通配")
        Assert.Equal("678", Selected())
        Host.Click("下一个通配")
        Assert.Equal("345", Selected()) ' wraps to the start
    End Sub

    <Fact>
    Public Sub RegexNextUsesVbscriptRegExp()
        OpenAtStart("cat cot", "cut")
        Host.Click("EditBox3=c[ou]t")
        ' "cat" fails c[ou]t, so "cot" is found first.
        Assert.Equal("cot", Selected())
        Host.Click("下一个正则")
        Assert.Equal("cut", Selected())
    End Sub

    ' ---- strongFind, opened by 查找替换 ----

    Private Shared Function OpenStrongFind() As Word实用工具箱.strongFind
        Host.Click("查找替换")
        ' Last takes the newest strongFind, the one this click opened.
        Return Application.OpenForms.OfType(Of Word实用工具箱.strongFind)().Last()
    End Function

    <Fact>
    Public Sub StrongFindVbsLiveMatchAndFindNext()
        OpenAtStart("x1 y22 z333")
        Dim f = OpenStrongFind()
        ' Typing in the box alone runs the match and fills Label6 with its count, here 1, 22 and
        ' 333.
        f.TextBox1.Text = "\d+"
        Assert.Equal("1", Selected())
        Assert.Equal("搜索到3处匹配,第一处为1", f.Label6.Text)
        f.vbs查找下一个.PerformClick()
        Assert.Equal("22", Selected())
        f.TextBox1.Text = "("
        ' A bad pattern is reported in Label6 rather than thrown.
        Assert.Equal("表达式错误，请检查括号匹配", f.Label6.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub StrongFindVbsFindAllAndReplaceAll()
        Dim doc = OpenAtStart("ab12cd345", "ef6")
        Dim f = OpenStrongFind()
        f.TextBox1.Text = "\d+"
        f.Button1.PerformClick()
        Assert.Equal(2, Host.Session.Application.Selection.Start)
        ' Find all selects from the first match to the end of the last one: in "ab12cd345\ref6",
        ' "12" starts at 2 and "6" ends at 13.
        Assert.Equal(13, Host.Session.Application.Selection.End)
        f.TextBox2.Text = "#"
        f.Button2.PerformClick()
        Assert.Equal("ab#cd#" & vbCr & "ef#" & vbCr, doc.Content.Text)
        Assert.Equal("搜索到3处匹配,第一处为12", f.Label6.Text) ' a replace that worked reports no error
        f.TextBox1.Text = "(x" ' a bad pattern is reported, not thrown
        f.Button2.PerformClick()
        ' Screen updating is back on after the failed replace.
        Assert.True(Host.Session.Application.ScreenUpdating)
        f.Close()
    End Sub

    <Fact>
    Public Sub StrongFindEnhancedReplaceUsesPcre2AndIsGated()
        Dim doc = OpenAtStart("a-1 b-2")
        Dim f = OpenStrongFind()
        ' With the gate closed, ticking 加强版 only shows one message.
        Dim shown = Dialogs.Run(Sub() f.加强版.Checked = True)
        Assert.Single(shown)
        Word实用工具箱.WordToolkit.登录状态 = True
        Try
            f.加强版.Checked = True
            f.TextBox1.Text = "(\w)-(\d)"
            Assert.Equal("a-1", Selected())
            f.TextBox2.Text = "$2$1"
            ' $2$1 swaps the two groups, so "a-1" becomes "1a" and "b-2" becomes "2b".
            f.Button2.PerformClick()
            Assert.Equal("1a 2b" & vbCr, doc.Content.Text)
            ' A pattern that stops being one when its " .........1 " run is cut is reported.
            f.TextBox1.Text = "b|x\ .........1 "
            Assert.Equal("b", Selected())
            f.Button2.PerformClick()
            Assert.Equal("表达式错误，请检查括号匹配", f.Label6.Text)
            Assert.True(Host.Session.Application.ScreenUpdating)
        Finally
            Word实用工具箱.WordToolkit.登录状态 = False
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StrongFindNetLiveMatchFindNextAndGatedReplace()
        Dim doc = OpenAtStart("Red red", "RED")
        Dim f = OpenStrongFind()
        f.TextBox3.Text = "red"
        Assert.Equal("Red", Selected()) ' 忽略大小写 is on
        f.net查找下一个.PerformClick()
        ' With case ignored, the second "red" starts at 4.
        Assert.Equal(4, Host.Session.Application.Selection.Start)
        f.TextBox4.Text = "x"
        ' The gated replace shows one message and leaves the text as it was.
        Assert.Single(Dialogs.Run(Sub() f.Button3.PerformClick()))
        Assert.Equal("Red red" & vbCr & "RED" & vbCr, doc.Content.Text)
        Word实用工具箱.WordToolkit.登录状态 = True
        Try
            f.Button3.PerformClick()
            ' All three spellings are replaced, since case is ignored.
            Assert.Equal("x x" & vbCr & "x" & vbCr, doc.Content.Text)
            f.TextBox3.Text = "(x"
            f.Button3.PerformClick()
            Assert.True(Host.Session.Application.ScreenUpdating)
        Finally
            Word实用工具箱.WordToolkit.登录状态 = False
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StrongFindNetFindAllAsksAfterFiftyMatchesAndStopsOnNo()
        ' Sixty "x" joined by single spaces: the k-th x starts at 2(k-1) and ends at 2k-1.
        OpenAtStart(String.Join(" ", Enumerable.Repeat("x", 60)))
        Dim f = OpenStrongFind()
        f.TextBox3.Text = "x"
        For Each answer In {"Yes", "No"}
            Dim shown As List(Of String) = Nothing
            ' The handler clicks the dialog button whose text, without its & accelerator, equals
            ' the answer.
            RunUnlocked(Sub() shown = Dialogs.Run(Sub() f.Button4.PerformClick(), Sub(d) ControlsOf(d).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()))
            Assert.Single(shown)
            ' Yes goes on to the 60th x, which ends at 119; No stops with the 51st, which ends at
            ' 101.
            Assert.Equal(If(answer = "Yes", 119, 101), Host.Session.Application.Selection.End)
        Next
        f.Close()
    End Sub

    ' ---- 批量查找替换, opened by Group8's launcher ----

    Private Shared Function OpenBatch(ByVal dir As String, ByVal list As String) As Word实用工具箱.批量查找替换
        Host.Click("Group8")
        Dim f = Application.OpenForms.OfType(Of Word实用工具箱.批量查找替换)().Last()
        ' The documents are plain text; the list file holds one keyword and its replacement per
        ' line, split by a tab.
        File.WriteAllText(Path.Combine(dir, "a.docx"), "one apple" & vbLf & "two apples" & vbLf)
        File.WriteAllText(Path.Combine(dir, "b.docx"), "apple pie 2024" & vbLf)
        File.WriteAllText(Path.Combine(dir, "list.txt"), list)
        f.文件目录.Text = dir
        f.文件列表.Items.AddRange({"a.docx", "b.docx"})
        f.查找替换列表文档.Text = Path.Combine(dir, "list.txt")
        Return f
    End Function

    Private Shared Function ReadDoc(ByVal dir As String, ByVal name As String) As String
        ' Mapping LF to "|" lets a whole file be compared as one string.
        Return File.ReadAllText(Path.Combine(dir, name)).Replace(vbLf, "|")
    End Function

    ' The batch modes are gated: each runs with the licence open, which is closed again after.
    Private Shared Sub RunUnlocked(ByVal action As Action)
        Word实用工具箱.WordToolkit.登录状态 = True
        Try
            action()
        Finally
            Word实用工具箱.WordToolkit.登录状态 = False
        End Try
    End Sub

    <Fact>
    Public Sub BatchReplaceChangesTheListedKeywordsInTwoFilesAndIsGated()
        OpenAtStart("x")
        Dim dir = Host.NewFolder()
        Dim f = OpenBatch(dir, "apple" & vbTab & "pear" & vbLf & "pie" & vbTab & "cakex" & vbLf)
        ' With the gate closed, there is one message and the files are untouched.
        Assert.Single(Dialogs.Run(Sub() f.开始执行.PerformClick()))
        Assert.Equal("one apple|two apples|", ReadDoc(dir, "a.docx"))
        RunUnlocked(Sub() f.开始执行.PerformClick())
        ' Plain mode also replaces inside words: "apples" becomes "pears".
        Assert.Equal("one pear|two pears|", ReadDoc(dir, "a.docx"))
        Assert.Equal("pear cake 2024|", ReadDoc(dir, "b.docx"))
        f.Close()
    End Sub

    <Fact>
    Public Sub BatchWildcardModeReplacesPatterns()
        OpenAtStart("x")
        Dim dir = Host.NewFolder()
        ' The first pair swaps the two digit pairs (2024 becomes 2420); the second matches whole
        ' words beginning "app" (apple, apples).
        Dim f = OpenBatch(dir, "([0-9]{2})([0-9]{2})" & vbTab & "\2\1" & vbLf & "<app[a-z]@>" & vbTab & "fruit" & vbLf)
        RunUnlocked(Sub()
                        f.通配符模式.Checked = True
                        f.开始执行.PerformClick()
                    End Sub)
        Assert.Equal("one fruit|two fruit|", ReadDoc(dir, "a.docx"))
        Assert.Equal("fruit pie 2420|", ReadDoc(dir, "b.docx"))
        f.Close()
    End Sub

    <Fact>
    Public Sub BatchPictureModePastesTheListTextAtEachMatch()
        OpenAtStart("x")
        Dim dir = Host.NewFolder()
        ' The x ending the replacement is a marker and is not pasted; the x inside stays at every match.
        Dim f = OpenBatch(dir, "apple" & vbTab & "taxix" & vbLf)
        RunUnlocked(Sub()
                        f.图片模式.Checked = True
                        f.开始执行.PerformClick()
                    End Sub)
        Assert.Equal("one taxi|two taxis|", ReadDoc(dir, "a.docx"))
        Assert.Equal("taxi pie 2024|", ReadDoc(dir, "b.docx"))
        f.Close()
    End Sub

    <Fact>
    Public Sub BatchLocateListsWhereEachKeywordIsAndLeavesTheFiles()
        OpenAtStart("x")
        Dim dir = Host.NewFolder()
        Dim f = OpenBatch(dir, "apple" & vbTab & "pear" & vbLf)
        RunUnlocked(Sub()
                        f.文件批量查找定位.Checked = True
                        f.开始执行.PerformClick()
                    End Sub)
        ' Each hit is a line of file, keyword and character offset: "one " puts the first apple at
        ' 4, "one apple\n" plus "two " puts the second at 14, and b.docx starts with apple at 0.
        Assert.Equal("a.docx" & vbTab & "apple" & vbTab & "4" & vbCr & "a.docx" & vbTab & "apple" & vbTab & "14" & vbCr & "b.docx" & vbTab & "apple" & vbTab & "0" & vbCr, Host.Session.Application.ActiveDocument.Content.Text)
        ' Locating leaves the documents unchanged.
        Assert.Equal("one apple|two apples|", ReadDoc(dir, "a.docx"))
        f.Close()
    End Sub
End Class
