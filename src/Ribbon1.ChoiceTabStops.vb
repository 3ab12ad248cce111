' Adds Word editing helpers to the ribbon class, all working through the shared _wordApp instance.
' One routine runs a find-and-replace-all over the whole active document. The other two walk
' wildcard matches inside the current selection. At each match they insert or replace text taken
' from the resource string table and add paragraph tab stops. Both selection routines record the
' selection end before searching and stop at the first match past it, because each successful
' Execute moves the selection onto the match.
Imports Microsoft.Office.Tools.Ribbon
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports System.Web.HttpUtility
Imports Microsoft.Office.Interop

Partial Public Class Ribbon1
    Inherits RibbonBase
    ''' <summary>
    ''' 替换
    ''' </summary>
    ''' <param name="findText">被替换的</param>
    ''' <param name="replaceText">替换为</param>
    Public Sub FindAndReplace(ByVal findText As String, Optional ByVal replaceText As String = "", Optional ByVal matchWildcards As Integer = 1)
        ' Works on doc.Range, the whole main text of the active document, so the current selection
        ' has no effect here.
        Dim doc As Word.Document = _wordApp.ActiveDocument
        With doc.Range.Find
            ' The default 1 turns wildcards on.
            .Execute(FindText:=findText, MatchWildcards:=matchWildcards, ReplaceWith:=replaceText, Replace:=Word.WdReplace.wdReplaceAll)
        End With
    End Sub
    ''' <summary>
    ''' Uses one Find object for three passes in order. Two single searches compute widths, then a
    ''' loop inserts text and tab stops after each of the first line breaks in the selection.
    ''' </summary>
    Public Sub 分2行()
        Dim anum As Integer
        Dim i As Integer = 1
        Dim selectionEnd As Integer = _wordApp.Selection.End
        Dim jj, ls As Integer
        With _wordApp.Selection.Find
            .ClearFormatting()
            .Text = Resources2.StringTable.awr(32624)
            .Replacement.Text = "\1"
            .MatchWildcards = True
            If .Execute() = True Then
                ' Takes the matched length without tabs, minus two, so a 12-character match gives
                ' 10 and anum becomes 39 - 10 = 29.
                anum = Len(Replace(.Parent.Text, ChrW(9), TextHelper.azf(""))) - 2
                anum = 39 - anum
                .Parent.MoveStart(Word.WdUnits.wdCharacter)
            End If
            .Text = Resources2.StringTable.awr(32638)
            .MatchWildcards = True
            If .Execute() = True Then
                jj = Len(.Parent.Text) - 2
                jj = 39 - jj
                ls = anum
                If ls > jj Then ls = jj - 7
                If ls > 20 Then ls = 20
                CallByName(.Parent, Resources2.StringTable.awr(29672), CallType.Method)
            End If
            ' Matches any single character followed by a manual line break, a two-character match.
            .Text = "(.)" & Chr(11)
            .MatchWildcards = True
            Do While .Execute() = True
                If .Parent.End > selectionEnd Then Exit Sub
                ' Shrinking the two-character match by two leaves an empty range at its start, so
                ' the next assignment inserts text instead of replacing the match.
                .Parent.End -= 2
                ' i counts matches: the first gets a tab stop at 5.13 cm, the second at double
                ' that distance, and the third gets a different inserted string.
                If i = 3 Then
                    .Parent.Text = Resources2.StringTable.awr(18012)
                Else
                    .Parent.Text = Resources2.StringTable.awr(26704)
                    If i = 2 Then
                        With _wordApp.Selection.ParagraphFormat
                            .TabStops.Add(_wordApp.CentimetersToPoints(10.256411F))
                        End With
                    Else
                        With _wordApp.Selection.ParagraphFormat.TabStops
                            .Add(_wordApp.CentimetersToPoints(5.1282053F))
                        End With
                    End If
                End If
                i = i + 1
                .Parent.MoveStart(0)
            Loop
        End With
    End Sub
    Public Sub AddTabStops(ByVal spareWidth As Object)
        Dim selectionEnd As Integer = _wordApp.Selection.End
        Dim i As Integer = 1
        Dim tabColumn As Integer
        With _wordApp.Selection.Find
            .ClearFormatting()
            .Text = Resources2.StringTable.awr(32684)
            .MatchWildcards = True
            Do While .Execute() = True
                ' Execute moves the selection onto each match, so selectionEnd, taken before
                ' searching, keeps the loop inside the original selection.
                If .Parent.End > selectionEnd Then Exit Sub
                ' Drops the last two matched characters from the range so the assignment below
                ' replaces only the part before them.
                .Parent.End -= 2
                .Parent.Text = Resources2.StringTable.awr(26704)
                ' Distance of the match from its paragraph start in characters, plus a quarter of
                ' spareWidth for each match so far; the Double result is rounded into Integer
                ' tabColumn.
                tabColumn = (_wordApp.Selection.End - _wordApp.Selection.Paragraphs.Item(1).Range.Start) + spareWidth * i / 4
                With _wordApp.Selection.ParagraphFormat.TabStops
                    ' Converts characters to centimetres at 15/39 cm each, so tabColumn = 26 gives 10 cm.
                    .Add(_wordApp.CentimetersToPoints(tabColumn * 15 / (39)))
                End With
                .Parent.MoveStart(0)
                ' With spareWidth = 8, the third match's tab stop lands 6 characters further out
                ' than its offset alone would give.
                i = i + 1
            Loop
        End With
    End Sub
End Class
