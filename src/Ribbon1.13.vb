Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Ribbon1
	Inherits RibbonBase

	Private Sub ReplaceInSelection(aa As Object, [as] As RibbonControlEventArgs) Handles 每个选项单独一行.Click
		_wordApp = CType(AddInHost.AddInContext.ThisAddIn.Application, Word.Application)
		Dim myRange As Word.Range

		' A bare cursor processes the whole document.
		myRange = IIf(_wordApp.Selection.Type = WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)

		'查找“、A”等情况 
		With myRange.Find
			' Must run before the general replace below, which keeps the matched text via ^& and
			' would leave the 、 in place; this pass drops it.
			.Execute(FindText:=ChrW(12289) & "A." & Chr(13), MatchWildcards:=1, ReplaceWith:=Chr(13) & "A." & Chr(13), Replace:=2)
		End With

		'查找顿号开始的 
		With myRange.Find
			.Execute(FindText:=ChrW(12289) & "[A-Z]\.", MatchWildcards:=1, ReplaceWith:=Chr(13) & "^&", Replace:=2)

		End With
	End Sub


	Private Sub ConvertBQuestionsToA(aa As Object, [as] As RibbonControlEventArgs) Handles B型题转A型题.Click
		B型题转A型题函数()
	End Sub

	Private Sub InsertAnswerSequence(aa As Object, [as] As RibbonControlEventArgs) Handles 自定义答案序列.Click

		' Same text the first Find in ReplaceInSelection matches.
		Dim customAnswer As String = ChrW(12289) & "A." & Chr(13)

		Dim toc As Boolean = _wordApp.Selection.Type = WdSelectionType.wdSelectionIP
		If toc Then
			_wordApp.Selection.InsertAfter(customAnswer)
			MsgBox("自定义答案序列添加成功")
			Exit Sub
		End If
		seq单选题带域设定答案序列处理()

	End Sub

End Class
