' Runs batch find, paste and replace jobs over a list of Word documents through the add-in's
' shared Word application. File names come from a dialog or drag-and-drop into 文件列表 and are
' mirrored in ArrayList1, while one folder is kept in 文件目录. 开始执行_Click picks the list file 检查文件
' and one of three modes. Each mode calls 读取替换列表 first and keeps that list document open while it
' walks every listed file. Locate mode only records match positions in a new document, while the
' two replace modes edit each source file and save it.
Imports System.IO
Imports WordAddIn.Support
Imports Word = Microsoft.Office.Interop.Word
Public Class 批量查找替换
    Private 工具箱 As New WordToolkit()
    ''' <summary>
    ''' Mirrors the names in 文件列表 in the same order; the move and remove handlers index both by the
    ''' list's SelectedIndex.
    ''' </summary>
    Private ArrayList1 As New ArrayList()
    ''' <summary>
    ''' Path of the replace list document that 读取替换列表 opens; it is set only in 开始执行_Click.
    ''' </summary>
    Private 检查文件 As String
    ''' <summary>
    ''' One dialog is shared by both pick buttons, so each handler resets Title, Filter and
    ''' Multiselect first; because it is declared As Object, those members are resolved at run time.
    ''' </summary>
    Private 文件对话框 As Object = New OpenFileDialog()

    Public Sub New()
        InitializeComponent()
        ' 下移_Click has no Handles clause, so its Click event is wired here.
        AddHandler 下移.Click, AddressOf 下移_Click
    End Sub

    Private Sub 批量查找替换_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Exit Sub
    End Sub
    Private Sub 替换列表文件_Click(sender As System.Object, e As System.EventArgs) Handles 替换列表文件.Click
        Me.文件对话框.Title = "选择文件"
        Me.文件对话框.Filter = "Txt文本文件(*.txt)|*.txt"
        Me.文件对话框.Multiselect = False
        ' Any result other than Cancel is taken as a pick.
        If Me.文件对话框.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Me.查找替换列表文档.Text = Me.文件对话框.FileName
        End If
    End Sub
    Private Sub 选择按钮_Click(sender As System.Object, e As System.EventArgs) Handles 选择按钮.Click
        Dim 目录 As String
        Dim 文件路径 As String
        Dim 文件名 As String
        Me.文件对话框.Title = "选择文件"
        Me.文件对话框.Filter = "Word文档(*.doc;*.docx)|*.doc;*.docx"
        Me.文件对话框.Multiselect = True
        If Me.文件对话框.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        目录 = Path.GetDirectoryName(Me.文件对话框.FileName)
        '清除文件ListBox的选中项，再将文件目录放入文件中
        If Me.文件目录.Text <> "" And 目录 <> Me.文件目录.Text Then
            ' When the folder changes, only the selection is cleared; earlier names stay in the
            ' list.
            Me.文件列表.ClearSelected()
        End If
        ' FileNames is zero-based, hence i - 1.
        For i = 1 To Me.文件对话框.FileNames.Length
            文件路径 = Me.文件对话框.FileNames(i - 1)
            文件名 = Path.GetFileName(文件路径)
            Me.文件列表.Items.Add(文件名)
            Me.ArrayList1.Add(文件名)
        Next
        Me.文件目录.Text = 目录
        ' The title shows the current file count; every handler that changes the list refreshes
        ' it.
        Me.Text = "Word实用工具箱--" & Me.文件列表.Items.Count
    End Sub
    Private Sub 上移_Click(sender As System.Object, e As System.EventArgs) Handles 上移.Click
        移动选定文件(-1)
    End Sub
    Private Sub 下移_Click(sender As System.Object, e As System.EventArgs)
        移动选定文件(1)
    End Sub
    ''' <summary>Swaps the selected file with the one above it (偏移 -1) or below it (偏移 1).</summary>
    Private Sub 移动选定文件(ByVal 偏移 As Integer)
        Dim index As Integer
        Dim 交换值 As String

        ' All four tests must hold: at least two items, a selection, and a target inside the list.
        ' For example, with SelectedIndex 2 and 偏移 -1, items 2 and 1 swap in ArrayList1, and the
        ' list is rebuilt and reselects index 1.
        If Me.文件列表.Items.Count > 1 And Me.文件列表.SelectedIndex >= 0 And Me.文件列表.SelectedIndex + 偏移 >= 0 And Me.文件列表.SelectedIndex + 偏移 < Me.文件列表.Items.Count Then
            index = Me.文件列表.SelectedIndex
            交换值 = Me.ArrayList1(Me.文件列表.SelectedIndex)
            Me.ArrayList1(Me.文件列表.SelectedIndex) = Me.ArrayList1(Me.文件列表.SelectedIndex + 偏移)
            Me.ArrayList1(Me.文件列表.SelectedIndex + 偏移) = 交换值
            Me.文件列表.Items.Clear()
            For t = 1 To Me.ArrayList1.Count
                ' Names of one character or less are not re-added to 文件列表 when it is rebuilt.
                If Me.ArrayList1(t - 1).ToString().Length > 1 Then
                    Me.文件列表.Items.Add(Me.ArrayList1(t - 1))
                End If
            Next
            ' Reselecting the moved item lets repeated clicks keep moving it.
            Me.文件列表.SelectedIndex = index + 偏移
        End If
    End Sub
    ''' <summary>
    ''' Removes the selected name at the same index from ArrayList1 and from 文件列表, then updates the
    ''' count in the title; it does nothing without a selection.
    ''' </summary>
    Private Sub 移除_Click(sender As System.Object, e As System.EventArgs) Handles 移除.Click
        If Me.文件列表.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim index As Integer
        If Me.文件列表.Items.Count > 0 & Me.文件列表.SelectedIndex >= 0 Then
            index = Me.文件列表.SelectedIndex
            For i = 1 To index + 1
                Me.ArrayList1(i - 1) = Me.ArrayList1(i)
            Next
        End If
        Me.ArrayList1.RemoveAt(Me.文件列表.SelectedIndex)
        Me.文件列表.Items.RemoveAt(Me.文件列表.SelectedIndex)
        Me.Text = "Word实用工具箱--" & Me.文件列表.Items.Count
    End Sub
    Private Sub 清空_Click(sender As System.Object, e As System.EventArgs) Handles 清空.Click
        Me.文件列表.Items.Clear()
        Me.Text = "Word实用工具箱--" & Me.文件列表.Items.Count
        Me.ArrayList1.Clear()
    End Sub
    Private Sub 开始执行_Click(sender As System.Object, e As System.EventArgs) Handles 开始执行.Click
        Dim 替换失败文档表格 As Word.Table
        Dim 起始位置 As Word.Range
        Dim NewWordDoc As Word.Document
        ' The run needs 登录状态 to be True, and the form is hidden before any Word work starts.
        If WordToolkit.登录状态 = False Then
            MsgBox("尚未注册,更多功能正在开发中！")
            Exit Sub
        End If
        Me.Hide()
        '此功能可完成文件中一些字符串的替换
        If Me.查找替换列表文档.Text = "" Then
            ' With no list file chosen, a new document is built with a heading and a 20-by-2
            ' table. The path then falls back to 检查文件.doc, a relative name resolved against the
            ' process's current directory, and the run stops with a message if that file is
            ' absent.
            NewWordDoc = GlobalState.WordApplication.Documents.Add()
            起始位置 = NewWordDoc.Range(0, 0)
            起始位置.InsertBefore("未替换源文档以下内容：")
            替换失败文档表格 = NewWordDoc.Tables.Add(起始位置, 20, 2)
            替换失败文档表格.Cell(1, 1).Range.Text = "待检查文件"
            替换失败文档表格.Cell(1, 2).Range.Text = "未查找到关键字"
            Me.检查文件 = NewWordDoc.FullName
            If File.Exists("检查文件.doc") Then
                Me.检查文件 = "检查文件.doc"
            Else
                MsgBox("未发现检查文件！")
                Exit Sub
            End If
        Else
            Me.检查文件 = Me.查找替换列表文档.Text
        End If
        ' 文件批量查找定位 takes priority over 图片模式; with neither checked, the plain or wildcard replace
        ' mode runs.
        If Me.文件批量查找定位.Checked = True Then
            多个文件批量查找定位()
        ElseIf Me.图片模式.Checked = True Then
            批量文件多个关键词替换Range()
        Else
            批量文件多个关键词替换通配符()
        End If
    End Sub
    Private Sub 批量查找替换_Closed(sender As System.Object, e As System.EventArgs) Handles MyBase.Closed
        Exit Sub
    End Sub

    Sub 处理文档(ByVal 文件名 As String, ByVal 关键字() As String, _
                   ByVal 批注区域() As Word.Range, ByVal 格式 As Integer, _
                   ByVal 页面 As Integer, ByRef 批注数量 As Integer)

        Dim i As Integer
        Dim 文档集 As Word.Documents
        Dim doc As Word.Document
        Dim 区域 As Word.Range

        文档集 = GlobalState.WordApplication.Documents
        ' The file is opened visibly and changed in place.
        doc = 文档集.Open(FileName:=文件名, Visible:=1)
        ' The callers in this class pass 0 for 页面, so the paragraph-mark replacement runs only for
        ' other callers.
        If 页面 = 1 Then
            With doc
                .Range.Find.Execute(FindText:="^p", MatchWildcards:=2, ReplaceWith:=" ", Replace:=Word.WdReplace.wdReplaceAll)
            End With
        End If
        For t = 0 To UBound(关键字)
            For Each 区域 In doc.StoryRanges
                ' Story ranges with two or fewer non-blank characters are skipped.
                If Len(Trim(区域.Text)) > 2 Then
                    ' On success Find.Execute moves 区域 onto the matched text, so the paste or
                    ' replace below acts on that match only.
                    Do While 区域.Find.Execute(关键字(t), , , 格式)
                        '粘贴方式
                        If 格式 = 0 Then
                            ' A marker "x" at the very end of the replacement is left out of the
                            ' paste; the list's own range stays whole for the next match.
                            Dim 粘贴区域 As Word.Range = 批注区域(t).Duplicate
                            If Strings.Right(粘贴区域.Text, 1) = "x" Then
                                粘贴区域.End = 粘贴区域.End - 1
                            End If
                            区域.FormattedText = 粘贴区域.FormattedText
                            批注数量 = 批注数量 + 1
                            i = i + 1
                        Else
                            ' The replacement text has "^w" and "x" removed; wdReplaceOne replaces
                            ' only this one match.
                            区域.Find.Execute(关键字(t), , , 格式, , , , , , Replace(Replace(批注区域(t).Text, "^w", ""), "x", ""), Word.WdReplace.wdReplaceOne)
                            批注数量 = 批注数量 + 1
                            i = i + 1
                        End If
                        区域.Find.Parent.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                    Loop
                End If
            Next 区域
        Next t

        ' 批注数量 is ByRef, so the count keeps growing across files in one run.
        GlobalState.WordApplication.ScreenUpdating = True
        ' wdSaveChanges saves the edited document over the source file.
        doc.Close(SaveChanges:=Word.WdSaveOptions.wdSaveChanges)
        doc = Nothing
    End Sub
    Sub 通配符快速替换文档(ByVal 文件名 As String, ByVal 关键字() As String, ByVal 替换词() As String, ByVal 格式 As Integer, _
             ByVal 页面 As Integer, ByRef 批注数量 As Integer)

        Dim i As Integer
        Dim 文档集 As Word.Documents
        Dim doc As Word.Document

        文档集 = GlobalState.WordApplication.Documents
        ' Unlike 处理文档, this opens the file hidden, and 格式 is passed as MatchWildcards.
        doc = 文档集.Open(FileName:=文件名, Visible:=0)

        If 页面 = 1 Then
            With doc
                .Range.Find.Execute(FindText:="^p", MatchWildcards:=2, ReplaceWith:=" ", Replace:=Word.WdReplace.wdReplaceAll)
            End With
        End If

        For i = 0 To UBound(关键字)
            ' wdReplaceAll replaces every match in the main text at once; other story ranges are
            ' not searched here.
            doc.Range().Find.Execute(关键字(i), , , 格式, , , , , , Replace(Replace(替换词(i), "^w", ""), "x", ""), Word.WdReplace.wdReplaceAll)
        Next i

        GlobalState.WordApplication.ScreenUpdating = True
        doc.Close(SaveChanges:=Word.WdSaveOptions.wdSaveChanges)
        doc = Nothing
    End Sub
    ''' <summary>
    ''' Reads the replace list (检查文件) in Word: each paragraph is a keyword, a tab and its
    ''' replacement. Returns the open list document, whose ranges 处理文档 pastes from.
    ''' </summary>
    Function 读取替换列表(ByRef 关键字() As String, ByRef 批注区域() As Word.Range) As Word.Document
        ' A list file that yields no paragraph with a tab returns empty arrays, and the For loops
        ' in the callers then do nothing.
        Dim 列表文档 As Word.Document
        Dim 关键字表 As New List(Of String)
        Dim 区域表 As New List(Of Word.Range)
        列表文档 = GlobalState.WordApplication.Documents.Open(FileName:=Me.检查文件, Visible:=0)
        For Each 段落 As Word.Paragraph In 列表文档.Paragraphs
            ' For example, a paragraph reading "abc", a tab and "XYZ" gives a tab position of 4.
            ' The keyword is then "abc", and the range starts 4 characters in and ends before the
            ' paragraph mark, covering "XYZ". A paragraph with no tab, or one that starts with a
            ' tab, is skipped.
            Dim 分隔 As Integer = InStr(段落.Range.Text, vbTab)
            If 分隔 > 1 Then
                关键字表.Add(Strings.Left(段落.Range.Text, 分隔 - 1))
                区域表.Add(列表文档.Range(段落.Range.Start + 分隔, 段落.Range.End - 1))
            End If
        Next
        关键字 = 关键字表.ToArray()
        批注区域 = 区域表.ToArray()
        Return 列表文档
    End Function
    ''' <summary>
    ''' Finds every occurrence of each keyword in each file's main text without saving the file.
    ''' Each hit adds one paragraph to a new document, reading file name, keyword and start offset
    ''' separated by tabs, for example "a.docx", "k" and "120".
    ''' </summary>
    Sub 多个文件批量查找定位()
        Dim 关键字() As String = Nothing
        Dim 批注区域() As Word.Range = Nothing
        Dim 列表文档 As Word.Document = 读取替换列表(关键字, 批注区域)
        Dim 结果 As New System.Text.StringBuilder()
        For Each 文件名 As String In Me.文件列表.Items
            Dim doc As Word.Document = GlobalState.WordApplication.Documents.Open(FileName:=Path.Combine(Me.文件目录.Text, 文件名), Visible:=0)
            For t = 0 To UBound(关键字)
                Dim 区域 As Word.Range = doc.Content
                ' The wildcard flag follows 通配符模式; the range moves onto each hit and is collapsed
                ' after it so the search moves on.
                Do While 区域.Find.Execute(关键字(t), , , IIf(Me.通配符模式.Checked, 1, 0))
                    结果.Append(文件名 & vbTab & 关键字(t) & vbTab & 区域.Start & vbCr)
                    区域.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                Loop
            Next t
            doc.Close(SaveChanges:=Word.WdSaveOptions.wdDoNotSaveChanges)
        Next
        列表文档.Close(SaveChanges:=Word.WdSaveOptions.wdDoNotSaveChanges)
        GlobalState.WordApplication.Documents.Add().Content.Text = 结果.ToString()
    End Sub
    ''' <summary>
    ''' Passes 0 for 格式, so 处理文档 takes its paste branch. The list document is closed only after all
    ''' files are done, because the 批注区域 ranges point into it.
    ''' </summary>
    Sub 批量文件多个关键词替换Range()
        Dim 关键字() As String = Nothing
        Dim 批注区域() As Word.Range = Nothing
        Dim 批注数量 As Integer
        Dim 列表文档 As Word.Document = 读取替换列表(关键字, 批注区域)
        For Each 文件名 As String In Me.文件列表.Items
            处理文档(Path.Combine(Me.文件目录.Text, 文件名), 关键字, 批注区域, 0, 0, 批注数量)
        Next
        列表文档.Close(SaveChanges:=Word.WdSaveOptions.wdDoNotSaveChanges)
    End Sub
    Sub 批量文件多个关键词替换通配符()
        Dim 关键字() As String = Nothing
        Dim 批注区域() As Word.Range = Nothing
        Dim 批注数量 As Integer
        Dim 列表文档 As Word.Document = 读取替换列表(关键字, 批注区域)
        ' The replacement texts are copied out as strings before the list document is closed at
        ' the end.
        Dim 替换词() As String = 批注区域.Select(Function(r) r.Text).ToArray()
        For Each 文件名 As String In Me.文件列表.Items
            通配符快速替换文档(Path.Combine(Me.文件目录.Text, 文件名), 关键字, 替换词, IIf(Me.通配符模式.Checked, 1, 0), 0, 批注数量)
        Next
        列表文档.Close(SaveChanges:=Word.WdSaveOptions.wdDoNotSaveChanges)
    End Sub
    ''' <summary>
    ''' Unregistered users cannot turn the option on. Setting Checked back to False raises this
    ''' event again, but the inner test then fails, so the handler does not loop.
    ''' </summary>
    Private Sub 图片模式_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 图片模式.CheckedChanged
        If WordToolkit.登录状态 = False Then
            If 图片模式.Checked = True Then
                图片模式.Checked = False
                MsgBox("尚未注册,更多功能正在开发中！")
                Return
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same guard as 图片模式_CheckedChanged, applied to the wildcard option.
    ''' </summary>
    Private Sub 通配符模式_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 通配符模式.CheckedChanged
        If WordToolkit.登录状态 = False Then
            If 通配符模式.Checked = True Then
                通配符模式.Checked = False
                MsgBox("尚未注册,更多功能正在开发中！")
                Return
            End If
        End If
    End Sub

#Region "拖放文件"
    ''' <summary>
    ''' Dropped files are appended like dialog picks, and the folder is taken from the first dropped
    ''' path; the locals 文件目录 and 检查文件 here hide the control and field of the same names.
    ''' </summary>
    Private Sub 文件列表_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles 文件列表.DragDrop
        Dim files As String() = e.Data.GetData(DataFormats.FileDrop)
        Dim 文件目录 As String
        Dim 检查文件 As String
        Dim 文件名 As String
        文件目录 = Path.GetDirectoryName(files(0))
        For i = 1 To files.Length
            检查文件 = files(i - 1)
            文件名 = Path.GetFileName(检查文件)
            Me.文件列表.Items.Add(文件名)
            Me.ArrayList1.Add(文件名)
        Next
        Me.文件目录.Text = 文件目录
        Me.Text = "Word实用工具箱--" & Me.文件列表.Items.Count
    End Sub

    Private Sub 文件列表_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles 文件列表.DragEnter
        ' Drops are allowed only when the data carries file paths; otherwise the effect is left
        ' unchanged.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub
#End Region
End Class
