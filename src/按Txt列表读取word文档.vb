' A Word add-in form collects a list of document paths, shows each with its size, and opens them
' all in Word's running application. Paths can come from a txt file with one path per line, from
' clipboard text copied when the form loads, or from files dropped onto the list. The txt file's
' path is saved under the 批量打开/目录文件 key in CONFIG.ini when documents are opened. On load, that
' saved file is reloaded, but only if the clipboard added nothing. The Load handler records
' column-width ratios that the Resize handler then uses.
Imports Microsoft.Office.Interop

Public Class 按Txt列表读取word文档
    ''' <summary>
    ''' Width of the first column as a fraction of the form width, captured in Load. It stays 0
    ''' until then, which keeps Resize inactive.
    ''' </summary>
    Private 数据表比例1 As Double
    Private 数据表比例2 As Double
    ''' <summary>
    ''' CONFIG.ini sits in the application base directory and holds the remembered list-file path.
    ''' </summary>
    Private iniPath As String = System.AppDomain.CurrentDomain.BaseDirectory & "CONFIG.ini"
    Public Sub New()

        Me.InitializeComponent()
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub 上移_Click(sender As System.Object, e As System.EventArgs) Handles 上移.Click
        ' Sorting is switched off so that the swapped order is kept and not re-sorted.
        ListView1.Sorting = SortOrder.None
        If ListView1.FocusedItem Is Nothing Then
            Return
        End If
        Dim index As Integer = ListView1.FocusedItem.Index
        If index > 0 Then
            Dim tmp As ListViewItem

            ' Clones are written into the two slots rather than the item objects themselves, which
            ' the list still owns. Selection and focus then follow the moved entry, so repeated
            ' clicks keep moving it up.
            tmp = CType(ListView1.Items(index - 1).Clone, ListViewItem)
            ListView1.Items(index - 1) = CType(ListView1.Items(index).Clone, ListViewItem)
            ListView1.Items(index) = tmp
            ListView1.Items(index - 1).Selected = True
            ListView1.FocusedItem = ListView1.Items(index - 1)
            ListView1.Focus()
        End If
    End Sub

    Private Sub 下移_Click(sender As System.Object, e As System.EventArgs) Handles 下移.Click
        ListView1.Sorting = SortOrder.None
        If ListView1.FocusedItem Is Nothing Then
            Return
        End If
        Dim index As Integer = ListView1.FocusedItem.Index
        ' The last item cannot move down. For an index of 0 in a 3-item list, it swaps with index
        ' 1.
        If index < ListView1.Items.Count - 1 Then
            Dim tmp As ListViewItem


            tmp = CType(ListView1.Items(index + 1).Clone, ListViewItem)
            ListView1.Items(index + 1) = CType(ListView1.Items(index).Clone, ListViewItem)
            ListView1.Items(index) = tmp

            ListView1.Items(index + 1).Selected = True
            ListView1.FocusedItem = ListView1.Items(index + 1)
            ListView1.Focus()
        End If
    End Sub

    Private Sub 删除_Click(sender As System.Object, e As System.EventArgs) Handles 删除.Click
        If ListView1.FocusedItem Is Nothing Then
            MsgBox("请选择要删除的文档!")
            Return
        End If
        ' Only the focused item is removed, even if more than one is selected.
        ListView1.FocusedItem.Remove()
    End Sub

    Private Sub 清空_Click(sender As System.Object, e As System.EventArgs) Handles 清空.Click
        ListView1.Items.Clear()
    End Sub

    Private Sub 选择文件路径_Click(sender As System.Object, e As System.EventArgs) Handles 选择文件路径.Click
        Dim dlg As New OpenFileDialog()
        ' Strips any CR or LF left inside a line, so a stray carriage return does not make
        ' File.Exists fail.
        Dim Reg As New System.Text.RegularExpressions.Regex("[\r\n]")
        With dlg
            .Title = "Txt目录文件"
            .Filter = "目录文本|*.txt"
            .Multiselect = False
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                选择文本框.Text = dlg.FileName
            End If
        End With
        If Not IO.File.Exists(选择文本框.Text) Then
            Return
        End If
        ' The file is read in the system default encoding. Lines naming files that do not exist
        ' are skipped silently.
        Dim paths As String() = IO.File.ReadAllLines(选择文本框.Text, System.Text.Encoding.Default)

        For Each path As String In paths
            '过滤掉字符串中的所有换行符
            path = Reg.Replace(path, "")
            If (Not System.IO.File.Exists(path)) Then
                Continue For
            End If
            Dim fi As IO.FileInfo = New IO.FileInfo(path)
            Dim col As ListViewItem = ListView1.Items.Add(path)
            ' Size is in decimal megabytes rounded to two places. For example, 2,345,678 bytes
            ' gives 2.345678, shown as "2.35MB".
            col.SubItems.Add(Math.Round(fi.Length / 1000000, 2) & "MB")
        Next
    End Sub

    Private Sub 按Txt列表读取word文档_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The ratios come from the designer widths. For example, a 400-wide column on an 800-wide
        ' form gives 0.5.
        Me.数据表比例1 = CDbl(ListView1.Columns(0).Width) / CDbl(Me.Width)
        Me.数据表比例2 = CDbl(ListView1.Columns(1).Width) / CDbl(Me.Width)
        Dim Reg As New System.Text.RegularExpressions.Regex("[\r\n]")

        Dim paths As String = Clipboard.GetText()
        Dim 剪贴板已添加 As Integer = 0
        ' Clipboard text is used only if it contains CRLF, so a single copied path without a line
        ' break is ignored.
        If (InStr(paths, VbCrLf, CompareMethod.Binary) > 0) Then
            For Each path As String In Split(Clipboard.GetText(), VbCrLf, -1, CompareMethod.Binary)
                path = Reg.Replace(path, "")
                If (Not System.IO.File.Exists(path)) Then
                    Continue For
                End If
                Dim fi As IO.FileInfo = New IO.FileInfo(path)
                Dim col As ListViewItem = ListView1.Items.Add(path)
                col.SubItems.Add(Math.Round(fi.Length / 1000000, 2) & "MB")
                剪贴板已添加 = 1
            Next
        End If
        If (剪贴板已添加 = 0) Then
            paths = WordToolkit.INIRead("批量打开", "目录文件", Me.iniPath)
            If (System.IO.File.Exists(paths)) Then
                选择文本框.Text = paths

                Dim paths2 As String() = IO.File.ReadAllLines(Me.选择文本框.Text, System.Text.Encoding.Default)

                For Each path As String In paths2
                    '过滤掉字符串中的所有换行符
                    path = Reg.Replace(path, "")
                    If (Not System.IO.File.Exists(path)) Then
                        Continue For
                    End If
                    Dim fi As IO.FileInfo = New IO.FileInfo(path)
                    Dim col As ListViewItem = ListView1.Items.Add(path)
                    col.SubItems.Add(Math.Round(fi.Length / 1000000, 2) & "MB")
                Next
            End If
        End If
    End Sub

    Private Sub 批量打开_Click(sender As System.Object, e As System.EventArgs) Handles 批量打开.Click
        ' The current text-box path is saved before opening, so the next Load restores it.
        WordToolkit.INIWrite("批量打开", "目录文件", 选择文本框.Text, Me.iniPath)
        WordToolkit.INIRead("批量打开", "目录文件", Me.iniPath)
        Dim app As Word.Application = AddInHost.AddInContext.ThisAddIn.Application
        For Each item As Object In ListView1.Items
            ' Documents open in list order, so the up and down reordering sets the order in which
            ' Word opens them.
            app.Documents.Open(item.Text, Visible:=1)
        Next
        MsgBox(ListView1.Items.Count & "个文档打开完毕")
    End Sub

    Private Sub 选择文本框_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles 选择文本框.DragDrop
        Dim temp As String()
        temp = e.Data.GetData(DataFormats.FileDrop)
        选择文本框.Text = temp(0)
    End Sub

    Private Sub 选择文本框_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles 选择文本框.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            ' Without this, the control refuses the drop and DragDrop never fires.
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub ListView1_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        ' Unlike the txt and clipboard sources, dropped entries are added without an existence
        ' check.
        Dim files As String() = e.Data.GetData(DataFormats.FileDrop)
        For Each item As String In files
            Dim fi As IO.FileInfo = New IO.FileInfo(item)
            Dim col As ListViewItem = ListView1.Items.Add(item)
            col.SubItems.Add(Math.Round(fi.Length / 1000000, 2) & "MB")
        Next
    End Sub

    Private Sub ListView1_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub 按Txt列表读取word文档_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        If (Me.数据表比例1 > 0) Then
            ' The first column takes its share of the new width plus 1.1 times the second column's
            ' shortfall. For example, with width 800, ratios 0.5 and 0.2 and a second column of
            ' 150: 400 + (160 − 150) × 1.1 = 411.
            ListView1.Columns(0).Width = (Me.Width * Me.数据表比例1) + ((Me.Width * Me.数据表比例2) - ListView1.Columns(1).Width) * 1.1
        End If
    End Sub

End Class
