' Collects Word file names from one folder into a list box, lets the user reorder or remove them,
' and then inserts each file into a new Word document, in list order. Files come from a
' multi-select picker or from a drag-drop. TXTPath holds the shared folder prefix, and ListBox1
' holds names relative to it. 列表文件名 is an array that mirrors the list order for the move and
' delete handlers. Merging is enabled once files are added, and it and the section-break option
' both require WordToolkit.登录状态 to be true.
Imports System.Reflection
Imports Word = Microsoft.Office.Interop.Word
Imports WordAddIn.Support

Public Class 文档合并
    Dim 列表文件名 As String()
    Private Sub 添加文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加文件.Click
        ' Uses Word's own file picker, limited to .docx and .doc files, with several files
        ' selectable at once.
        With GlobalState.WordApplication.FileDialog(Microsoft.Office.Core.MsoFileDialogType.msoFileDialogFilePicker)
            .Filters.Clear()
            .Filters.Add("Word文档(*.docx)", "*.Docx", 1)
            .Filters.Add("Word文件(*.Doc)", "*.Doc", 1)
            .AllowMultiSelect = True
            '显示文件选择器
            If .Show = True Then
                '初始化
                If TXTPath.Text <> "" And .InitialFileName <> TXTPath.Text Then
                    '清空列表
                    With ListBox1.Items
                        ' The list is cleared only when a previous prefix exists and differs from
                        ' the picker's folder, because every item must share the single prefix in
                        ' TXTPath.
                        .Clear()
                    End With
                End If

                Dim 文件名 As String
                ' Each selected path loses its InitialFileName prefix, for example 11 characters
                ' of C:\d\a.docx minus the 5 of C:\d\ keeps the rightmost 6, a.docx.
                For t As Integer = 1 To .SelectedItems.Count
                    文件名 = Microsoft.VisualBasic.Right(.SelectedItems(t), Len(.SelectedItems(t)) - Len(.InitialFileName))
                    Me.ListBox1.Items.Add(文件名)
                Next t

                ' The merge rebuilds full paths as TXTPath.Text plus the list item, so this prefix
                ' must match the stored names.
                TXTPath.Text = .InitialFileName '小路径赋值
                Me.Text = "文档合并 - 当前列表中有 " & ListBox1.Items.Count
                ' 列表文件名 mirrors the list order, and the move and delete handlers work on it, so it
                ' is rebuilt after every add.
                ReDim 列表文件名(0 To (ListBox1.Items.Count - 1))
                For rt1 As Integer = 0 To ListBox1.Items.Count - 1
                    列表文件名(rt1) = ListBox1.Items.Item(rt1)
                Next
                开始合并.Enabled = True '开始合并激活
            Else
                Exit Sub
            End If
        End With
    End Sub

    Private Sub 上移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移.Click
        Dim 原序号 As Integer
        Try
            ' The first item or no selection (index -1) cannot move up.
            If ListBox1.Items.Count > 0 And ListBox1.SelectedIndex > 0 Then
                原序号 = ListBox1.SelectedIndex
                ' Swaps the selected entry with the one above in 列表文件名, and then refills the list
                ' box from the array.
                Dim temp = 列表文件名(ListBox1.SelectedIndex).ToString
                列表文件名(ListBox1.SelectedIndex) = 列表文件名(ListBox1.SelectedIndex - 1)
                列表文件名(ListBox1.SelectedIndex - 1) = temp
                ListBox1.Items.Clear()
                For rt1 As Integer = 0 To 列表文件名.Count
                    ' Entries of one character or fewer are skipped, so the blank slots left at
                    ' the end of 列表文件名 by 删除选定 never come back as list items.
                    If 列表文件名(rt1).ToString.Length > 1 Then ListBox1.Items.Add(列表文件名(rt1))
                Next
                ' The selection follows the moved item to 原序号 - 1, and the Catch applies the same
                ' index.
                ListBox1.SelectedIndex = 原序号 - 1
            End If
        Catch ex As Exception
            ListBox1.SelectedIndex = 原序号 - 1
        End Try
    End Sub

    Private Sub 下移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移.Click
        Dim 原序号 As Integer
        Try
            ' The last item cannot move down.
            If ListBox1.Items.Count > 0 And ListBox1.SelectedIndex < (ListBox1.Items.Count - 1) Then
                原序号 = ListBox1.SelectedIndex
                Dim temp = 列表文件名(ListBox1.SelectedIndex).ToString
                列表文件名(ListBox1.SelectedIndex) = 列表文件名(ListBox1.SelectedIndex + 1)
                列表文件名(ListBox1.SelectedIndex + 1) = temp
                ListBox1.Items.Clear()
                For rt1 As Integer = 0 To 列表文件名.Count
                    If 列表文件名(rt1).ToString.Length > 1 Then ListBox1.Items.Add(列表文件名(rt1))
                Next
                ' The selection follows the moved item to 原序号 + 1, and the Catch applies the same
                ' index.
                ListBox1.SelectedIndex = 原序号 + 1
            End If
        Catch ex As Exception
            ListBox1.SelectedIndex = 原序号 + 1
        End Try
    End Sub

    Private Sub 删除选定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选定.Click
        If ListBox1.Items.Count > 0 And ListBox1.SelectedIndex >= 0 Then

            Dim 偏移 As Integer
            偏移 = 1
            ' 起点 is the slot just after the selection, so the loop copies each later entry one
            ' slot left.
            Dim 起点 As Integer = ListBox1.SelectedIndex + 偏移
            Dim 末位 As Integer = ListBox1.Items.Count - 1
            Dim 位置 As Integer
            ' Shifts later entries left over the deleted one, so 列表文件名 keeps its length with a
            ' blank last slot, for example {a,b,c} minus a gives {b,c,""}.
            For 位置 = (起点) To 末位
                列表文件名(位置 - 1) = 列表文件名(位置)
            Next 位置
            ' After the loop 位置 equals the old item count, so this blanks the last used slot.
            列表文件名(位置 - 1) = ""
            ' Only the list box shrinks, and the array keeps its length with a blank tail.
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
            Me.Text = "文档合并 - 当前列表中有 " & ListBox1.Items.Count

            '文件全部删除后合并按钮失效
            If ListBox1.Items.Count = 0 Then 开始合并.Enabled = False
        End If

    End Sub

    Private Sub 清空列表_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清空列表.Click
        ListBox1.Items.Clear()
        Me.Text = "文档合并 - 当前列表中有 " & ListBox1.Items.Count
        ' Leaves a one-slot array holding Nothing, and merging stays disabled until files are
        ' added again.
        ReDim 列表文件名(0 To 0)
        开始合并.Enabled = False
    End Sub


    Private Sub 开始合并_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始合并.Click

        ' Merging is refused unless the login flag is set.
        Dim vp = Not WordToolkit.登录状态
        If vp = True Then
            MsgBox("请先在【我的账户】中登录系统，若还未注册，请留意群微软Word2010实用工具箱版通知")
            Exit Sub
        End If

        If ListBox1.Items.Count > 0 Then
            开始合并.Enabled = True
            ' Rebinds the shared application reference to the add-in host's Word instance before
            ' the new document is created.
            GlobalState.WordApplication = AddInHost.AddInContext.ThisAddIn.Application
            Dim 新文档 As Word.Document
            新文档 = GlobalState.WordApplication.Documents.Add(Type.Missing, Type.Missing, Type.Missing, True)
            Dim t As Integer
            ' Runs only to Count - 2, so breaks fall between files and never after the last one.
            ' With 3 files, t takes 0 and 1 here, ends at 2, and the third file is inserted on its
            ' own line. If both boxes are checked, a page break comes before the section break.
            For t = 0 To ListBox1.Items.Count - 2
                GlobalState.WordApplication.Selection.InsertFile(TXTPath.Text & ListBox1.Items.Item(t), Missing.Value, Missing.Value, Missing.Value, Missing.Value)
                If 分页符.Checked = True Then
                    GlobalState.WordApplication.Selection.InsertBreak(Word.WdBreakType.wdPageBreak)
                End If
                If 分节符.Checked = True Then
                    GlobalState.WordApplication.Selection.InsertBreak(Word.WdBreakType.wdSectionBreakNextPage)
                End If
            Next t
            ' Inserts the final file using the loop's end value of t, which is 0 when there is
            ' only one file.
            GlobalState.WordApplication.Selection.InsertFile(TXTPath.Text & ListBox1.Items.Item(t), Missing.Value, Missing.Value, Missing.Value, Missing.Value)
        End If
        ' The form hides and reports completion even when the list was empty.
        Me.Hide()
        MessageBox.Show("文档合并完成！", "提示")
    End Sub

    Private Sub 分节符_CheckedChanged(sender As Object, e As EventArgs) Handles 分节符.CheckedChanged
        Dim vp = Not WordToolkit.登录状态
        ' An unlogged user cannot keep section breaks on, and unticking re-raises this event
        ' without the message.
        If vp = True AndAlso 分节符.Checked Then
            MsgBox("请先在【我的账户】中登录系统，若还未注册，请留意群微软Word2010实用工具箱版通知")
            分节符.Checked = False : Exit Sub
        End If
    End Sub

    Private Sub ListBox1_DragEnter(sender As Object, e As DragEventArgs) Handles ListBox1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops are accepted, with no filter on extension.
            e.Effect = DragDropEffects.All

        End If
    End Sub

    Private Sub ListBox1_DragDrop(sender As Object, e As DragEventArgs) Handles ListBox1.DragDrop

        '获取拖放的所有文件路径
        Dim 拖放文件 As String()
        拖放文件 = e.Data.GetData(DataFormats.FileDrop)

        '小路径赋值
        TXTPath.Text = System.IO.Path.GetDirectoryName(拖放文件(0))
        ' GetDirectoryName returns no trailing separator except at a root, and the merge joins the
        ' prefix and name directly, so one is added.
        If Not TXTPath.Text.EndsWith("\") Then TXTPath.Text &= "\"
        ' A drop replaces the list. The prefix comes from the first file, so all dropped files are
        ' treated as if they are in its folder.
        ListBox1.Items.Clear()

        For i As Integer = 0 To 拖放文件.Length - 1
            Dim fileName As String = System.IO.Path.GetFileName(拖放文件(i))
            ListBox1.Items.Add(fileName)
        Next

        Me.Text = "文档合并 - 当前列表中有 " & ListBox1.Items.Count

        ReDim 列表文件名(0 To (ListBox1.Items.Count - 1))

        For rt1 As Integer = 0 To ListBox1.Items.Count - 1
            列表文件名(rt1) = ListBox1.Items.Item(rt1)
        Next
        开始合并.Enabled = True
    End Sub

End Class
