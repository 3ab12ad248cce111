' Ribbon handlers that turn exam questions in the active Word document into PowerPoint slides,
' plus a button that turns option spacing into tabs. The copy button needs a running PowerPoint.
' It first rewrites the bracket and full-stop punctuation of the whole Word document in place. It
' then walks the paragraphs, grouping each stem with the option lines after it, and appends one
' slide per group. The copy step reads the rewritten text through the shared _wordApp field, which
' the preprocessing sets, so preprocessing must run first.
Imports Microsoft.Office.Tools.Ribbon
Imports Word = Microsoft.Office.Interop.Word
Imports API
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports System.Security.Cryptography

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase



    Private Sub CopyQuestionsClick(sender As Object, e As RibbonControlEventArgs) Handles Word题目转PPT.Click
        Dim PPT_App As Object
        Dim templateName As String
        Try
            ' GetObject with no path attaches to an already running PowerPoint and throws when
            ' none is running, so the handler stops with a prompt.
            PPT_App = GetObject(, "PowerPoint.Application")
        Catch EX As Exception
            MsgBox("请打开目标PPT")
            Exit Sub
        End Try
        templateName = "空白演示文稿"

        ' With exactly one slide it applies the named template and stops. Any other count,
        ' including zero, goes on to preprocessing.
        If PPT_App.ActivePresentation.Slides.Count = 1 Then
            PPT_App.ActivePresentation.ApplyTemplate(templateName)
            MsgBox("当前激活的PPT页面不存在，无法创建，请重新选中.请建立页面后再点击此按钮.")
            Exit Sub
        End If

        题目格式预处理()
        复制word中题目到PPT中()

    End Sub
    Sub 题目格式预处理()
        ' This assignment is what 复制word中题目到PPT中 later reads, so calling that method on its own
        ' leaves _wordApp as it was.
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        _wordApp.ActiveDocument.Range.Select()
        _wordApp.Selection.ClearFormatting()

        ' Each pass replaces every match in the document and sees the previous one's
        ' output, so reordering these passes changes the result.
        With _wordApp.ActiveDocument.Content.Find
            .Execute(FindText:="[.。．]\)", ReplaceWith:=". )", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        With _wordApp.ActiveDocument.Content.Find
            .Execute(ReplaceWith:=").", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True, FindText:="+\)\)")
        End With

        With _wordApp.ActiveDocument.Content.Find
            .Execute(FindText:="\)\)", ReplaceWith:=").", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        With _wordApp.ActiveDocument.Content.Find
            .Execute(FindText:="\)", ReplaceWith:=").", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        With _wordApp.ActiveDocument.Content.Find
            .Execute(FindText:="\.\)", ReplaceWith:=". )", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        With _wordApp.ActiveDocument.Content.Find
            .Execute(FindText:="\)\.", ReplaceWith:=").", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        With _wordApp.ActiveDocument.Content.Find
            .Execute(FindText:="）", ReplaceWith:=").", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        With _wordApp.ActiveDocument.Content.Find
            .Execute(FindText:="\.\)", ReplaceWith:=").", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        With _wordApp.ActiveDocument.Content.Find
            .Execute(FindText:="（", ReplaceWith:="(", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        _wordApp.ActiveDocument.Content.InsertAfter("")


        ' InStr returns 0 when no "(" remains, and 0 equals False, so this last pass runs only in
        ' a document with no opening bracket left after the full-width ones became "(".
        If InStr(_wordApp.ActiveDocument.Range.Text, "(") = False Then
            With _wordApp.ActiveDocument.Content.Find
                .Execute(FindText:="\. )", ReplaceWith:=".)", Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
            End With
        End If

        ' The button pressed is not read, so Cancel does not stop the copy that follows.
        MsgBox("请注意模板类型，写在标题/副标题选项内", MsgBoxStyle.OkCancel, "提示")

    End Sub
    Private Sub ReplaceInSelectionClick(sender As Object, e As RibbonControlEventArgs) Handles 选项后空格变制表符.Click
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' A bare insertion point widens the range to the whole document, while a real selection
        ' limits the replacements to it.
        Dim rg As Word.Range = IIf(_wordApp.Selection.Type = Word.WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)
        '将2个以上选项空格全部替换为tab
        With rg.Find
            ' Two or more ordinary spaces become one tab, while a single space between words is
            ' kept.
            .Execute(FindText:="( ){2,}", ReplaceWith:=Chr(9), Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

        With rg.Find
            ' Full-width spaces become a tab even when there is only one.
            .Execute(FindText:="(　){1,}", ReplaceWith:=Chr(9), Replace:=Word.WdReplace.wdReplaceAll, MatchWildcards:=True)
        End With

    End Sub
    ''' <summary>
    ''' Copies the questions, as 题目格式预处理 leaves them, into the running PowerPoint: one new slide a
    ''' question after the slides there, the stem in the title and its options in the subtitle
    ''' (the hint 题目格式预处理 shows).
    ''' </summary>
    Sub 复制word中题目到PPT中()
        Dim slides As Object = GetObject(, "PowerPoint.Application").ActivePresentation.Slides
        Dim stem As String = ""
        Dim options As String = ""
        ' A paragraph for which 是选项 is True joins the current stem's options. Any other non-blank
        ' paragraph closes the previous question and starts a new stem, and blank ones are
        ' skipped. With paragraphs "1. Q", "A. x", "B. y", "", "2. R", the first slide gets stem
        ' "1. Q" and options "A. x" and "B. y" joined by vbCr. An option line before any stem
        ' becomes a stem itself.
        For Each para As Word.Paragraph In _wordApp.ActiveDocument.Paragraphs
            Dim t As String = Replace(para.Range.Text, vbCr, "")
            If 是选项(t) And stem <> "" Then
                options = options & IIf(options = "", "", vbCr) & t
            ElseIf Trim(t) <> "" Then
                If stem <> "" Then 添加题目幻灯片(slides, stem, options)
                stem = t
                options = ""
            End If
        Next
        ' Flushes the last question, which no later stem line closes.
        If stem <> "" Then 添加题目幻灯片(slides, stem, options)
    End Sub

    ''' <summary>
    ''' Index Count + 1 puts each new slide after the last one, so slides keep the paragraph order.
    ''' </summary>
    Private Sub 添加题目幻灯片(ByVal slides As Object, ByVal stem As String, ByVal options As String)
        ' Layout 1 (ppLayoutTitle) has the title and subtitle placeholders.
        Dim slide As Object = slides.Add(slides.Count + 1, 1)
        slide.Shapes(1).TextFrame.TextRange.Text = stem
        slide.Shapes(2).TextFrame.TextRange.Text = options
    End Sub
End Class
