' Previews and applies batch file renames from a grid whose column 0 holds each file's current
' name, column 1 the proposed name and column 2 its folder with a trailing backslash. Files arrive
' through an open-file dialog or by drag and drop. The editing controls' change events recompute
' column 1 row by row, first calling 恢复初始状态 so that an edit starts again from the snapshot in Garr
' and does not stack on its own previous output. Switching an operation's check box clears Garr,
' so the preview current at that moment becomes the base for the next operation; this is how
' operations chain. When IsRestored is set, operations start from column 0 instead. 执行 renames
' each changed file on disk from column 0 to column 1, and 撤销 renames column 1 back to column 0.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class ZL文件批量重命名

    ''' <summary>
    ''' When True, operations take their input from column 0, the names as loaded, and 恢复初始状态 copies
    ''' column 0 into column 1. When False, the input is the snapshot in Garr. PictureBox1 flips it.
    ''' </summary>
    Public IsRestored As Boolean
    ''' <summary>
    ''' Snapshot of column 1 indexed by row, taken when an operation starts with Garr empty. Later
    ''' edits restore column 1 from it, so repeated keystrokes don't compound. Setting it to Nothing
    ''' discards the snapshot.
    ''' </summary>
    Public Garr() As String
    ''' <summary>
    ''' Back colour of Label24, captured on the first click of either toggle label. It serves as the
    ''' "off" colour for both Label24 and 是否包含当前字符, while bright green (0,255,0) means on.
    ''' </summary>
    Dim lastcolor As Color

    ''' <summary>
    ''' Puts column 1 back to the base an operation should start from. With IsRestored False and a
    ''' snapshot present, column 1 is reset from Garr. With no snapshot, the current column 1 is
    ''' copied into Garr unchanged, so the present preview becomes the base. With IsRestored True,
    ''' column 1 is reset to column 0 and Garr is not touched.
    ''' </summary>
    Public Sub 恢复初始状态()
        ' n is the last row handled; like the operation loops, this leaves out the grid's final
        ' row.
        Dim n As Integer = DataGridView1.Rows.Count - 2
        If IsRestored = False Then
            If Join(Garr, "") <> "" Then
                For i As Integer = 0 To n
                    ' Rows added after the snapshot was taken join it with their own names.
                    If i > UBound(Garr) Then
                        ReDim Preserve Garr(i)
                        Garr(i) = DataGridView1.Rows(i).Cells(1).Value
                    End If
                    DataGridView1.Rows(i).Cells(1).Value = Garr(i)
                Next
            Else
                ' Garr is sized to exactly the rows present now, so rows added later are taken in
                ' by the UBound branch above.
                ReDim Garr(n)
                For i As Integer = 0 To n
                    Garr(i) = DataGridView1.Rows(i).Cells(1).Value
                Next
            End If
        Else
            For i As Integer = 0 To n
                DataGridView1.Rows(i).Cells(1).Value = DataGridView1.Rows(i).Cells(0).Value
            Next
        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        恢复初始状态0()
    End Sub

    ''' <summary>
    ''' Throws away every preview edit by copying column 0 into column 1 for all rows, the final
    ''' grid row included. Garr is left as it was.
    ''' </summary>
    Public Sub 恢复初始状态0()
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells(1).Value = DataGridView1.Rows(i).Cells(0).Value
        Next
    End Sub

    ''' <summary>
    ''' Unchecking also turns off the case-insensitive flag by giving Label24 its off colour again.
    ''' Checking takes a fresh snapshot, so replacements start from the current preview.
    ''' </summary>
    Private Sub 替换_CheckedChanged(sender As Object, e As EventArgs) Handles 替换.CheckedChanged
        If 替换.Checked = False Then
            Label24.Enabled = False
            Label24.BackColor = lastcolor
        Else
            ' Clearing Garr makes the 恢复初始状态 call below copy the current column 1 into a new
            ' snapshot instead of rolling back to the old one.
            Garr = Nothing
            恢复初始状态()
        End If
    End Sub
    ''' <summary>
    ''' Re-snapshots only when checked; unchecking leaves Garr as it is.
    ''' </summary>
    Private Sub 替换正数_CheckedChanged(sender As Object, e As EventArgs) Handles 替换正数.CheckedChanged
        If 替换正数.Checked = False Then
        Else
            Garr = Nothing
            恢复初始状态()
        End If
    End Sub
    ''' <summary>
    ''' Re-snapshots on both checking and unchecking. The insertion and deletion boxes below do the
    ''' same.
    ''' </summary>
    Private Sub 倒数_替换_CheckedChanged(sender As Object, e As EventArgs) Handles 替换倒数.CheckedChanged
        Garr = Nothing
        恢复初始状态()
    End Sub
    Private Sub 正数_插入_CheckedChanged(sender As Object, e As EventArgs) Handles 插入开头.CheckedChanged
        Garr = Nothing
        恢复初始状态()
    End Sub
    Private Sub 倒数_插入_CheckedChanged(sender As Object, e As EventArgs) Handles 插入末尾.CheckedChanged
        Garr = Nothing
        恢复初始状态()
    End Sub
    Private Sub 正数_删除_CheckedChanged(sender As Object, e As EventArgs) Handles 删除开头.CheckedChanged
        Garr = Nothing
        恢复初始状态()
    End Sub
    Private Sub 倒数_删除_CheckedChanged(sender As Object, e As EventArgs) Handles 删除末尾.CheckedChanged
        Garr = Nothing
        恢复初始状态()
    End Sub
    ''' <summary>
    ''' The marker-inclusion toggle matters only to the two marker deletions. It is enabled while
    ''' this box is checked, and disabled and set back to off when the box is unchecked.
    ''' </summary>
    Private Sub 第一个标志删除_CheckedChanged(sender As Object, e As EventArgs) Handles 删除开头到标志.CheckedChanged
        If 删除开头到标志.Checked = True Then
            是否包含当前字符.Enabled = True
        Else
            是否包含当前字符.Enabled = False
            是否包含当前字符.BackColor = lastcolor
        End If
        Garr = Nothing
        恢复初始状态()
    End Sub
    ''' <summary>
    ''' Same enabling rule for the shared toggle as 删除开头到标志.
    ''' </summary>
    Private Sub 第二个标志删除_CheckedChanged(sender As Object, e As EventArgs) Handles 删除末尾到标志.CheckedChanged
        If 删除末尾到标志.Checked = True Then
            是否包含当前字符.Enabled = True
        Else
            是否包含当前字符.Enabled = False
            是否包含当前字符.BackColor = lastcolor
        End If
        Garr = Nothing
        恢复初始状态()
    End Sub
    ''' <summary>
    ''' 开头编号 and 末尾编号 exclude each other. Checking one unchecks the other, whose handler then leaves
    ''' early on its False state, so only one re-snapshot runs.
    ''' </summary>
    Private Sub 开头编号_CheckedChanged(sender As Object, e As EventArgs) Handles 开头编号.CheckedChanged
        If 开头编号.Checked = False Then
            Exit Sub
        Else
            末尾编号.Checked = False
        End If
        Garr = Nothing
        恢复初始状态()
    End Sub

    Private Sub 末尾编号_CheckedChanged(sender As Object, e As EventArgs) Handles 末尾编号.CheckedChanged
        If 末尾编号.Checked = False Then
            Exit Sub
        Else
            开头编号.Checked = False
        End If
        Garr = Nothing
        恢复初始状态()
    End Sub
    '添加文件
    Private Sub 添加文件_Click(sender As Object, e As EventArgs) Handles 添加文件.Click
        Dim ofg As New OpenFileDialog
        With ofg
            .Multiselect = True
            .Filter = "*所有文件|*.*"
        End With
        If ofg.ShowDialog = DialogResult.OK Then
            Dim i As Integer, d As String, dd As IO.FileInfo, n As Integer, m As Integer
            Dim FileNames = ofg.FileNames
            n = 0
            m = DataGridView1.Columns.Count
            ' Rows.Count - 1 is the index the first new row takes while the grid keeps a trailing
            ' row that the loops here leave out. Each further file lands n rows later.
            i = DataGridView1.Rows.Count - 1
            For Each d In FileNames
                dd = New IO.FileInfo(d)
                DataGridView1.Rows.Add()
                ' Both name columns start equal, so an untouched row is skipped by 执行.
                DataGridView1.Rows(n + i).Cells(0).Value = Path.GetFileName(d)
                DataGridView1.Rows(n + i).Cells(1).Value = Path.GetFileName(d)
                ' Stores the directory with a trailing backslash. A root parent such as "C:\"
                ' already ends in one, so it is not doubled.
                DataGridView1.Rows(n + i).Cells(2).Value = Directory.GetParent(d).ToString.TrimEnd("\"c) + "\"
                n += 1
            Next d
        End If
    End Sub
    '清空
    Private Sub 清空_Click(sender As Object, e As EventArgs) Handles 清空.Click
        DataGridView1.Rows.Clear()
        ' Also drops the snapshot, so the next operation doesn't restore names into rows that no
        ' longer match.
        Garr = Nothing
    End Sub
    '撤销
    Private Sub 撤销_Click(sender As Object, e As EventArgs) Handles 撤销.Click
        Dim i, n As Integer
        ' i = n - 1 stops the loop before the grid's final row, the same range that 执行 renames.
        n = DataGridView1.Rows.Count - 1
        i = n - 1
        Dim 未完成 As String = ""
        For j As Integer = 0 To i
            ' Undo expects column 1 to hold the names now on disk and column 0 the names before
            ' 执行. Changing the preview after executing changes which files it looks for. As in
            ' 执行, unchanged names are skipped and a file that can't be renamed is listed.
            Try
                If DataGridView1.Rows(j).Cells(1).Value <> DataGridView1.Rows(j).Cells(0).Value Then Rename(DataGridView1.Rows(j).Cells(2).Value & DataGridView1.Rows(j).Cells(1).Value, DataGridView1.Rows(j).Cells(2).Value & DataGridView1.Rows(j).Cells(0).Value)
            Catch ex As Exception
                未完成 = 未完成 & vbCrLf & DataGridView1.Rows(j).Cells(1).Value & "：" & ex.Message
            End Try
        Next
        ' A blank 未完成 means every changed row was renamed back; otherwise each failure was added
        ' on its own line.
        If 未完成 = "" Then
            MsgBox("已撤销至原始文件名。")
        Else
            MsgBox("以下文件未能撤销：" & 未完成)
        End If
    End Sub
    '执行
    Private Sub 执行_Click(sender As Object, e As EventArgs) Handles 执行.Click
        ' While WordToolkit.登录状态 is False, only the activation notice is shown and no file is
        ' renamed.
        If WordToolkit.登录状态 = False Then
            Dim MsgBoxResult As MsgBoxResult
            MsgBoxResult = MsgBox("当前软件未激活，请到提取软件获取激活密钥。部分功能仅对付费用户开放，三十元终身可用，可到提取中心购买。感谢支持！", MsgBoxStyle.OkOnly)
        Else
            Dim inum, Y As Integer
            Y = DataGridView1.Rows.Count - 1
            inum = Y - 1
            Dim 未完成 As String = ""
            For j As Integer = 0 To inum
                ' Column 2 ends with a backslash, so plain concatenation gives the full path. A name
                ' left as it was is skipped; a file that can't be renamed (its new name taken, or
                ' the file gone) is listed, and the batch goes on.
                Try
                    ' Renames run one row at a time in grid order. A swap in one batch,
                    ' a.txt→b.txt and b.txt→a.txt, therefore fails on both rows, because each
                    ' target still exists when its rename is tried.
                    If DataGridView1.Rows(j).Cells(0).Value <> DataGridView1.Rows(j).Cells(1).Value Then Rename(DataGridView1.Rows(j).Cells(2).Value & DataGridView1.Rows(j).Cells(0).Value, DataGridView1.Rows(j).Cells(2).Value & DataGridView1.Rows(j).Cells(1).Value)
                Catch ex As Exception
                    未完成 = 未完成 & vbCrLf & DataGridView1.Rows(j).Cells(0).Value & "：" & ex.Message
                End Try
            Next
            If 未完成 = "" Then
                MsgBox("已完成重命名。")
            Else
                MsgBox("以下文件未能重命名：" & 未完成)
            End If
        End If
    End Sub
    '二值替换数据计算
    Private Sub 查找_TextChanged(sender As Object, e As EventArgs) Handles 查找.TextChanged
        ' Recomputes the find-and-replace preview for every file row whenever either text box or a
        ' regex option changes. It first restores column 1, so each keystroke starts again from
        ' the base and not from the last replacement.
        Dim s As String
        恢复初始状态()
        Dim findStr As String = 查找.Text
        Dim replStr As String = 替换为.Text
        Dim i As Integer = 0
        Dim filext As String
        Dim MyString As String
        Dim j As Integer
        j = DataGridView1.Rows.Count - 2
        ' A snapshot is taken only when none exists, so typing further characters keeps replacing
        ' from the same base.
        If Join(Garr, "") = "" Then
            ReDim Garr(j)
            For i = 0 To j
                Garr(i) = DataGridView1.Rows(i).Cells(1).Value
            Next
        End If
        For i = 0 To j
            ' With IsRestored the input is column 0; otherwise it is this row's snapshot entry.
            If IsRestored = True Then
                s = DataGridView1.Rows(i).Cells(0).Value
            Else
                s = Garr(i)
            End If
            ' With 处理扩展名 unchecked, only the stem is edited and the extension is added back below.
            ' For example, "report_v1.txt" with "v1"→"final" gives "report_final.txt", and a
            ' search for "txt" can't touch the extension.
            If 处理扩展名.Checked = True Then
                filext = Path.GetFileName(s)
            Else
                filext = Path.GetFileNameWithoutExtension(s)
            End If
            Try
                If 正则替换.Checked Then
                    ' A bright green Label24 means case-insensitive matching; any other colour
                    ' matches case exactly. Plain mode uses VB Replace, which compares
                    ' case-sensitively by default.
                    If (Label24.BackColor = Color.FromArgb(0, 255, 0)) Then
                        MyString = Regex.Replace(filext, findStr, replStr, RegexOptions.IgnoreCase)
                    Else
                        MyString = Regex.Replace(filext, findStr, replStr)
                    End If
                Else
                    MyString = Replace(filext, findStr, replStr)
                End If
            Catch ex As Exception
                ' A failed replacement, such as an unfinished regex pattern while typing, jumps to
                ' Next and leaves that row at its restored name.
                GoTo 0
            End Try
            If 处理扩展名.Checked = True Then
                DataGridView1.Rows(i).Cells(1).Value = MyString
            Else
                DataGridView1.Rows(i).Cells(1).Value = MyString & Path.GetExtension(s)
            End If
0:      Next i
    End Sub

    ''' <summary>
    ''' Editing the replacement text reruns the whole find-and-replace pass.
    ''' </summary>
    Private Sub 替换为_TextChanged(sender As Object, e As EventArgs) Handles 替换为.TextChanged
        查找_TextChanged(sender, e)
    End Sub

    '正数第?个二值替换
    Private Sub 正数第几字符_TextChanged(sender As Object, e As EventArgs) Handles 正数第几字符.TextChanged
        ' Replaces only the n-th occurrence of 正数第几字符, counted from the start. pos is the 1-based
        ' position of the last occurrence consumed and must be 0 when a row starts, hence the
        ' reset after each processed row.
        Dim pos As Integer
        If 替换正数.Checked = False Then
        Else
            恢复初始状态()
            Dim s As String = 正数第几字符.Text
            Dim r As String = 正数第几结果.Text
            ' An empty search text or an n below 1 leaves the restored preview as it is.
            If s = "" Or 正数第几个.Value < 1 Then
                Exit Sub
            End If
            Dim n As Integer = CInt(正数第几个.Value)
            Dim i As Integer = 0
            Dim j As Integer = DataGridView1.Rows.Count - 1
            ' MyN holds n + 1 pieces: pieces 0 to n-1 each end at one occurrence, and piece n
            ' holds the rest. n is fixed for the call, so each processed row overwrites every
            ' slot.
            Dim MyN(n) As String
            Dim FileN As String
            Dim FileN2 As String
            Dim k As Integer
            If Join(Garr, "") = "" Then
                ReDim Garr(j - 1)
                For i = 0 To j - 1
                    Garr(i) = DataGridView1.Rows(i).Cells(1).Value
                Next
            End If
            For i = 0 To j - 1
                If IsRestored = True Then
                    FileN = DataGridView1.Rows(i).Cells(0).Value
                Else
                    FileN = Garr(i)
                End If
                If 处理扩展名.Checked = True Then
                    FileN2 = FileN
                Else
                    FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                End If
                ' Split yields k + 1 parts, so k counts the occurrences. Rows with none, or with
                ' fewer than n, are left unchanged.
                k = UBound(Split(FileN2, s))
                If k = 0 Then
                ElseIf n > k Then
                Else
                    ' Example: "a_b_c_d" with "_" and n = 2 gives piece 0 "a_", piece 1 "b_" and
                    ' piece 2 "c_d". Each piece runs through the first character of its
                    ' occurrence, and pos lands there.
                    For m As Integer = 0 To n
                        If m < n Then
                            MyN(m) = Mid(FileN2, pos + 1, InStr(pos + 1, FileN2, s) - pos)
                            pos = InStr(pos + 1, FileN2, s)
                        Else
                            MyN(n) = Mid(FileN2, pos + 1)
                        End If
                    Next
                    ' Only piece n-1, the one ending with the n-th occurrence, is edited, so the
                    ' example becomes "a_b-c_d" with "-".
                    MyN(n - 1) = Replace(MyN(n - 1), s, r)
                    If 处理扩展名.Checked = True Then
                        DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "")
                    Else
                        DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "") & Path.GetExtension(FileN)
                    End If
                    pos = 0
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Changes to the replacement text or to the count rerun the pass only while 替换正数 is checked.
    ''' </summary>
    Private Sub 正数第几结果_TextChanged(sender As Object, e As EventArgs) Handles 正数第几结果.TextChanged
        If 替换正数.Checked = False Then
        Else
            正数第几字符_TextChanged(sender, e)
        End If
    End Sub
    Private Sub 正数第几个_ValueChanged(sender As Object, e As EventArgs) Handles 正数第几个.ValueChanged
        If 替换正数.Checked = False Then
        Else
            正数第几字符_TextChanged(sender, e)
        End If
    End Sub

    '倒数第?个二值替换
    Private Sub 倒数第几个_ValueChanged(sender As Object, e As EventArgs) Handles 倒数第几个.ValueChanged
        ' Mirrors the forward replacement but counts occurrences from the end. Here pos is where
        ' the most recently found occurrence starts, and input comes from column 1 after 恢复初始状态
        ' has reset it.
        Dim pos As Integer
        If 替换倒数.Checked = False Then
        Else
            恢复初始状态()
            Dim s As String = 倒数第几字符.Text
            Dim r As String = 倒数第几结果.Text
            If s = "" Or 倒数第几个.Value < 1 Then
                Exit Sub
            End If
            Dim n As Integer = CInt(倒数第几个.Value)
            Dim i As Integer = 0
            Dim j As Integer = DataGridView1.Rows.Count - 1
            Dim MyN(n) As String
            Dim FileN As String
            Dim FileN2 As String
            Dim k As Integer
            For i = 0 To j - 1
                If IsRestored = True Then
                    FileN = DataGridView1.Rows(i).Cells(0).Value
                Else
                    FileN = DataGridView1.Rows(i).Cells(1).Value
                End If
                If 处理扩展名.Checked = True Then
                    FileN2 = FileN
                Else
                    FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                End If
                k = UBound(Split(FileN2, s))
                If k = 0 Then
                ElseIf n > k Then
                Else
                    ' Slots fill from the end. Slot n gets the text from the last occurrence on,
                    ' each middle slot runs from one occurrence up to the next, and slot 0 gets
                    ' everything before the n-th occurrence from the end. Example: "a_b_c_d" with
                    ' "_" and n = 2 gives slot 2 "_d", slot 1 "_c" and slot 0 "a_b".
                    For m As Integer = 0 To n
                        If m = n Then
                            MyN(n - m) = Strings.Left(FileN2, pos - 1)
                        ElseIf m = 0 Then
                            MyN(n - m) = Mid(FileN2, InStrRev(FileN2, s))
                            pos = InStrRev(FileN2, s)
                        Else
                            MyN(n - m) = Mid(FileN2, InStrRev(Strings.Left(FileN2, pos - 1), s), pos - InStrRev(Strings.Left(FileN2, pos - 1), s))
                            pos = InStrRev(Strings.Left(FileN2, pos - 1), s)
                        End If
                    Next
                    ' Slot 1 always starts with the n-th occurrence from the end, so it is the
                    ' only slot edited; the example gives "a_b-c_d".
                    MyN(1) = Replace(MyN(1), s, r)
                    If 处理扩展名.Checked = True Then
                        DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "")
                    Else
                        DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "") & Path.GetExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                    End If
                    pos = 0
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Marker or replacement edits rerun the backward pass only while 替换倒数 is checked.
    ''' </summary>
    Private Sub 倒数第几字符_TextChanged(sender As Object, e As EventArgs) Handles 倒数第几字符.TextChanged
        If 替换倒数.Checked = False Then
        Else
            倒数第几个_ValueChanged(sender, e)
        End If
    End Sub
    Private Sub 倒数第几结果_TextChanged(sender As Object, e As EventArgs) Handles 倒数第几结果.TextChanged
        If 替换倒数.Checked = False Then
        Else
            倒数第几个_ValueChanged(sender, e)
        End If
    End Sub
    '开头第几个插入
    Private Sub 开头第几个插入_ValueChanged(sender As Object, e As EventArgs) Handles 开头第几个插入.ValueChanged
        ' Inserts 开头插入的字符 so that it begins at character n of the stem, or of the whole name,
        ' counting from 1; n = 1 prepends it.
        If 插入开头.Checked = False Then
        Else
            恢复初始状态()
            Dim s As String = 开头插入的字符.Text
            Dim n As Integer = CInt(开头第几个插入.Value)
            If s = "" Or n < 1 Then
                Exit Sub
            End If
            Dim i As Integer, j As Integer, pos As Integer
            Dim FileN As String
            Dim FileN2 As String
            i = 0
            j = DataGridView1.Rows.Count - 1
            ' MyN(2) stays Nothing when n = 1. Because n is fixed for the call, no tail from an
            ' earlier row can leak into the join.
            Dim MyN(2) As String
            For i = 0 To j - 1
                If IsRestored = True Then
                    FileN = DataGridView1.Rows(i).Cells(0).Value
                Else
                    FileN = DataGridView1.Rows(i).Cells(1).Value
                End If
                If 处理扩展名.Checked = True Then
                    FileN2 = Path.GetFileName(FileN)
                Else
                    FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                End If
                ' n may be at most the length + 1, which appends. The first row shorter than that
                ' ends the whole pass and leaves it and all later rows at their restored names.
                If n > Len(FileN2) + 1 Then
                    Exit Sub
                End If
                ' Example: "photo" with "X" at n = 3 gives "ph" + "X" + "oto" = "phXoto".
                If n = 1 Then
                    MyN(0) = s
                    MyN(1) = FileN2
                Else
                    MyN(0) = Strings.Left(FileN2, n - 1)
                    MyN(1) = s
                    MyN(2) = Mid(FileN2, n)
                End If
                If 处理扩展名.Checked = True Then
                    DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "")
                Else
                    DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "") & Path.GetExtension(FileN)
                End If
                pos = 0
            Next i
        End If
    End Sub
    Private Sub 开头插入的字符_TextChanged(sender As Object, e As EventArgs) Handles 开头插入的字符.TextChanged
        开头第几个插入_ValueChanged(sender, e)
    End Sub
    '末尾第几个插入
    Private Sub 末尾第几个插入_ValueChanged(sender As Object, e As EventArgs) Handles 末尾第几个插入.ValueChanged
        ' Counts from the end instead: n = 1 appends, and n = 2 puts the text before the last
        ' character. Example: "photo", "X", n = 2 gives Left 4 "phot" + "X" + "o".
        If 插入末尾.Checked = False Then
        Else
            恢复初始状态()
            Dim s As String = 末尾插入的字符.Text
            Dim n As Integer = CInt(末尾第几个插入.Value)
            If s = "" Or n < 1 Then
                Exit Sub
            End If
            Dim i As Integer, j As Integer, pos As Integer
            Dim FileN As String
            Dim FileN2 As String
            i = 0
            j = DataGridView1.Rows.Count - 1
            Dim MyN(2) As String
            For i = 0 To j - 1
                If IsRestored = True Then
                    FileN = DataGridView1.Rows(i).Cells(0).Value
                Else
                    FileN = DataGridView1.Rows(i).Cells(1).Value
                End If
                If 处理扩展名.Checked = True Then
                    FileN2 = Path.GetFileName(DataGridView1.Rows(i).Cells(2).Value & FileN)
                Else
                    FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                End If
                ' Same length limit and early stop as the start insertion.
                If n > Len(FileN2) + 1 Then
                    Exit Sub
                End If
                If n = 1 Then
                    MyN(0) = FileN2
                    MyN(1) = s
                Else
                    MyN(0) = Strings.Left(FileN2, Len(FileN2) - n + 1)
                    MyN(1) = s
                    MyN(2) = Strings.Right(FileN2, n - 1)
                End If
                If 处理扩展名.Checked = True Then
                    DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "")
                Else
                    DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "") & Path.GetExtension(FileN)
                End If
                pos = 0
            Next i
        End If
    End Sub
    Private Sub 末尾插入的字符_TextChanged(sender As Object, e As EventArgs) Handles 末尾插入的字符.TextChanged
        末尾第几个插入_ValueChanged(sender, e)
    End Sub
    '开头第几个删除
    Private Sub 开头删除字符数_ValueChanged(sender As Object, e As EventArgs) Handles 开头删除字符数.ValueChanged
        ' Deletes c characters starting at position n, counted from 1 at the start of the stem or
        ' name.
        If 删除开头.Checked = False Then
            Exit Sub
        End If
        恢复初始状态()
        Dim n As Integer = CInt(开头第几个删除.Value)
        Dim c As Integer = CInt(开头删除字符数.Value)
        ' A zero count or a zero position means there is nothing to delete.
        If c = 0 Or n = 0 Then
            Exit Sub
        End If
        Dim i As Integer, j As Integer, pos As Integer
        Dim FileN As String
        Dim FileN2 As String
        i = 0
        j = DataGridView1.Rows.Count - 1
        Dim MyN(2) As String
        For i = 0 To j - 1
            If IsRestored = True Then
                FileN = DataGridView1.Rows(i).Cells(0).Value
            Else
                FileN = DataGridView1.Rows(i).Cells(1).Value
            End If
            If 处理扩展名.Checked = True Then
                FileN2 = Path.GetFileName(DataGridView1.Rows(i).Cells(2).Value & FileN)
            Else
                FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
            End If
            ' n + c must not exceed the length, so the last character always survives. The first
            ' row that fails this ends the whole pass.
            If n + c > Len(FileN2) Then
                Exit Sub
            End If
            Try
                ' Example: "abcdef", n = 2, c = 3 gives Left 1 "a" + Right (6 - 2 - 3 + 1 = 2)
                ' "ef" = "aef".
                MyN(0) = Strings.Left(FileN2, n - 1)
                MyN(1) = ""
                MyN(2) = Strings.Right(FileN2, Len(FileN2) - n - c + 1)
            Catch ex As Exception
            End Try
            If 处理扩展名.Checked = True Then
                DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "")
            Else
                DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "") & Path.GetExtension(FileN)
            End If
            pos = 0
        Next i
    End Sub
    Private Sub 开头第几个删除_ValueChanged(sender As Object, e As EventArgs) Handles 开头第几个删除.ValueChanged
        开头删除字符数_ValueChanged(sender, e)
    End Sub
    '末尾第几个删除
    Private Sub 末尾第几个删除_ValueChanged(sender As Object, e As EventArgs) Handles 末尾第几个删除.ValueChanged
        ' Deletes c characters ending n - 1 characters before the end, so n = 1 trims the last c
        ' characters.
        If 删除末尾.Checked = False Then
            Exit Sub
        End If
        恢复初始状态()
        Dim n As Integer = CInt(末尾第几个删除.Value)
        Dim c As Integer = CInt(末尾删除字符数.Value)
        If c = 0 Or n = 0 Then
            Exit Sub
        End If
        Dim i As Integer, j As Integer, pos As Integer
        Dim FileN As String
        Dim FileN2 As String
        i = 0
        j = DataGridView1.Rows.Count - 1
        Dim MyN(2) As String
        For i = 0 To j - 1
            If IsRestored = True Then
                FileN = DataGridView1.Rows(i).Cells(0).Value
            Else
                FileN = DataGridView1.Rows(i).Cells(1).Value
            End If
            If 处理扩展名.Checked = True Then
                FileN2 = Path.GetFileName(DataGridView1.Rows(i).Cells(2).Value & FileN)
            Else
                FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
            End If
            If n + c > Len(FileN2) Then
                Exit Sub
            End If
            Try
                ' Example: "abcdef", n = 2, c = 3 gives Left (6 - 3 - 2 + 1 = 2) "ab" + Right 1
                ' "f" = "abf". The n + c check above keeps the first character.
                MyN(0) = Strings.Left(FileN2, Len(FileN2) - c - n + 1)
                MyN(1) = ""
                MyN(2) = Strings.Right(FileN2, n - 1)
            Catch ex As Exception
            End Try
            If 处理扩展名.Checked = True Then
                DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "")
            Else
                DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "") & Path.GetExtension(FileN)
            End If
            pos = 0
        Next i
    End Sub
    Private Sub 末尾删除字符数_ValueChanged(sender As Object, e As EventArgs) Handles 末尾删除字符数.ValueChanged
        末尾第几个删除_ValueChanged(sender, e)
    End Sub
    '开头到标志的字符删除
    Private Sub 开头到标志的字符删除_TextChanged(sender As Object, e As EventArgs) Handles 开头到标志字符.TextChanged
        ' Deletes everything before the first occurrence of the marker, and the marker too when
        ' the toggle is green.
        If 删除开头到标志.Checked = False Then
        Else
            Dim s As String
            恢复初始状态()
            s = 开头到标志字符.Text
            If s = "" Then Exit Sub
            Dim i As Integer, j As Integer
            Dim FileN As String
            Dim FileN2 As String
            i = 0
            j = DataGridView1.Rows.Count - 1
            Dim MyN(1) As String 'My Name
            For i = 0 To j - 1
                If IsRestored = True Then
                    FileN = DataGridView1.Rows(i).Cells(0).Value
                Else
                    FileN = DataGridView1.Rows(i).Cells(1).Value
                End If
                If 处理扩展名.Checked = True Then
                    FileN2 = Path.GetFileName(DataGridView1.Rows(i).Cells(2).Value & FileN)
                Else
                    FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                End If
                ' A row without the marker ends the whole pass, so later rows keep their restored
                ' names even if they contain it.
                If InStr(FileN2, s) = 0 Then
                    Exit Sub '如果没找到，跳出执行过程
                End If
                Try
                    MyN(0) = ""
                    ' Bright green means the marker is removed too, so "ab_cd" with "_" gives "cd"
                    ' when green and "_cd" otherwise.
                    If 是否包含当前字符.BackColor = Color.FromArgb(0, 255, 0) Then
                        MyN(1) = Mid(FileN2, InStr(FileN2, s) + Len(s))
                    Else
                        MyN(1) = Mid(FileN2, InStr(FileN2, s))
                    End If
                Catch ex As Exception
                End Try
                If 处理扩展名.Checked = True Then
                    DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "")
                Else
                    DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "") & Path.GetExtension(FileN)
                End If
            Next i
        End If
    End Sub

    Private Sub 末尾到标志的字符删除_TextChanged(sender As Object, e As EventArgs) Handles 末尾到标志字符.TextChanged
        ' Deletes from the last occurrence of the marker to the end. Green removes the marker too,
        ' so "ab_cd" with "_" gives "ab", and otherwise "ab_".
        If 删除末尾到标志.Checked = False Then
        Else
            Dim s As String
            恢复初始状态()
            s = 末尾到标志字符.Text
            If s = "" Then Exit Sub
            Dim i As Integer, j As Integer
            Dim FileN As String
            Dim FileN2 As String
            i = 0
            j = DataGridView1.Rows.Count - 1
            Dim MyN(1) As String 'My Name
            For i = 0 To j - 1
                If IsRestored = True Then
                    FileN = DataGridView1.Rows(i).Cells(0).Value
                Else
                    FileN = DataGridView1.Rows(i).Cells(1).Value
                End If
                If 处理扩展名.Checked = True Then
                    FileN2 = Path.GetFileName(DataGridView1.Rows(i).Cells(2).Value & FileN)
                Else
                    FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                End If
                ' Same early stop as the start version when a row lacks the marker.
                If InStr(FileN2, s) = 0 Then
                    Exit Sub '如果没找到，跳出执行过程
                End If
                Try
                    If 是否包含当前字符.BackColor = Color.FromArgb(0, 255, 0) Then
                        MyN(0) = Strings.Left(FileN2, (InStrRev(FileN2, s) - 1))
                    Else
                        MyN(0) = Strings.Left(FileN2, (InStrRev(FileN2, s) + Len(s) - 1))
                    End If
                    MyN(1) = ""
                Catch ex As Exception
                End Try
                If 处理扩展名.Checked = True Then
                    DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "")
                Else
                    DataGridView1.Rows(i).Cells(1).Value = Join(MyN, "") & Path.GetExtension(FileN)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause; changes to the start value reach 增量_编号 through 开始值.ValueChanged.
    ''' </summary>
    Private Sub 开始值_TextChanged(sender As Object, e As EventArgs)
        增量_编号(sender, e)
    End Sub

    '按顺序重命名
    Private Sub 增量_编号(sender As Object, e As EventArgs) Handles 开始值.ValueChanged
        ' Numbers rows by grid position: row i gets 递进值 × i + 开始值, left-padded with zeros to 补位
        ' digits. The number goes before the name when 开头编号 is checked and after it when 末尾编号 is.
        If 开头编号.Checked = False Then
        Else
            恢复初始状态()
            Dim 开始 As String = 开始值.Text
            If 开始 = "" Then
                Exit Sub
            End If
            Dim i As Integer, j As Integer
            Dim FileN As String
            Dim FileN2 As String
            i = 0
            j = DataGridView1.Rows.Count - 1
            For i = 0 To j - 1
                If IsRestored = True Then
                    FileN = DataGridView1.Rows(i).Cells(0).Value
                Else
                    FileN = DataGridView1.Rows(i).Cells(1).Value
                End If
                If 处理扩展名.Checked = True Then
                    FileN2 = Path.GetFileName(DataGridView1.Rows(i).Cells(2).Value & FileN)
                Else
                    FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                End If
                If 处理扩展名.Checked = True Then
                    ' Example: start 1, step 2, pad 3 gives rows 0, 1 and 2 the prefixes "001",
                    ' "003" and "005".
                    DataGridView1.Rows(i).Cells(1).Value = (递进值.Value * i + 开始值.Value).ToString.PadLeft(补位.Value, "0") & FileN2
                Else
                    DataGridView1.Rows(i).Cells(1).Value = (递进值.Value * i + 开始值.Value).ToString.PadLeft(补位.Value, "0") & FileN2 & Path.GetExtension(FileN)
                End If
            Next i
            ' Exit Sub stops the end-numbering branch from also running when both boxes happen to
            ' be checked.
            Exit Sub
        End If
        '========
        If 末尾编号.Checked = False Then
        Else
            恢复初始状态()
            ' The end branch requires 补位 to be at least 1, while the start branch checks only that
            ' 开始值 has text.
            Dim 补位数 As String = 补位.Value
            If 补位数 < 1 Then
                Exit Sub
            End If
            Dim i As Integer, j As Integer
            Dim FileN As String
            Dim FileN2 As String
            i = 0
            j = DataGridView1.Rows.Count - 1
            For i = 0 To j - 1
                If IsRestored = True Then
                    FileN = DataGridView1.Rows(i).Cells(0).Value
                Else
                    FileN = DataGridView1.Rows(i).Cells(1).Value
                End If
                If 处理扩展名.Checked = True Then
                    FileN2 = Path.GetFileName(DataGridView1.Rows(i).Cells(2).Value & FileN)
                Else
                    FileN2 = Path.GetFileNameWithoutExtension(DataGridView1.Rows(i).Cells(2).Value & FileN)
                End If
                If 处理扩展名.Checked = True Then
                    DataGridView1.Rows(i).Cells(1).Value = FileN2 & (递进值.Value * i + 开始值.Value).ToString.PadLeft(补位.Value, "0")
                Else
                    DataGridView1.Rows(i).Cells(1).Value = FileN2 & (递进值.Value * i + 开始值.Value).ToString.PadLeft(补位.Value, "0") & Path.GetExtension(FileN)
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' A new pad width reruns the numbering.
    ''' </summary>
    Private Sub 补位_ValueChanged(sender As Object, e As EventArgs) Handles 补位.ValueChanged
        增量_编号(sender, e)
    End Sub
    Private Sub 递进值_ValueChanged(sender As Object, e As EventArgs) Handles 递进值.ValueChanged
        增量_编号(sender, e)
    End Sub
    ''' <summary>
    ''' Turning regex on reruns the replace pass with regex matching and enables the case toggle.
    ''' Turning it off restores the base preview and sets the toggle back to off.
    ''' </summary>
    Private Sub 正则替换_CheckedChanged(sender As Object, e As EventArgs) Handles 正则替换.CheckedChanged
        If 正则替换.Checked = True Then
            Call 查找_TextChanged(sender, e)
            Label24.Enabled = True
        Else
            恢复初始状态()
            Label24.Enabled = False
            Label24.BackColor = lastcolor
        End If
    End Sub

    ''' <summary>
    ''' Toggles IsRestored, telling the state apart by whether the shown image's width equals that
    ''' of the 恢复 resource, so the two images must differ in width. The 恢复 image is shown while
    ''' IsRestored is True.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If Global.DocTools.Resources.ImageResources.恢复.Width = PictureBox1.Image.Width Then
            IsRestored = False
            PictureBox1.Image = Global.DocTools.Resources.ImageResources.NOrestore
        Else
            IsRestored = True
            PictureBox1.Image = Global.DocTools.Resources.ImageResources.恢复
        End If
    End Sub


    ''' <summary>
    ''' lastcolor is captured only once, before the first switch to green, so it keeps the label's
    ''' earlier colour. The replace pass reruns at once with the new case mode.
    ''' </summary>
    Private Sub 正则改变_Click(sender As Object, e As EventArgs) Handles Label24.Click
        If lastcolor.IsEmpty Then
            lastcolor = Label24.BackColor
        End If
        If Label24.BackColor <> Color.FromArgb(0, 255, 0) Then
            Label24.BackColor = Color.FromArgb(0, 255, 0)
        Else
            Label24.BackColor = lastcolor
        End If
        查找_TextChanged(sender, e)
    End Sub
    ''' <summary>
    ''' lastcolor is taken from Label24 here too, so both toggles share one off colour. Only the
    ''' marker deletions whose box is checked are rerun.
    ''' </summary>
    Private Sub 判断是否包含当前字符改变_Click(sender As Object, e As EventArgs) Handles 是否包含当前字符.Click
        If lastcolor.IsEmpty Then
            lastcolor = Label24.BackColor
        End If
        If 是否包含当前字符.BackColor <> Color.FromArgb(0, 255, 0) Then
            是否包含当前字符.BackColor = Color.FromArgb(0, 255, 0)
        Else
            是否包含当前字符.BackColor = lastcolor
        End If
        If 删除开头到标志.Checked = True Then
            开头到标志的字符删除_TextChanged(sender, e)
        End If
        If 删除末尾到标志.Checked = True Then
            末尾到标志的字符删除_TextChanged(sender, e)
        End If
    End Sub
    Private Sub 判断是否包含当前字符加载(sender As Object, e As EventArgs)
        Label24.Enabled = False
        是否包含当前字符.Enabled = False
    End Sub
    '拖放
    Private Sub DataGridView1_DragDrop(sender As Object, e As DragEventArgs) Handles DataGridView1.DragDrop
        ' Fills rows with the same columns and index arithmetic as 添加文件.
        Dim FileNames() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        Dim d As String, dd As IO.FileInfo, n As Integer, m As Integer
        n = 0
        m = DataGridView1.Columns.Count
        Dim i As Integer = DataGridView1.Rows.Count - 1
        For Each d In FileNames
            dd = New IO.FileInfo(d)
            DataGridView1.Rows.Add()
            DataGridView1.Rows(n + i).Cells(0).Value = Path.GetFileName(d)
            DataGridView1.Rows(n + i).Cells(1).Value = Path.GetFileName(d)
            ' Same trailing-backslash rule as for added files, with a root "C:\" not doubled.
            DataGridView1.Rows(n + i).Cells(2).Value = Directory.GetParent(d).ToString.TrimEnd("\"c) + "\"
            n += 1
        Next d
    End Sub

    Private Sub DataGridView1_DragEnter(sender As Object, e As DragEventArgs) Handles DataGridView1.DragEnter
        ' Only file drops get an effect set, so a drop reaches DragDrop only when it carries
        ' files.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
            Return
        End If
    End Sub

End Class
