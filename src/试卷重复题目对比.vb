' Finds questions that appear in both of two exam papers. Each paper is chosen in a combo box by
' typing a path, browsing, dropping a file or picking a document already open in the running
' office application. The compare button reads each paper's numbered paragraphs through that
' application's object model and intersects the two question lists. Changing a selection refreshes
' both combo lists from the open documents and sets a tooltip showing the chosen full path.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Tools.Word

Public Class 试卷重复题目对比
    ''' <summary>
    ''' Paths already listed in ComboBox1. Only the keys matter and the value is always 1; they keep
    ''' the refresh from adding an open document twice. 名称集2 does the same for ComboBox2.
    ''' </summary>
    Dim 名称集1 As New Dictionary(Of String, Int16)
    Dim 名称集2 As New Dictionary(Of String, Int16)
    ''' <summary>
    ''' Late-bound application object, set again by each handler that needs it before any document
    ''' access.
    ''' </summary>
    Dim app

    Public Sub New()
        InitializeComponent()
        AddHandler 开始比较.Click, AddressOf 开始比较_Click
    End Sub

    ''' <summary>
    ''' Compares the questions of the two papers (paragraphs that start with a number: 1. 1、 1．),
    ''' by their text after the number, and shows the ones found in both.
    ''' </summary>
    Private Sub 开始比较_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With no path, GetObject attaches to an already running instance and does not start one,
        ' so the application must be running before comparing.
        app = GetObject(, "kwps.Application")
        Dim 题目1 As List(Of String) = 试卷题目(ComboBox1.Text), 题目2 As List(Of String) = 试卷题目(ComboBox2.Text)
        ' If either paper is missing, the compare stops. When both are missing, the message names
        ' paper one.
        If 题目1 Is Nothing OrElse 题目2 Is Nothing Then MsgBox("未找到试卷" & If(题目1 Is Nothing, "一", "二") & "，请重新选择") : Exit Sub
        ' Matching is exact and case-sensitive on the trimmed question text. "1. 求x" in one paper
        ' and "5、求x" in the other count as a repeat, but a differing space or mark inside the text
        ' does not.
        Dim 重复 As List(Of String) = 题目1.Intersect(题目2).ToList()
        If 重复.Count = 0 Then
            MsgBox("两个试卷没有重复题目")
        Else
            MsgBox("重复题目 " & 重复.Count & " 道：" & vbCrLf & String.Join(vbCrLf, 重复))
        End If
    End Sub

    ''' <summary>
    ''' Returns the distinct question texts of the document at the given full path. Returns Nothing
    ''' when the name is empty or the file is neither open nor on disk.
    ''' </summary>
    Private Function 试卷题目(ByVal name As String) As List(Of String)
        Dim doc As Word.Document = Nothing
        For Each d As Word.Document In app.Documents
            ' A document the user already has open is preferred, matched by full path ignoring
            ' case. Its unsaved edits are read and it is left open.
            If String.Equals(d.FullName, name, StringComparison.OrdinalIgnoreCase) Then doc = d
        Next
        Dim opened As Boolean = doc Is Nothing
        ' AndAlso binds tighter than OrElse, so this reads as: empty name, or (not already open
        ' and no such file).
        If name = "" OrElse opened AndAlso Not IO.File.Exists(name) Then Return Nothing
        ' A document opened here is hidden and is closed without saving at the end.
        If opened Then doc = app.Documents.Open(name, Visible:=False)
        Dim 题目 As New List(Of String)
        For Each p As Word.Paragraph In doc.Paragraphs
            ' Example: "12、 求x的值" followed by the paragraph mark gives group 1 "求x的值". The lazy
            ' group with trailing \s* drops the mark and any trailing spaces. Paragraphs not
            ' starting with digits and one of . 、 ． are skipped.
            Dim m = System.Text.RegularExpressions.Regex.Match(p.Range.Text, "^\s*\d+\s*[\.、．]\s*(.+?)\s*$")
            If m.Success Then 题目.Add(m.Groups(1).Value)
        Next
        If opened Then doc.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
        ' Duplicates within one paper are removed, so each repeat is reported once.
        Return 题目.Distinct().ToList()
    End Function

    ''' <summary>
    ''' Re-seeds both dictionaries from the current items, then appends every open document path
    ''' missing from either list. This keeps both lists in step with the application.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim successChooseName As String
        app = GetObject(, "kwps.Application")
        For Each successChooseName In Me.ComboBox1.Items
            名称集1.Item(successChooseName) = 1
        Next
        For Each successChooseName In Me.ComboBox2.Items
            名称集2.Item(successChooseName) = 1
        Next
        Dim doc As Word.Document
        For Each doc In app.Documents
            If (Not (名称集1.ContainsKey(doc.FullName))) Then
                名称集1.Item(doc.FullName) = 1
                ComboBox1.Items.Add(doc.FullName)
            End If
            If (Not (名称集2.ContainsKey(doc.FullName))) Then
                名称集2.Item(doc.FullName) = 1
                ComboBox2.Items.Add(doc.FullName)
            End If
        Next
        Try
            ' With no selection, SelectedIndex is -1, the item lookup throws, and the name stays
            ' Nothing.
            successChooseName = Me.ComboBox1.GetItemText(Me.ComboBox1.Items(Me.ComboBox1.SelectedIndex))
        Catch ex As Exception

        End Try
        ' The tooltip appears after 500 ms and stays for 5 seconds.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 500
        ToolTip1.ReshowDelay = 500

        ToolTip1.SetToolTip(ComboBox1, successChooseName)
    End Sub
    ''' <summary>
    ''' Same refresh as for ComboBox1, with the tooltip set on ComboBox2.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim successChooseName As String
        app = GetObject(, "kwps.Application")
        For Each successChooseName In Me.ComboBox1.Items
            名称集1.Item(successChooseName) = 1
        Next
        For Each successChooseName In Me.ComboBox2.Items
            名称集2.Item(successChooseName) = 1
        Next
        Dim doc As Word.Document
        For Each doc In app.Documents
            If (Not (名称集1.ContainsKey(doc.FullName))) Then
                名称集1.Item(doc.FullName) = 1
                ComboBox1.Items.Add(doc.FullName)
            End If
            If (Not (名称集2.ContainsKey(doc.FullName))) Then
                名称集2.Item(doc.FullName) = 1
                ComboBox2.Items.Add(doc.FullName)
            End If
        Next
        Try
            successChooseName = Me.ComboBox2.GetItemText(Me.ComboBox2.Items(Me.ComboBox2.SelectedIndex))
        Catch ex As Exception

        End Try
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 500
        ToolTip1.ReshowDelay = 500

        ToolTip1.SetToolTip(ComboBox2, successChooseName)
    End Sub

    ''' <summary>
    ''' Browsing only sets the box text; the file is read when comparing.
    ''' </summary>
    Private Sub 文件选择1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 文件选择1.Click
        Dim b As New OpenFileDialog
        With b
            .Title = "选择要检查的文件"
            .Filter = "Word文档|*.doc;*.docx"
            .Multiselect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ComboBox1.Text = .FileName
            End If
        End With
    End Sub
    Private Sub 文件选择2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 文件选择2.Click
        Dim b As New OpenFileDialog
        With b
            .Title = "选择要检查的文件"
            .Filter = "Word文档|*.doc;*.docx"
            .Multiselect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ComboBox2.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Hovering resets the tooltip to the selected list item, not to text typed or dropped into the
    ''' box.
    ''' </summary>
    Private Sub ComboBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseHover
        Dim successChooseName As String
        Try
            successChooseName = Me.ComboBox1.GetItemText(Me.ComboBox1.Items(Me.ComboBox1.SelectedIndex))
        Catch ex As Exception

        End Try
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 500
        ToolTip1.ReshowDelay = 500


        ToolTip1.SetToolTip(ComboBox1, successChooseName)
    End Sub

    Private Sub ComboBox2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.MouseHover
        Dim successChooseName As String
        Try
            successChooseName = Me.ComboBox2.GetItemText(Me.ComboBox2.Items(Me.ComboBox2.SelectedIndex))
        Catch ex As Exception


        End Try
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 500
        ToolTip1.ReshowDelay = 500

        ToolTip1.SetToolTip(ComboBox2, successChooseName)
    End Sub

    ''' <summary>
    ''' Only file drops get an effect; other data keeps the default, so nothing is dropped.
    ''' </summary>
    Private Sub ComboBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox1.DragEnter
        Dim isCanDrop = e.Data.GetDataPresent(DataFormats.FileDrop)

        If isCanDrop Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped file is used.
    ''' </summary>
    Private Sub ComboBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox1.DragDrop
        Dim arrFiles As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ComboBox1.Text = arrFiles(0)
    End Sub

    Private Sub ComboBox2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox2.DragEnter
        Dim isCanDrop = e.Data.GetDataPresent(DataFormats.FileDrop)

        If isCanDrop Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub ComboBox2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox2.DragDrop
        Dim arrFiles As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ComboBox2.Text = arrFiles(0)
    End Sub


End Class
