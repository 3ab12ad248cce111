' Runs regular-expression search and replace over the active Word document's text from a Windows
' Forms dialog, using three engines: the VBScript RegExp COM object and a PCRE2 wrapper for the
' pattern in TextBox1, and .NET Regex for the pattern in TextBox3. Each routine reads
' ActiveDocument.Content.Text and runs the pattern over that string. It then uses each match's
' index and length as character positions for ActiveDocument.Range, which it selects,
' multi-selects or overwrites. Typing or toggling an option reruns a live match that selects the
' first hit and reports the count in Label6, and the 加强版 box routes the TextBox1 actions to PCRE2.
' Each Try block reports any exception with the same error text in Label6.
Imports System.Text.RegularExpressions
Imports WordAddIn.Support
Partial Public Class strongFind

    ''' <summary>
    ''' Written by SelectOptions and then reassigned from its return value by each .NET routine, so
    ''' it holds the flags of the last .NET search.
    ''' </summary>
    Public selectedRegexOptions As RegexOptions

    ''' <summary>
    ''' Win32 imports from user32; FindWindow is bound to the ANSI entry point FindWindowA.
    ''' SetForegroundWindow is called after select-all and replace-all to bring the window found by
    ''' GlobalState.NativeMethods.FindWindow to the front.
    ''' </summary>
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    Public Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' ExecuteMso runs the built-in ribbon command by its id. Hide, not Close, keeps the form and
    ''' its field values for the next time it is shown.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        '激活工具栏
        GlobalState.WordApplication.CommandBars.ExecuteMso("InsertTextBoxGallery")
        Call Me.Hide()
    End Sub

    Private Sub strongFind_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Live match for the TextBox1 pattern: the PCRE2 engine when 加强版 is checked, otherwise
    ''' VBScript RegExp.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        If 加强版.CheckState Then
            vbs正则实时匹配_加强()
            Exit Sub
        End If
        vbs正则实时匹配()

    End Sub

    Private Sub TextBox3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox3.TextChanged
        Call Net正则实时匹配()
    End Sub
    ''' <summary>
    ''' Live .NET match. It selects the first match in Word, reports the count in Label6 and, when
    ''' the form is widened, lists every match in ListView1 and TreeView1.
    ''' </summary>
    Sub Net正则实时匹配()
        Dim reg As System.Text.RegularExpressions.Regex
        Dim Count As Integer
        Dim uAll As System.Text.StringBuilder
        Dim mc As MatchCollection

        ' The list and tree are cleared before the empty check, so clearing TextBox3 also empties
        ' them.
        TreeView1.Nodes.Clear()
        ListView1.Items.Clear()
        uAll = New System.Text.StringBuilder()

        If TextBox3.Text = "" Then
            Exit Sub
        End If

        ' Clearing TextBox1 raises its TextChanged event, and the VBS live match then exits at
        ' once on the empty pattern.
        TextBox1.Text = ""
        TextBox2.Text = ""

        ' Collapses the selection to the start of the document before the first match is selected.
        GlobalState.WordApplication.ActiveDocument.Range(0, 0).Select()

        selectedRegexOptions = SelectOptions()
        Try
            reg = New Regex(TextBox3.Text, selectedRegexOptions)
            Dim str As String
            str = GlobalState.WordApplication.ActiveDocument.Content.Text
            ' In 换行符模式 each occurrence of Marks.换行符标记 becomes Chr(3). AppendLine then adds
            ' Environment.NewLine (CR LF on Windows), and Left(..., Len - 1) drops the final LF,
            ' so the text searched is the replaced string plus one trailing CR.
            If 换行符模式.CheckState Then
                str = Replace(str, Marks.换行符标记, Chr(3))
                uAll.AppendLine(str)

                mc = reg.Matches(Strings.Left(uAll.ToString, Len(uAll.ToString) - 1))
            Else
                mc = reg.Matches(str)

            End If
            Dim RangeStart As Integer
            Dim RangeEnd As Integer

            ' With no match mc(0) throws, and the Catch shows the bad-pattern text in Label6.
            RangeStart = mc(0).Index
            RangeEnd = mc(0).Index + mc(0).Length
            GlobalState.WordApplication.ActiveDocument.Range(RangeStart, RangeEnd).Select()
            GlobalState.WordApplication.ActiveDocument.Activate()

            Label6.Text = "搜索到" & mc.Count & "处匹配,第一处为" & mc(0).ToString

            ' Width is 784 when Label7 has expanded the form and 443 otherwise, so the list and
            ' tree are filled only in the expanded view.
            If Me.Width > 500 Then
                Dim x As Integer
                Dim i As Integer

                ' Count tracks how many top-level tree nodes exist, so TreeView1.Nodes(Count - 1)
                ' is always the node just added. In .NET a Match's own Captures holds one capture,
                ' the match itself, so each match adds two top-level nodes: two matches give nodes
                ' [0] to [3].
                For x = 0 To mc.Count - 1
                    Dim allitem As ListViewItem
                    allitem = ListView1.Items.Add(x + 1)
                    Dim allsubitem As ListViewItem.ListViewSubItem
                    allsubitem = allitem.SubItems.Add(mc(x).Value)
                    Count = Count + 1
                    Dim Node As TreeNode
                    Node = TreeView1.Nodes.Add("[" & CStr(Count - 1) & "]捕获组值:" & CStr(0))
                    Node = TreeView1.Nodes(Count - 1).Nodes.Add("匹配:" & mc(x).Value & "  位置:" & mc(x).Index & "  长度:" & mc(x).Length)
                    If mc(x).Captures.Count > 0 Then
                        For i = 0 To mc(x).Captures.Count - 1
                            Count = Count + 1
                            Node = TreeView1.Nodes.Add("[" & CStr(Count - 1) & "]捕获组值:" & CStr(i))
                            Node = TreeView1.Nodes(Count - 1).Nodes.Add("捕获:" & i + 1 & " 值:" & mc(x).Captures.Item(i).Value & "  位置:" & mc(x).Captures.Item(i).Index & "  长度:" & mc(x).Captures.Item(i).Length)
                        Next i
                    End If
                Next x
            End If
        Catch ex As Exception
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try

    End Sub

    ''' <summary>
    ''' Select-all for the TextBox1 pattern, routed by 加强版 like the live match.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If 加强版.CheckState Then
            vbs正则查找全部_加强版()
            Exit Sub
        End If
        vbs正则查找全部()

    End Sub

    Private Sub vbs查找下一个_Click(sender As System.Object, e As System.EventArgs) Handles vbs查找下一个.Click
        If 加强版.CheckState Then
            vbs正则查找下一个_加强版()
            Exit Sub
        End If
        vbs正则查找下一个()

    End Sub

    ''' <summary>
    ''' Handles Button4, not Button3. The .NET select-all runs only when WordToolkit.登录状态 is True.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("更多功能敬请期待…………敬请期待…………敬请期待…………")
            Exit Sub
        End If
        Call Net正则查找全部()
    End Sub
    ''' <summary>
    ''' Selects every .NET match at once. Each match range is made an editable range for everyone,
    ''' SelectAllEditableRanges then selects all of them in one selection, and the helper editable
    ''' ranges are removed again. The match text is built exactly as in Net正则实时匹配.
    ''' </summary>
    Sub Net正则查找全部()
        Dim 已询问, 继续 As Boolean
        Dim reg As System.Text.RegularExpressions.Regex
        Dim Stra As String
        Dim mcol As MatchCollection
        Dim RangeStart, RangeEnd As Integer
        Dim M As System.Text.StringBuilder
        M = New System.Text.StringBuilder()
        '先判断搜索内容是否为空
        Dim CountNumber As Integer
        Dim CounterNumber As Integer
        Dim i As Integer
        If TextBox3.Text = "" Then
            Exit Sub
        End If

        GlobalState.WordApplication.ActiveDocument.Range(0, 0).Select()

        selectedRegexOptions = SelectOptions()
        Try

            reg = New Regex(TextBox3.Text, selectedRegexOptions)
            Stra = GlobalState.WordApplication.ActiveDocument.Content.Text

            If 换行符模式.CheckState Then
                Stra = Replace(Stra, Marks.换行符标记, Chr(3))
                M.AppendLine(Stra)
                mcol = reg.Matches(Strings.Left(M.ToString, Len(M.ToString) - 1))
            Else
                mcol = reg.Matches(Stra)
            End If


            ' Screen updating stays off while ranges are added so Word does not redraw on each
            ' one.
            GlobalState.WordApplication.ScreenUpdating = False
            ' Removes any editable ranges already in the document so the later
            ' SelectAllEditableRanges selects only this search's matches.
            GlobalState.WordApplication.ActiveDocument.DeleteAllEditableRanges(Microsoft.Office.Interop.Word.WdEditorType.wdEditorEveryone)
            CountNumber = mcol.Count - 1
            For i = 0 To CountNumber
                ' DoEvents keeps the dialog responsive on long match lists and lets the Yes/No
                ' prompt below be shown mid-loop.
                System.Windows.Forms.Application.DoEvents()
                RangeStart = mcol(i).Index
                RangeEnd = mcol(i).Index + mcol(i).Length
                CounterNumber = CounterNumber + 1
                GlobalState.WordApplication.ActiveDocument.Range(RangeStart, RangeEnd).Editors.Add(Microsoft.Office.Interop.Word.WdEditorType.wdEditorEveryone)
                ' The 已询问 flag limits the prompt to one time, when the 51st range has been
                ' added.
                If (CounterNumber > 50) And (已询问 = False) Then
                    继续 = MsgBox("搜索到大量内容，程序可能运行较慢，是否继续?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                    If (继续 = False) Then
                        Exit For
                    Else
                        已询问 = True
                    End If
                End If
            Next
            ' The selection survives removing the editable ranges, so deleting them leaves the
            ' matches selected without keeping the permission marks.
            GlobalState.WordApplication.ActiveDocument.SelectAllEditableRanges(Microsoft.Office.Interop.Word.WdEditorType.wdEditorEveryone)
            GlobalState.WordApplication.ActiveDocument.DeleteAllEditableRanges(Microsoft.Office.Interop.Word.WdEditorType.wdEditorEveryone)
            GlobalState.WordApplication.ScreenUpdating = True
            Label6.Text = "搜索到" & mcol.Count & "处匹配,第一处为" & mcol(0).ToString
        Catch ex As Exception
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try
        ' Runs after the Try block, so Word is brought forward even when the pattern failed.
        Dim AppName As String
        AppName = "Microsoft Word"
        Dim wnd As Integer
        wnd = GlobalState.NativeMethods.FindWindow(AppName, vbNullString)
        SetForegroundWindow(wnd)


    End Sub

    ''' <summary>
    ''' Replace-all for the TextBox1 pattern: PCRE2 when 加强版 is checked, otherwise VBScript.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If 加强版.CheckState Then
            vbs正则替换全部_加强()
            Exit Sub
        End If
        vbs正则替换全部()

    End Sub
    ''' <summary>
    ''' PCRE2 replace-all. Matches are found in the whole document text with the TextBox1 pattern.
    ''' Each matched range is then rewritten by running a second pattern over that range's own text
    ''' with TextBox2 as the replacement.
    ''' </summary>
    Sub vbs正则替换全部_加强()

        Dim re As New VBPCRE2.RegExp
        Dim i As Integer
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        re.Multiline = True
        re.GlobalSearch = True
        re.Pattern = TextBox1.Text

        Dim s As String
        s = GlobalState.WordApplication.ActiveDocument.Content.Text

        Dim re_match As VBPCRE2.Matches
        Dim re3 As Regex
        Try
            re_match = re.Execute(s)
            GlobalState.WordApplication.ScreenUpdating = False
            ' Removes from the pattern any run of one whitespace character, nine literal dots,
            ' digits and trailing whitespace. For example "abc .........12 " becomes "abc", and
            ' the result is the pattern used for the per-range replace.
            re3 = New Regex("[\s]\.\.\.\.\.\.\.\.\.[0-9]+[\s]+", RegexOptions.Multiline)
            Dim newRegStr As String
            newRegStr = re3.Replace(TextBox1.Text, "")
            re.Pattern = newRegStr

            ' Walks the matches from last to first so a replacement of a different length cannot
            ' shift the positions of matches still to be done. With matches at 5 (length 3) and
            ' 20, replacing the first with one character first would move the second to 18.
            For i = re_match.Count - 1 To 0 Step -1
                System.Windows.Forms.Application.DoEvents()
                ' The replace runs on the matched span alone, so anchors and lookarounds see only
                ' that text and not its neighbours in the document.
                s = re.Replace(GlobalState.WordApplication.ActiveDocument.Range(re_match(i).FirstIndex, re_match(i).FirstIndex + re_match(i).Length).Text, TextBox2.Text)
                GlobalState.WordApplication.ActiveDocument.Range(re_match(i).FirstIndex, re_match(i).FirstIndex + re_match(i).Length).Text = s
            Next i
            GlobalState.WordApplication.ScreenUpdating = True
            Dim AppName As String
            AppName = "Microsoft Word"
            Dim wnd As Integer
            wnd = GlobalState.NativeMethods.FindWindow(AppName, vbNullString)
            SetForegroundWindow(wnd)
        Catch ex As Exception
            GlobalState.WordApplication.ScreenUpdating = True
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try

    End Sub
    ''' <summary>
    ''' VBScript replace-all: the same last-to-first, per-range rewrite as the PCRE2 version, but
    ''' with the unchanged TextBox1 pattern and no whitespace-and-dots stripping.
    ''' </summary>
    Sub vbs正则替换全部()

        If TextBox1.Text = "" Then
            Exit Sub
        End If

        Dim re As Object
        Dim i As Integer
        re = CreateObject("vbscript.regexp")
        ' Late-bound COM properties: a nonzero Global makes Execute return every match, and
        ' MultiLine makes ^ and $ match at each line.
        re.Global = 1
        re.MultiLine = 1
        re.Pattern = TextBox1.Text
        Dim s As String
        s = GlobalState.WordApplication.ActiveDocument.Content.Text
        Dim re_match As Object
        Try
            re_match = re.Execute(s)
            GlobalState.WordApplication.ScreenUpdating = False
            For i = re_match.Count - 1 To 0 Step -1
                System.Windows.Forms.Application.DoEvents()
                s = re.Replace(GlobalState.WordApplication.ActiveDocument.Range(re_match(i).FirstIndex, re_match(i).FirstIndex + re_match(i).Length).Text, TextBox2.Text)
                GlobalState.WordApplication.ActiveDocument.Range(re_match(i).FirstIndex, re_match(i).FirstIndex + re_match(i).Length).Text = s
            Next i
            GlobalState.WordApplication.ScreenUpdating = True
            Dim AppName As String
            AppName = "Microsoft Word"
            Dim wnd As Integer
            wnd = GlobalState.NativeMethods.FindWindow(AppName, vbNullString)
            SetForegroundWindow(wnd)
        Catch ex As Exception
            GlobalState.WordApplication.ScreenUpdating = True
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try

    End Sub

    ''' <summary>
    ''' Handles Button3. The .NET replace-all runs only when WordToolkit.登录状态 is True.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("更多功能敬请期待…………敬请期待…………敬请期待…………")
            Exit Sub
        End If
        Call Net正则替换全部()
    End Sub
    ''' <summary>
    ''' .NET replace-all. Matches of the TextBox3 pattern in the document text, with the 换行符模式
    ''' handling of the live match, are rewritten from last to first. Each match range is replaced
    ''' by applying the stripped pattern to that range's text with TextBox4 as the replacement.
    ''' </summary>
    Sub Net正则替换全部()
        Dim uAll As System.Text.StringBuilder
        uAll = New System.Text.StringBuilder()

        If TextBox3.Text = "" Then
            Exit Sub
        End If

        GlobalState.WordApplication.ActiveDocument.Range(0, 0).Select()
        selectedRegexOptions = SelectOptions()
        Try
            GlobalState.WordApplication.ScreenUpdating = False
            Dim reg As System.Text.RegularExpressions.Regex
            reg = New Regex(TextBox3.Text, selectedRegexOptions)
            Dim str As String
            str = GlobalState.WordApplication.ActiveDocument.Content.Text

            Dim mcol As MatchCollection
            If 换行符模式.CheckState Then
                str = Replace(str, Marks.换行符标记, Chr(3))
                uAll.AppendLine(str)
                mcol = reg.Matches(Strings.Left(uAll.ToString, Len(uAll.ToString) - 1))
            Else
                mcol = reg.Matches(str)

            End If

            Dim c As Integer
            Dim RangeStart, RangeEnd As Integer

            For c = mcol.Count - 1 To 0 Step -1
                System.Windows.Forms.Application.DoEvents()
                RangeStart = mcol(c).Index
                RangeEnd = mcol(c).Index + mcol(c).Length

                Dim newRegStr As String
                Dim re3 As Regex
                Dim re2 As Regex
                ' Same stripping as in vbs正则替换全部_加强, applied to TextBox3. The options are kept so
                ' the per-range replace matches the search.
                re3 = New Regex("[\s]\.\.\.\.\.\.\.\.\.[0-9]+[\s]+", RegexOptions.Multiline)
                newRegStr = re3.Replace(TextBox3.Text, "")
                re2 = New Regex(newRegStr, selectedRegexOptions)
                ' Reads the range's current text and writes back the replaced text in one
                ' statement. This is safe to repeat per match only because later matches were
                ' already handled.
                GlobalState.WordApplication.ActiveDocument.Range(RangeStart, RangeEnd).Text = re2.Replace(GlobalState.WordApplication.ActiveDocument.Range(RangeStart, RangeEnd).Text, TextBox4.Text)

            Next
            GlobalState.WordApplication.ScreenUpdating = True
            Dim AppName As String
            AppName = "Microsoft Word"
            Dim wnd As Integer
            wnd = GlobalState.NativeMethods.FindWindow(AppName, vbNullString)
            SetForegroundWindow(wnd)
        Catch ex As Exception
            GlobalState.WordApplication.ScreenUpdating = True
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try
    End Sub
    ''' <summary>
    ''' Builds the options from the check boxes, starting from None. CheckState is nonzero for both
    ''' Checked and Indeterminate, so an indeterminate box also adds its flag. The field is updated
    ''' as a side effect.
    ''' </summary>
    Private Function SelectOptions() As System.Text.RegularExpressions.RegexOptions
        selectedRegexOptions = RegexOptions.None
        If 忽略大小写.CheckState Then
            selectedRegexOptions = selectedRegexOptions Or RegexOptions.IgnoreCase
        End If

        If 多行模式.Checked Then
            selectedRegexOptions = selectedRegexOptions Or RegexOptions.Multiline
        End If
        If 单行模式.Checked Then
            selectedRegexOptions = RegexOptions.Singleline Or selectedRegexOptions
        End If
        If ExplicitCapture.CheckState Then
            selectedRegexOptions = selectedRegexOptions Or RegexOptions.ExplicitCapture
        End If
        If 忽略表达式中空白字符.CheckState Then
            selectedRegexOptions = selectedRegexOptions Or RegexOptions.IgnorePatternWhitespace
        End If

        Return selectedRegexOptions
    End Function


    ''' <summary>
    ''' Each .NET option box reruns both live matches. vbs正则实时匹配 reads none of these options; it
    ''' repeats its search with its fixed Global and MultiLine settings.
    ''' </summary>
    Private Sub 忽略大小写_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 忽略大小写.CheckedChanged
        Call Net正则实时匹配()
        vbs正则实时匹配()
    End Sub

    Private Sub 多行模式_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 多行模式.CheckedChanged
        Call Net正则实时匹配()
        vbs正则实时匹配()
    End Sub

    Private Sub 单行模式_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 单行模式.CheckedChanged
        Call Net正则实时匹配()
        vbs正则实时匹配()
    End Sub

    Private Sub ExplicitCapture_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ExplicitCapture.CheckedChanged
        Call Net正则实时匹配()
        vbs正则实时匹配()
    End Sub

    Private Sub 忽略表达式中空白字符_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 忽略表达式中空白字符.CheckedChanged
        Call Net正则实时匹配()
        vbs正则实时匹配()
    End Sub

    ''' <summary>
    ''' Unchecking the box inside its own handler raises CheckedChanged again; on that call Checked
    ''' is False, so no second message is shown.
    ''' </summary>
    Private Sub 加强版_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 加强版.CheckedChanged
        If WordToolkit.登录状态 = False Then
            If 加强版.Checked = True Then
                加强版.Checked = False
                MsgBox("更多功能敬请期待…………敬请期待…………敬请期待…………")
            End If
            Exit Sub
        End If
        vbs正则实时匹配_加强()

    End Sub

    ''' <summary>
    ''' Toggles the form between 443 and 784 wide, which shows or hides the .NET list and tree panel
    ''' that Net正则实时匹配 fills only above 500.
    ''' </summary>
    Private Sub Label7_Click(sender As System.Object, e As System.EventArgs) Handles Label7.Click
        If WordToolkit.登录状态 = False Then
            MsgBox("更多功能敬请期待…………敬请期待…………敬请期待…………")
            Exit Sub
        End If
        If Label7.Text = ">>" Then
            Label7.Text = "<<"
            Me.Width = 784
        Else
            Label7.Text = ">>"
            Me.Width = 443
        End If
    End Sub

    ''' <summary>
    ''' Only the .NET live match depends on 换行符模式, so only it is rerun.
    ''' </summary>
    Private Sub 换行符模式_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 换行符模式.CheckedChanged
        Call Net正则实时匹配()
    End Sub

    ''' <summary>
    ''' Updates the tooltip text to match the current toggle state each time it pops up.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As System.Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        If Label7.Text = ">>" Then
            ToolTip1.SetToolTip(Label7, "点击显示Net实时匹配功能")
        Else
            ToolTip1.SetToolTip(Label7, "点击隐藏Net实时匹配功能")
        End If

    End Sub



    Private Sub net查找下一个_Click(sender As System.Object, e As System.EventArgs) Handles net查找下一个.Click
        Net正则查找下一个()
    End Sub

    ''' <summary>
    ''' The .NET find next: selects the first match after the selection, or else the first one.
    ''' </summary>
    Sub Net正则查找下一个()
        If TextBox3.Text = "" Then
            Exit Sub
        End If
        Try
            Dim str As String = GlobalState.WordApplication.ActiveDocument.Content.Text
            If 换行符模式.CheckState Then
                str = Replace(str, Marks.换行符标记, Chr(3))
            End If
            Dim reg As New Regex(TextBox3.Text, SelectOptions())
            ' Searches from Selection.End, taken as a character index into the same string.
            Dim mc As Match = reg.Match(str, GlobalState.WordApplication.Selection.End)
            ' Wraps to the first match in the document when nothing follows the selection.
            If Not mc.Success Then mc = reg.Match(str)
            If mc.Success Then GlobalState.WordApplication.ActiveDocument.Range(mc.Index, mc.Index + mc.Length).Select()
        Catch ex As Exception
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try
    End Sub

    ''' <summary>
    ''' The VBS counterparts of the .NET live match, find all and find next, with the pattern of
    ''' TextBox1; the _加强 ones through the PCRE2 object, as the replace-all routines do.
    ''' </summary>
    Sub vbs正则实时匹配()
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        选定首个匹配(vbs正则对象())
    End Sub

    Sub vbs正则实时匹配_加强()
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        选定首个匹配(加强正则对象())
    End Sub

    Sub vbs正则查找全部()
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        选定全部匹配(vbs正则对象())
    End Sub

    Sub vbs正则查找全部_加强版()
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        选定全部匹配(加强正则对象())
    End Sub

    Sub vbs正则查找下一个()
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        选定下一个匹配(vbs正则对象())
    End Sub

    Sub vbs正则查找下一个_加强版()
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        选定下一个匹配(加强正则对象())
    End Sub

    ''' <summary>
    ''' Builds a VBScript RegExp for TextBox1 with Global and MultiLine on and IgnoreCase left at
    ''' its default.
    ''' </summary>
    Private Function vbs正则对象() As Object
        Dim re As Object
        re = CreateObject("vbscript.regexp")
        re.Global = 1
        re.MultiLine = 1
        re.Pattern = TextBox1.Text
        Return re
    End Function

    ''' <summary>
    ''' Builds the PCRE2 counterpart with the same multiline and global settings.
    ''' </summary>
    Private Function 加强正则对象() As Object
        Dim re As New VBPCRE2.RegExp
        re.Multiline = True
        re.GlobalSearch = True
        re.Pattern = TextBox1.Text
        Return re
    End Function

    ' With no match re_match(0) throws, so Label6 shows the same text as for a bad pattern.
    Private Sub 选定首个匹配(ByVal re As Object)
        Try
            Dim re_match As Object = re.Execute(GlobalState.WordApplication.ActiveDocument.Content.Text)
            GlobalState.WordApplication.ActiveDocument.Range(re_match(0).FirstIndex, re_match(0).FirstIndex + re_match(0).Length).Select()
            Label6.Text = "搜索到" & re_match.Count & "处匹配,第一处为" & re_match(0).Value
        Catch ex As Exception
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try
    End Sub

    Private Sub 选定全部匹配(ByVal re As Object)
        Try
            ' Uses the same editable-range multi-select as Net正则查找全部, without DoEvents or the
            ' prompt after 50 matches.
            Dim re_match As Object = re.Execute(GlobalState.WordApplication.ActiveDocument.Content.Text)
            GlobalState.WordApplication.ScreenUpdating = False
            GlobalState.WordApplication.ActiveDocument.DeleteAllEditableRanges(Microsoft.Office.Interop.Word.WdEditorType.wdEditorEveryone)
            For i As Integer = 0 To re_match.Count - 1
                GlobalState.WordApplication.ActiveDocument.Range(re_match(i).FirstIndex, re_match(i).FirstIndex + re_match(i).Length).Editors.Add(Microsoft.Office.Interop.Word.WdEditorType.wdEditorEveryone)
            Next
            GlobalState.WordApplication.ActiveDocument.SelectAllEditableRanges(Microsoft.Office.Interop.Word.WdEditorType.wdEditorEveryone)
            GlobalState.WordApplication.ActiveDocument.DeleteAllEditableRanges(Microsoft.Office.Interop.Word.WdEditorType.wdEditorEveryone)
            GlobalState.WordApplication.ScreenUpdating = True
            ' With no match re_match(0) throws here after screen updating is restored, so Label6
            ' shows the bad-pattern text.
            Label6.Text = "搜索到" & re_match.Count & "处匹配,第一处为" & re_match(0).Value
        Catch ex As Exception
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try
    End Sub

    ''' <summary>
    ''' Selects the first match starting at or after the end of the selection, wrapping to the first
    ''' match.
    ''' </summary>
    Private Sub 选定下一个匹配(ByVal re As Object)
        Try
            Dim re_match As Object = re.Execute(GlobalState.WordApplication.ActiveDocument.Content.Text)
            Dim i As Integer
            ' With matches at 3, 10 and 25 and Selection.End at 12, the loop stops at i = 2 and
            ' selects 25. With Selection.End at 30 it runs out with i = 3.
            For i = 0 To re_match.Count - 1
                If re_match(i).FirstIndex >= GlobalState.WordApplication.Selection.End Then Exit For
            Next
            ' A loop that ran out leaves i equal to Count, which wraps to the first match. With no
            ' matches i is 0, and re_match(0) then throws into the Catch.
            If i = re_match.Count Then i = 0
            GlobalState.WordApplication.ActiveDocument.Range(re_match(i).FirstIndex, re_match(i).FirstIndex + re_match(i).Length).Select()
        Catch ex As Exception
            Label6.Text = "表达式错误，请检查括号匹配"
        End Try
    End Sub




End Class
