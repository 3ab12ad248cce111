''' <summary>
''' Splits a PDF into new files with iTextSharp, choosing pages by a rule typed on the form. The
''' source path comes from a file dialog or a drag and drop. Either way the page count is filled in,
''' and the default output path is set to the source folder plus "分割", with forward slashes. 开始分割
''' checks the login flag and passes that path through 重名检测. It then hands the source, the free name
''' and a rule to 文档分割, which copies the listed pages into one file, or a block size to 按页数分割, which
''' writes one file per block.
''' </summary>
Public Class PDF分割器

    Private Sub PDF分割器_Load(sender As Object, e As EventArgs)


    End Sub

    Private Sub 置顶_Click(sender As Object, e As EventArgs) Handles 置顶.Click


        ' The button's caption holds the state. "置顶" means the window is not yet on top, so a
        ' click pins it and switches the caption.
        If 置顶.Text = "置顶" Then

            置顶.Text = "取消置顶"
            Me.TopMost = True
        Else

            置顶.Text = "置顶"
            Me.TopMost = False

        End If


    End Sub

    Private Sub 选择文件_Click(sender As Object, e As EventArgs) Handles 选择文件.Click

        Dim 打开文件 As New OpenFileDialog

        With 打开文件


            .Title = "请选择PDF文件"
            .Multiselect = False ' False:不允许多选


            ' On cancel nothing changes, so a file and output path chosen earlier stay as they
            ' were.
            If .ShowDialog = DialogResult.OK Then

                待分割PDF.Text = .FileName

            Else

                Exit Sub

            End If


        End With


        ' The reader is opened only to show the page count. An unreadable file raises here, before
        ' the output path is filled.
        Dim PDFdoc = New iTextSharp.text.pdf.PdfReader(待分割PDF.Text)
        Dim 总页数 = PDFdoc.NumberOfPages
        PDF总页数.Text = 总页数

        分割后PDF保存路径.Text = System.IO.Directory.GetParent(待分割PDF.Text).ToString() & "\分割"

        分割后PDF保存路径.Text = 分割后PDF保存路径.Text.Replace("\", "/")


    End Sub

    Private Sub 选择文件夹_Click(sender As Object, e As EventArgs) Handles 选择文件夹.Click
        Dim 选择文件夹 As New FolderBrowserDialog

        With 选择文件夹

            .Description = "请选择保存路径"

            ' The output path is built the same way as after choosing a file: folder plus "分割",
            ' with backslashes turned into slashes.
            If .ShowDialog = DialogResult.OK Then

                分割后PDF保存路径.Text = 选择文件夹.SelectedPath & "\分割"
                分割后PDF保存路径.Text = 分割后PDF保存路径.Text.Replace("\", "/")

            Else

                Exit Sub

            End If

        End With

    End Sub





    Private Sub 开始分割_Click(sender As Object, e As EventArgs) Handles 开始分割.Click

        ' This parses as (登录状态 = True) = False, so the block runs whenever the login flag is not
        ' True.
        If WordToolkit.登录状态 = True = False Then

            MsgBox("本功能仅限VIP，请联系QQ:10000001开通VIP", , Nothing)
            Exit Sub

        End If



        ' The free name is worked out once for every mode. If the output path already exists, a
        ' numbered name such as "分割_001" is used instead.
        Dim 新文件名 As String = 重名检测(分割后PDF保存路径.Text)


        ' Modes are tested in this order, and the first checked one runs and returns, so only one
        ' split happens per click.
        If 自由保留.Checked = True Then

            If 自由保留Text.Text = "" Then

                MsgBox("请输入分割规则", , Nothing)

                Exit Sub
            Else

                文档分割(待分割PDF.Text, 新文件名, 自由保留Text.Text)

                Exit Sub
            End If

        End If

        If 保留页面.Checked = True Then


            ' The two numbers are joined as "start-end", which 文档分割 reads as one range token. For
            ' example, 3 and 7 copy pages 3 to 7.
            If 保留页开始.Text = "" Or 保留页结束.Text = "" Then

                MsgBox("请输入分割规则", , Nothing)
                Exit Sub
            Else


                文档分割(待分割PDF.Text, 新文件名, 保留页开始.Text & "-" & 保留页结束.Text)

                Exit Sub

            End If

        End If

        If 删除页面.Checked = True Then


            ' Both fields must hold numbers, since their text is used in arithmetic. Deleting 3 to
            ' 5 builds "eval(0&,!(2<=@page&&6<=@page))", which 文档分割 turns into "1-2" and "6-N",
            ' keeping every page except 3 to 5.
            If 删除页开始.Text = "" Or 删除页结束.Text = "" Then

                MsgBox("请输入分割规则", , Nothing)

                Exit Sub
            Else

                文档分割(待分割PDF.Text, 新文件名, "eval(0&,!(" & 删除页开始.Text - 1 & "<=@page&&" & 删除页结束.Text + 1 & "<=@page))")

                Exit Sub
            End If

        End If

        If 按页分割.Checked = True Then

            ' The count is passed as text, and 按页数分割 converts it with CInt for its loop step.
            If 隔几页.Text = "" Then

                MsgBox("请输入分割页数", , Nothing)
                Exit Sub
            Else
                按页数分割(待分割PDF.Text, 新文件名, 隔几页.Text)

                Exit Sub
            End If

        End If


    End Sub


    ''' <summary>
    ''' Only a left click opens the menu of example rules at the cursor. The two item handlers below
    ''' copy their own caption into the rule box.
    ''' </summary>
    Private Sub 自由保留menu_MouseDown(sender As Object, e As MouseEventArgs) Handles 自由保留menu.MouseDown


        Dim m = New ContextMenuStrip()


        If e.Button = MouseButtons.Left Then

            输入范围示例Menu.Show(System.Windows.Forms.Control.MousePosition)

        End If


    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click


        自由保留Text.Text = ToolStripMenuItem2.Text

    End Sub

    Private Sub EndToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EndToolStripMenuItem.Click

        自由保留Text.Text = EndToolStripMenuItem.Text

    End Sub


    ''' <summary>
    ''' Writes one file per block of 每页数 pages, named from 保存's folder and name plus "_第" and a
    ''' three-digit number. For example, 10 pages with 每页数 3 give blocks 1-3, 4-6, 7-9 and 10,
    ''' written to _第001 through _第004.
    ''' </summary>
    Public Sub 按页数分割(ByVal 来源 As String, ByVal 保存 As String, 每页数 As String)

        ' This tests the form's path box, not 来源, before anything is opened.
        If 待分割PDF.Text = "" Then

            MsgBox("请输入待分割PDF路径")

            Exit Sub

        End If

        Dim 源文档 = New iTextSharp.text.pdf.PdfReader(来源)
        Dim 源文档页数 = 源文档.NumberOfPages

        Dim 上级目录 = System.IO.Directory.GetParent(保存).FullName
        Dim 文件名No拓展名 = System.IO.Path.GetFileNameWithoutExtension(保存)
        Dim 拓展名 = System.IO.Path.GetExtension(保存)

        For i = 1 To 源文档页数 Step CInt(每页数)
            ' 序号 has no initializer and is declared inside the loop, so VB keeps its value between
            ' iterations. It counts 1, 2, 3… as the block number.
            Dim 序号 As Integer

            序号 += 1

            Dim 新文件名 As String = 上级目录 & "/" & 文件名No拓展名 & "_第" & 序号.ToString().PadLeft(3, "0") & 拓展名

            ' Each new document takes the size of source page 1.
            Dim 导出文档 As New iTextSharp.text.Document(源文档.GetPageSizeWithRotation(1))
            Dim 导出文档写 As New iTextSharp.text.pdf.PdfCopy(导出文档, New System.IO.FileStream(新文件名, System.IO.FileMode.Create))

            导出文档.Open()

            ' A block ends at 序号 × 每页数, and pages past the last one are skipped, so the final
            ' block may be short.
            For y = i To CInt(序号 * 每页数)

                If y > 源文档页数 Then Exit For

                ' A page that fails to copy is skipped without notice, and the loop goes on with
                ' the next page.
                Try

                    Dim 导出页面 = 导出文档写.GetImportedPage(源文档, y)
                    导出文档写.AddPage(导出页面)

                    分割信息.Text = "处理中，请稍候..."

                Catch ex As Exception

                End Try


            Next

            导出文档.Close()

        Next

        源文档.Close()


        ' The status line depends on Err, while the message box after it is shown either way.
        If Err.Number Then

            分割信息.Text = "线程结束，文档分割失败"

        Else

            分割信息.Text = "文档分割成功！"

        End If

        Dim 回答 = MsgBox("文档分割成功！" & vbCrLf & "点击确定打开保存文件夹", MsgBoxStyle.YesNo, Nothing)


        If 回答 = MsgBoxResult.Yes Then

            ' Opens the parent folder of the form's output path, which is the folder the numbered
            ' files went to.
            Dim 保存文件夹 = System.IO.Directory.GetParent(分割后PDF保存路径.Text).FullName

            System.Diagnostics.Process.Start(保存文件夹)

        End If


    End Sub


    ''' <summary>
    ''' Copies the pages named by 分割范围 into one PDF at 保存, in the order the rule lists them, repeats
    ''' included.
    ''' </summary>
    Public Sub 文档分割(ByVal 来源 As String, ByVal 保存 As String, 分割范围 As String)

        If 待分割PDF.Text = "" Then

            MsgBox("请输入待分割PDF路径")

            Exit Sub

        End If


        Dim 源文档 = New iTextSharp.text.pdf.PdfReader(来源)
        Dim 源文档页数 = 源文档.NumberOfPages

        Dim 导出文档 As New iTextSharp.text.Document(源文档.GetPageSizeWithRotation(1))

        Dim 输出流 As New System.IO.FileStream(保存, System.IO.FileMode.Create)
        Dim 导出文档写 As New iTextSharp.text.pdf.PdfCopy(导出文档, 输出流)
        导出文档.Open()

        Dim 页码数 As Integer = 0 _
            , 序号 As Integer = 0 _
            , 当前页 As String _
            , 连续页码() As String = {}

        ' First, an "eval(0&,@page! format=x:y)" expression becomes the page count, so a rule can
        ' reach the last page. Next, the characters \ / : * ? " > | are stripped. Then the delete
        ' rule and commas are rewritten into "<=@page&&" separators.
        Dim 正则表达式 As New System.Text.RegularExpressions.Regex("eval\(0&,\@page! format=([a-zA-Z]+):([a-zA-Z]+)\)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        分割范围 = 正则表达式.Replace(分割范围, 源文档页数)


        正则表达式 = New System.Text.RegularExpressions.Regex("[\\\/:*?"">|]")


        分割范围 = 正则表达式.Replace(分割范围, "")


        ' The delete rule: keep 1 to $1 and $2 to the end.
        正则表达式 = New System.Text.RegularExpressions.Regex("eval\(0&,\!\((\d+)<=@page&&(\d+)<=@page\)\)")


        分割范围 = 正则表达式.Replace(分割范围, "1-$1<=@page&&$2-" & 源文档页数)

        ' Pages and ranges typed apart by commas are tokens as well.
        分割范围 = 分割范围.Replace(",", "<=@page&&")


        正则表达式 = New System.Text.RegularExpressions.Regex("\d+\-\d+")

        ' Tokens are split on "<=@page&&". With no such separator or comma, the whole rule is one token.
        Dim 分割范围数组 As String() = Split(分割范围, "<=@page&&")


        ' Each token is either an "a-b" range, expanded page by page, or anything else, kept as
        ' text and converted only when copied. For example, "1,3,5-7" gives tokens "1", "3" and
        ' "5-7", and so pages 1, 3, 5, 6 and 7.
        For q = 0 To 分割范围数组.Length - 1


            Dim 范围页 As String = 分割范围数组(q)

            ' IsMatch is not anchored, so any token containing digits, a dash and digits counts as
            ' a range and is split on "-".
            If Not 正则表达式.IsMatch(范围页) Then

                ' The array grows by one element per page through ReDim Preserve, with 序号 as the
                ' next free index.
                ReDim Preserve 连续页码(序号)

                连续页码(序号) = 范围页

                序号 += 1

                Continue For

            End If

            Dim S起始页 As Integer = Split(范围页, "-")(0)
            Dim E截止页 As Integer = Split(范围页, "-")(1)

            ' A range whose start is above its end adds no pages. For example, deleting from page
            ' 1 yields "1-0".
            For 页码数 = S起始页 To E截止页


                ReDim Preserve 连续页码(序号)

                连续页码(序号) = 页码数

                序号 += 1

            Next


        Next


        For p = 0 To 连续页码.Length - 1

            当前页 = 连续页码(p)

            ' A token that is not a number, or not a page of the source, raises here. The status
            ' line shows failure and the loop continues.
            Try

                Dim 导出页面 = 导出文档写.GetImportedPage(源文档, Convert.ToInt32(当前页))
                导出文档写.AddPage(导出页面)

                分割信息.Text = "分割中，请等待..."

            Catch ex As Exception

                分割信息.Text = "线程结束，文档分割失败"

            End Try

        Next

        ' With no page copied the document cannot be written: the split has failed. The copy leaves
        ' its stream open, so it is closed here either way.
        Try
            导出文档.Close()
        Catch ex As Exception
            分割信息.Text = "线程结束，文档分割失败"
            Exit Sub
        Finally
            输出流.Close()
            源文档.Close()
        End Try

        ' Reached only after the document closed without error. Explorer selects the form's output
        ' path, which equals 保存 only when no numbered name was needed.
        Dim 回答 = MsgBox("文档分割成功！" & vbCrLf & "点击确定打开保存文件夹", MsgBoxStyle.YesNo, Nothing)


        If 回答 = MsgBoxResult.Yes Then


            Dim 保存路径 = 分割后PDF保存路径.Text.Replace("\", "/")

            System.Diagnostics.Process.Start("explorer.exe", " /select,""" & 保存路径 & """")

        End If

    End Sub


    ''' <summary>
    ''' Parses a rule into page tokens the same way 文档分割 does, but returns them instead of copying.
    ''' A delete rule collapses to a bare separator, so its two bounds do not appear in the result.
    ''' </summary>
    Public Function 页码处理(来源 As String)

        Dim 页码 As String _
            , 连续页码() As String _
            , 页码数 As Integer = 0 _
            , 序号 As Integer = 0


        Dim 正则表达式 As New System.Text.RegularExpressions.Regex("[\\\/:*?"">|]")

        来源 = 正则表达式.Replace(来源, "")


        正则表达式 = New System.Text.RegularExpressions.Regex("eval\(0&,\!\((\d+)<=@page&&(\d+)<=@page\)\)")

        来源 = 正则表达式.Replace(来源, "<=@page&&").Replace(",", "<=@page&&")


        正则表达式 = New System.Text.RegularExpressions.Regex("\d+\-\d+")

        Dim 页码数组 As String() = Split(来源, "<=@page&&")

        For i = 0 To 页码数组.Length - 1

            页码 = 页码数组(i)


            If Not 正则表达式.IsMatch(页码) Then

                ReDim Preserve 连续页码(页码数)

                连续页码(页码数) = 页码


                页码数 += 1

                Continue For

            End If

            Dim S起始页 As Integer = Split(页码, "-")(0)


            Dim E截止页 As Integer = Split(页码, "-")(1)

            For 序号 = S起始页 To E截止页

                ReDim Preserve 连续页码(页码数)

                连续页码(页码数) = 序号

                页码数 += 1

            Next


        Next

        Return 连续页码

    End Function

    ''' <summary>
    ''' Returns 来源 unchanged when no file exists there. Otherwise it tries 来源 plus "_001", "_002"
    ''' and so on, keeping the extension, and returns the first name not taken. File.Exists is false
    ''' for a folder, so a folder of that name does not trigger renaming.
    ''' </summary>
    Public Function 重名检测(来源 As String)

        Dim S序号 As Integer
        Dim 新文件名 As String

        If System.IO.File.Exists(来源) Then

            While True

                S序号 += 1


                Dim 上级目录 = System.IO.Directory.GetParent(来源).FullName
                Dim 文件名No拓展名 = System.IO.Path.GetFileNameWithoutExtension(来源)
                Dim 拓展名 = System.IO.Path.GetExtension(来源)

                新文件名 = 上级目录 & "/" & 文件名No拓展名 & "_" & S序号.ToString().PadLeft(3, "0") & 拓展名


                If Not System.IO.File.Exists(新文件名) Then Exit While

            End While

        Else

            新文件名 = 来源

        End If

        Return 新文件名

    End Function

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Tries bundled resource files in a fixed order and opens the first one found with its
        ' default program. The first three paths resolve against the working directory and the
        ' last against the application base directory.
        If System.IO.File.Exists("resource/苏黎世/软件@2018.7.25.exe") Then

            Process.Start("resource/苏黎世/软件@2018.7.25.exe")
        ElseIf System.IO.File.Exists("resource/苏黎世/苏黎世软件.zip") Then

            Process.Start("resource/苏黎世/苏黎世软件.zip")
        ElseIf System.IO.File.Exists("resource/苏黎世/AUTOCAD快捷键.pdf") Then
            Process.Start("resource/苏黎世/AUTOCAD快捷键.pdf")
        ElseIf System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory + "resource/椰子/PDF分割器@2018.2.1.zip") Then
            Dim path As String = AppDomain.CurrentDomain.BaseDirectory + "resource/椰子/PDF分割器@2018.2.1.zip"
            System.Diagnostics.Process.Start(path)
        Else
            MsgBox("请联系站长QQ:10000001")
        End If

    End Sub

    Private Sub 自由保留CheckedChanged(sender As Object, e As EventArgs) Handles 自由保留.CheckedChanged

        If WordToolkit.登录状态 = True = False Then


            ' Unchecking here raises CheckedChanged again with Checked False, which this test
            ' ignores, so it does not loop.
            If 自由保留.Checked = True Then
                MsgBox("本功能仅限VIP，请联系QQ:10000001开通VIP", , Nothing)
                Me.自由保留.Checked = False
            End If


        End If

    End Sub

    Private Sub 删除页面CheckedChanged(sender As Object, e As EventArgs) Handles 删除页面.CheckedChanged

        If WordToolkit.登录状态 = True = False Then


            If 删除页面.Checked = True Then
                MsgBox("本功能仅限VIP，请联系QQ:10000001开通VIP", , Nothing)
                Me.删除页面.Checked = False
            End If
        End If
    End Sub

    Private Sub 按页分割CheckedChanged(sender As Object, e As EventArgs) Handles 按页分割.CheckedChanged

        If WordToolkit.登录状态 = True = False Then

            If 按页分割.Checked = True Then
                MsgBox("本功能仅限VIP，请联系QQ:10000001开通VIP", , Nothing)
                Me.按页分割.Checked = False
            End If

        End If

    End Sub

    Private Sub 待分割PDF_DragEnter(sender As Object, e As DragEventArgs) Handles 待分割PDF.DragEnter

        ' Only file drops get a drop effect, so DragDrop fires only when files are dropped.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If

    End Sub

    Private Sub 待分割PDF_DragDrop(sender As Object, e As DragEventArgs) Handles 待分割PDF.DragDrop

        Dim ls() As String = e.Data.GetData(DataFormats.FileDrop)

        '获取文件的后缀，用它来判断文件类型，达到只允许拖入某类型文件的目的  
        Dim fExt1 As String = System.IO.Path.GetExtension(ls(0))
        ' Matches "pdf" anywhere in the extension, ignoring case, so ".PDF" passes.
        Dim PDF文件后缀匹配 As New System.Text.RegularExpressions.Regex("pdf", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        '只允许拖入pdf文件。多个文件也取第一个  
        If PDF文件后缀匹配.IsMatch(fExt1) Then
            待分割PDF.Text = ls(0)
        Else
            MsgBox("只支持pdf文件！", MsgBoxStyle.Critical)
            Return

        End If

        ' As in 选择文件, the dropped file is opened to show its page count and set the default output
        ' path.
        Dim PDFdoc = New iTextSharp.text.pdf.PdfReader(待分割PDF.Text)
        Dim 总页数 = PDFdoc.NumberOfPages
        PDF总页数.Text = 总页数

        分割后PDF保存路径.Text = System.IO.Directory.GetParent(待分割PDF.Text).ToString() & "\分割"

        分割后PDF保存路径.Text = 分割后PDF保存路径.Text.Replace("\", "/")


    End Sub
End Class
