' Drives Word's Find over the current selection to format choice questions and to prefix matched
' text. FormatChoiceQuestions first measures two wildcard matches to pick a tab column. It then
' walks the numbered questions, alternating their font and adding tab stops. PrefixParagraphs
' walks matches of "图" and inserts a text prefix before every match except the first. Both loops
' stop once a match starts past the selection end recorded on entry.
Imports System.Windows.Forms
Imports Microsoft.Office.Tools.Ribbon
Imports word = Microsoft.Office.Interop.Word
Partial Public Class Ribbon1
    Inherits RibbonBase

    '########################
    '#####  选择题自动分行  #####
    '########################

    Private Sub OnAutoLayoutClick(sender As Object, e As RibbonControlEventArgs) Handles 选择题自动分行.Click
        选择题自动分行函数()
    End Sub
    Public Sub FormatChoiceQuestions()
        Dim matchNumber As Integer, selectionEnd As Integer
        Dim stemRoom As Integer, tabColumn As Integer

        matchNumber = 1
        ' The end is saved before any Find runs, because later steps select and move ranges, and
        ' the loop below needs the original bound.
        selectionEnd = Me._wordApp.Selection.End

        With Me._wordApp.Selection.Find
            .ClearFormatting()
            .Text = "([!^d][^013^011^s]{1,})([ABCD].)"
            .Replacement.Text = "^d\3"
            .MatchWildcards = True

            If .Execute() = True Then
                tabColumn = Len(.Parent.Text) - 2
                ' The column is 39 minus the match length less 2; for example, a 12-character
                ' match gives 39 - 10 = 29.
                tabColumn = 39 - tabColumn
                '上下标会导致计算错误

                .Parent.Move(Word.WdUnits.wdCharacter)
            End If

            .Text = "([0-9]+)(．*[ABCD].)"
            .MatchWildcards = True
            If .Execute() = True Then
                stemRoom = Len(.Parent.Text) - 2
                stemRoom = 39 - stemRoom

                ' The column is clamped twice. With a column of 29 and a stemRoom of 25, it
                ' becomes 25 - 7 = 18, and any column above 20 is capped at 20.
                If tabColumn > stemRoom Then
                    tabColumn = stemRoom - 7
                End If
                If tabColumn > 20 Then
                    tabColumn = 20
                End If
                .Parent.Select()
            End If


            .Text = "$([0-9]+)．(*)([ABCD].)"
            .MatchWildcards = True

            While (.Execute() = True)

                ' Find can run past the user's selection, so matches that start after the saved
                ' end are not formatted.
                If (.Parent.Start > selectionEnd) Then
                    Exit While
                End If

                ' This widens the match two characters to the left so they take the font too.
                .Parent.Start = .Parent.Start - 2

                ' Since matchNumber starts at 1, the first match gets 隶书 plus a tab stop, and the fonts
                ' alternate after that.
                If ((matchNumber / 2 = Int(matchNumber / 2))) Then
                    .Parent.Font.Name = "汉仪楷体简"
                Else
                    .Parent.Font.Name = "隶书"

                    With Me._wordApp.Selection.ParagraphFormat.TabStops
                        ' The column count is scaled by 15/39 into centimetres, so a column of 20
                        ' places the tab stop at about 7.69 cm.
                        .Add(Me._wordApp.CentimetersToPoints(tabColumn * 15 / 39))
                    End With
                End If


                matchNumber = matchNumber + 1
                .Parent.Move(0)
            End While

        End With

    End Sub

    '############################
    '#####  选择题自动分行结束  ###########
    '############################

    Public Sub PrefixParagraphs()
        Dim matchNumber As Integer, selectionEnd As Integer

        selectionEnd = Me._wordApp.Selection.End
        matchNumber = 1
        With Me._wordApp.Selection.Find

            .ClearFormatting()
            .Text = "图"
            .MatchWildcards = True

            While (.Execute() = True)

                If (.Parent.Start > selectionEnd) Then

                    Exit While
                End If

                ' A matchNumber of 1 marks the first match, which is left unchanged; only the
                ' second and later matches receive the prefix.
                If matchNumber > 1 Then
                    .Parent.Text = "汉仪楷体简" & .Parent.Text
                    .Parent.Move(0)
                End If

                matchNumber = matchNumber + 1
            End While

        End With

    End Sub

End Class
