Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Ribbon1
	Inherits RibbonBase

	Private Sub ReplaceInSelection(sender As Object, e As RibbonControlEventArgs) Handles 每个选项单独一行.Click
		_wordApp = AddInHost.AddInContext.ThisAddIn.Application
		Dim myRange As Word.Range

		' A bare cursor processes the whole document.
		myRange = IIf(_wordApp.Selection.Type = WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)

		'查找“、A”等情况 
		With myRange.Find
			' Must run before the general replace below, which keeps the matched text via ^& and
			' would leave the 、 in place; this pass drops it.
			.Execute(FindText:=ChrW(12289) & "A." & Chr(13), MatchWildcards:=1, ReplaceWith:=Chr(13) & "A." & Chr(13), Replace:=WdReplace.wdReplaceAll)
		End With

		'查找顿号开始的 
		With myRange.Find
			.Execute(FindText:=ChrW(12289) & "[A-Z]\.", MatchWildcards:=1, ReplaceWith:=Chr(13) & "^&", Replace:=WdReplace.wdReplaceAll)

		End With
	End Sub


	Private Sub ConvertBQuestionsToA(sender As Object, e As RibbonControlEventArgs) Handles B型题转A型题.Click
		B型题转A型题函数()
	End Sub

	Private Sub InsertAnswerSequence(sender As Object, e As RibbonControlEventArgs) Handles 自定义答案序列.Click

		' Same text the first Find in ReplaceInSelection matches.
		Dim customAnswer As String = ChrW(12289) & "A." & Chr(13)

		Dim atCaret As Boolean = _wordApp.Selection.Type = WdSelectionType.wdSelectionIP
		If atCaret Then
			_wordApp.Selection.InsertAfter(customAnswer)
			MsgBox("自定义答案序列添加成功")
			Exit Sub
		End If
		seq单选题带域设定答案序列处理()

	End Sub

	''' <summary>
	''' B-type questions (one list of options, then the questions that share it) become A-type ones:
	''' each numbered stem without options of its own gets a copy of the list after it, and the shared list
	''' goes. A list right after a numbered stem is that question's own and stays; a heading (二、判断题)
	''' ends a group. A bare cursor processes the whole document, as the other question tools do.
	''' </summary>
	Sub B型题转A型题函数()
		_wordApp = AddInHost.AddInContext.ThisAddIn.Application
		Dim rg As Word.Range = IIf(_wordApp.Selection.Type = WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)
		Dim ps As New List(Of Word.Range)
		For Each p As Word.Paragraph In rg.Paragraphs
			If Trim(Replace(p.Range.Text, vbCr, "")) <> "" Then ps.Add(p.Range)
		Next
		Dim options As String = ""
		Dim own As Boolean
		Dim block As Word.Range = Nothing
		Dim sharedLists As New List(Of Word.Range)
		Dim stems As New List(Of Word.Range)
		Dim copies As New List(Of String)
		For i As Integer = 0 To ps.Count - 1
			If 是选项(ps(i).Text) Then
				If i = 0 OrElse Not 是选项(ps(i - 1).Text) Then
					options = ""
					block = ps(i).Duplicate
					own = i > 0 AndAlso ps(i - 1).Text Like "#*"
				Else
					block.End = ps(i).End
				End If
				If Not own Then options = options & ps(i).Text
			ElseIf ps(i).Text Like "[一二三四五六七八九十]*、*" Then
				options = ""
			ElseIf options <> "" And ps(i).Text Like "#*" And (i = ps.Count - 1 OrElse Not 是选项(ps(i + 1).Text)) Then
				stems.Add(ps(i))
				copies.Add(options)
				If Not sharedLists.Contains(block) Then sharedLists.Add(block)
			End If
		Next
		For i As Integer = stems.Count - 1 To 0 Step -1
			stems(i).InsertAfter(copies(i))
		Next
		For Each b As Word.Range In sharedLists
			b.Delete()
		Next
	End Sub

	''' <summary>An option line: a capital letter, then ".", "、" or "．" ("A.甲").</summary>
	Private Shared Function 是选项(ByVal text As String) As Boolean
		Return text Like "[A-Z][.、．]*"
	End Function

	''' <summary>
	''' The selection branch of 自定义答案序列: in the selected single-choice questions each option letter
	''' at a paragraph start becomes a SEQ field counting in capitals, restarted at each question's A,
	''' so the answer sequence follows the options.
	''' </summary>
	Sub seq单选题带域设定答案序列处理()
		Dim letters As New List(Of Word.Range)
		For Each p As Word.Paragraph In _wordApp.Selection.Range.Paragraphs
			If 是选项(p.Range.Text) Then letters.Add(_wordApp.ActiveDocument.Range(p.Range.Start, p.Range.Start + 1))
		Next
		For i As Integer = 0 To letters.Count - 1
			Dim restart As String = IIf(letters(i).Text = "A", " \r 1", "")
			letters(i).Text = ""
			_wordApp.ActiveDocument.Range.Fields.Add(letters(i), WdFieldType.wdFieldEmpty, "SEQ 答案 \* ALPHABETIC" & restart, False)
		Next
	End Sub

End Class
