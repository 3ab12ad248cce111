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
        Dim a As Integer, b As Integer, c As Integer
        Dim d As Integer, e As Integer

        a = 1 : b = 1
        ' The end of the original selection is kept before Find starts moving the selection from
        ' match to match; this is the loop's stop point.
        c = Me._wordApp.Selection.End

        With Me._wordApp.Selection.Find
            .ClearFormatting()
            .Text = "([!^d][^013^011^s]{1,})([ABCD].)"
            .Replacement.Text = "^d\3"
            .MatchWildcards = True

            If .Execute() = True Then
                e = Len(.Parent.Text) - 2
                ' The tab width comes from the line length: a 12-character match gives 39 - 10 =
                ' 29.
                e = 39 - e
                '上下标会导致计算错误

                .Parent.Move(Word.WdUnits.wdCharacter)
            End If

            .Text = "([0-9]+)(．*[ABCD].)"
            .MatchWildcards = True
            If .Execute() = True Then
                d = Len(.Parent.Text) - 2
                d = 39 - d

                ' The result is kept below the second measure minus 7 and never above 20, so 20
                ' gives a tab stop at 20 * 15 / 39 ≈ 7.69 cm.
                If e > d Then
                    e = d - 7
                End If
                If e > 20 Then
                    e = 20
                End If
                .Parent.Select()
            End If


            .Text = "$([0-9]+)．(*)([ABCD].)"
            .MatchWildcards = True

            While (.Execute() = True)

                If (.Parent.Start > c) Then
                    Exit While
                End If

                ' This widens the match two characters to the left so they take the font too.
                .Parent.Start = .Parent.Start - 2

                ' Since a starts at 1, the first match gets 隶书 plus a tab stop, and the fonts
                ' alternate after that.
                If ((a / 2 = Int(a / 2))) Then
                    .Parent.Font.Name = "汉仪楷体简"
                Else
                    .Parent.Font.Name = "隶书"

                    With Me._wordApp.Selection.ParagraphFormat.TabStops
                        .Add(Me._wordApp.CentimetersToPoints(e * 15 / 39))
                    End With
                End If


                a = a + 1
                .Parent.Move(0)
                b = b + 1
            End While

        End With

    End Sub

    '############################
    '#####  选择题自动分行结束  ###########
    '############################

    Public Sub PrefixParagraphs()
        Dim a As Integer, b As Integer

        b = Me._wordApp.Selection.End
        a = 1
        With Me._wordApp.Selection.Find

            .ClearFormatting()
            .Text = "图"
            .MatchWildcards = True

            While (.Execute() = True)

                If (.Parent.Start > b) Then

                    Exit While
                End If

                ' The first match is left unchanged; only later ones get the prefix.
                If a > 1 Then
                    .Parent.Text = "汉仪楷体简" & .Parent.Text
                    .Parent.Move(0)
                End If

                a = a + 1
            End While

        End With

    End Sub

End Class
