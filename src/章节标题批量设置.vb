' Applies Word heading styles in bulk from a dialog where each level checkbox enables the style
' combo box beside it. On confirm, every paragraph of the active document is tested against the
' ticked levels in order and styled by the first match. A separate button builds a
' table-of-contents switch from the level box, inserts it at the selection and updates fields; the
' confirm pass can also trigger it. The pin button toggles TopMost and swaps its caption to track
' state.
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Word
Imports Resources2
Imports WordAddIn.Support
Public Class 章节标题批量设置

    ''' <summary>
    ''' 确定_Click has no Handles clause, so this AddHandler is its only wiring; dropping it leaves
    ''' the confirm button inert.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler 确定.Click, AddressOf 确定_Click
    End Sub

    ''' <summary>
    ''' Like the five handlers below, this enables the combo box for Checked and Indeterminate
    ''' alike, since only Unchecked disables it.
    ''' </summary>
    Private Sub 第一章_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 第一章.CheckedChanged
        If 第一章.CheckState <> CheckState.Unchecked Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
    End Sub

    Private Sub 第一节_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 第一节.CheckedChanged
        If 第一节.CheckState <> CheckState.Unchecked Then
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
    End Sub

    Private Sub 一_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 一.CheckedChanged
        If 一.CheckState <> CheckState.Unchecked Then
            ComboBox3.Enabled = True
        Else
            ComboBox3.Enabled = False
        End If
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.CheckState <> CheckState.Unchecked Then
            ComboBox4.Enabled = True
        Else
            ComboBox4.Enabled = False
        End If
    End Sub
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.CheckState <> CheckState.Unchecked Then
            ComboBox5.Enabled = True
        Else
            ComboBox5.Enabled = False
        End If
    End Sub
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.CheckState <> CheckState.Unchecked Then
            ComboBox6.Enabled = True
        Else
            ComboBox6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Gives each paragraph that matches a ticked level the style chosen beside it, then inserts the
    ''' table of contents when asked. A level's pattern is its caption ("第一章", "第一节", "一、"...):
    ''' the numerals in it stand for any numeral, matched at the paragraph's start.
    ''' </summary>
    Private Sub 确定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The order of this array sets priority: the Exit For below stops at the first ticked
        ' level whose pattern matches.
        Dim 级别 = {(第一章, ComboBox1), (第一节, ComboBox2), (一, ComboBox3), (CheckBox4, ComboBox4), (CheckBox5, ComboBox5), (CheckBox6, ComboBox6)}
        For Each para As Word.Paragraph In GlobalState.WordApplication.ActiveDocument.Paragraphs
            Dim text As String = para.Range.Text
            ' Both ASCII and full-width spaces are removed, so "第 一 章" still meets the
            ' start-anchored pattern.
            If 忽略空格.Checked Then text = text.Replace(" ", "").Replace("　", "")
            For Each lv In 级别
                ' Example: caption "第一章" escapes unchanged, and its numeral becomes the class,
                ' giving "^第[一二…0-9]+章", which matches "第十二章 总论"; caption "一、" gives
                ' "^[一二…0-9]+、".
                Dim pattern As String = "^" & System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Escape(lv.Item1.Text), "[一二三四五六七八九十百零〇0-9]+", "[一二三四五六七八九十百零〇0-9]+")
                ' Checked is tested first, so unticked levels skip the regex entirely.
                If lv.Item1.Checked AndAlso System.Text.RegularExpressions.Regex.IsMatch(text, pattern) Then
                    ' Both conversions run before the style is set, so list numbers and field
                    ' results stay in the paragraph as plain text.
                    If 处理自动编号.Checked Then para.Range.ListFormat.ConvertNumbersToText()
                    If 处理域.Checked Then para.Range.Fields.Unlink()
                    para.Range.Style = lv.Item2.Text
                    Exit For
                End If
            Next
        Next
        ' This runs after styling, so the inserted contents sees the new headings when its fields
        ' update.
        If 光标位置插入目录.Checked Then Button2_Click(Button2, EventArgs.Empty)
        Me.Close()
    End Sub

    Private Sub 取消_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 取消.Click
        Me.Close()
    End Sub

    Private Sub 章节标题批量设置_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Screen updating is switched back on when the dialog loads, so the document redraws while
        ' it is open.
        GlobalState.WordApplication.ScreenUpdating = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim 目录最大层级 As String = 目录级别.Text
        Dim isNumResult As Boolean = IsNumeric(目录最大层级)
        ' A numeric level such as "3" becomes "3", then string-table separator 6800, then "3"
        ' again; any other text passes through unchanged.
        If isNumResult = True Then
            目录最大层级 = 目录最大层级 & StringTable.GetString(6800) & 目录最大层级
        End If
        ' Screen updating stays off across the command, insertion and field update, then returns
        ' on at the end.
        GlobalState.WordApplication.ScreenUpdating = False
        GlobalState.WordApplication.Run(StringTable.GetString(11618))
        ' InsertAfter extends the selection over the new text, so the Fields.Update call that
        ' follows reaches the inserted field.
        GlobalState.WordApplication.Selection.InsertAfter(StringTable.GetString(11654) & 目录最大层级)
        GlobalState.WordApplication.Selection.Fields.Update()
        GlobalState.WordApplication.ScreenUpdating = True
    End Sub

    Public Sub my置顶(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 置顶.Click

        ' The caption doubles as the pin state: matching string 4428 means not pinned yet, and
        ' each click swaps caption and TopMost together.
        If 置顶.Text = StringTable.GetString(4428) Then
            置顶.Text = StringTable.GetString(4848)
            Me.TopMost = True

        Else
            置顶.Text = StringTable.GetString(4428)
            Me.TopMost = False
        End If
    End Sub
End Class
