<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Word转PDF
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.处理PDF = New System.Windows.Forms.CheckBox()
        Me.递归 = New System.Windows.Forms.CheckBox()
        Me.目录选择模式 = New System.Windows.Forms.Button()
        Me.文件选择模式 = New System.Windows.Forms.Button()
        Me.开始新节 = New System.Windows.Forms.CheckBox()
        Me.处理Excel文件 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PDF偶数页 = New System.Windows.Forms.CheckBox()
        Me.合并成一个PDF = New System.Windows.Forms.RadioButton()
        Me.生成单个PDF = New System.Windows.Forms.RadioButton()
        Me.智能添加偶数页 = New System.Windows.Forms.CheckBox()
        Me.开始处理 = New System.Windows.Forms.Button()
        Me.上移 = New System.Windows.Forms.Button()
        Me.下移 = New System.Windows.Forms.Button()
        Me.删除 = New System.Windows.Forms.Button()
        Me.清空 = New System.Windows.Forms.Button()
        Me.保存目录 = New System.Windows.Forms.TextBox()
        Me.选择保存路径 = New System.Windows.Forms.Button()
        Me.置顶 = New System.Windows.Forms.Button()
        Me.进度条文件名 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.文件 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.大小 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(169, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "DOC/DOCX/XLS/XLSX转PDF"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Transparent
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 482)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(555, 16)
        Me.ProgressBar1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.处理PDF)
        Me.GroupBox1.Controls.Add(Me.递归)
        Me.GroupBox1.Controls.Add(Me.目录选择模式)
        Me.GroupBox1.Controls.Add(Me.文件选择模式)
        Me.GroupBox1.Controls.Add(Me.开始新节)
        Me.GroupBox1.Controls.Add(Me.处理Excel文件)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(223, 147)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "处理设置"
        '
        '处理PDF
        '
        Me.处理PDF.AutoSize = True
        Me.处理PDF.Location = New System.Drawing.Point(121, 122)
        Me.处理PDF.Name = "处理PDF"
        Me.处理PDF.Size = New System.Drawing.Size(83, 19)
        Me.处理PDF.TabIndex = 5
        Me.处理PDF.Text = "处理PDF"
        Me.处理PDF.UseVisualStyleBackColor = True
        '
        '递归
        '
        Me.递归.AutoSize = True
        Me.递归.Location = New System.Drawing.Point(145, 63)
        Me.递归.Name = "递归"
        Me.递归.Size = New System.Drawing.Size(59, 19)
        Me.递归.TabIndex = 4
        Me.递归.Text = "递归"
        Me.递归.UseVisualStyleBackColor = True
        '
        '目录选择模式
        '
        Me.目录选择模式.Location = New System.Drawing.Point(15, 56)
        Me.目录选择模式.Name = "目录选择模式"
        Me.目录选择模式.Size = New System.Drawing.Size(118, 31)
        Me.目录选择模式.TabIndex = 3
        Me.目录选择模式.Text = "目录选择模式"
        Me.目录选择模式.UseVisualStyleBackColor = True
        '
        '文件选择模式
        '
        Me.文件选择模式.Location = New System.Drawing.Point(15, 20)
        Me.文件选择模式.Name = "文件选择模式"
        Me.文件选择模式.Size = New System.Drawing.Size(118, 30)
        Me.文件选择模式.TabIndex = 3
        Me.文件选择模式.Text = "文件选择模式"
        Me.文件选择模式.UseVisualStyleBackColor = True
        '
        '开始新节
        '
        Me.开始新节.AutoSize = True
        Me.开始新节.Location = New System.Drawing.Point(15, 120)
        Me.开始新节.Name = "开始新节"
        Me.开始新节.Size = New System.Drawing.Size(89, 19)
        Me.开始新节.TabIndex = 2
        Me.开始新节.Text = "开始新节"
        Me.开始新节.UseVisualStyleBackColor = True
        '
        '处理Excel文件
        '
        Me.处理Excel文件.AutoSize = True
        Me.处理Excel文件.Location = New System.Drawing.Point(15, 94)
        Me.处理Excel文件.Name = "处理Excel文件"
        Me.处理Excel文件.Size = New System.Drawing.Size(129, 19)
        Me.处理Excel文件.TabIndex = 2
        Me.处理Excel文件.Text = "处理Excel文件"
        Me.处理Excel文件.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.PDF偶数页)
        Me.GroupBox2.Controls.Add(Me.合并成一个PDF)
        Me.GroupBox2.Controls.Add(Me.生成单个PDF)
        Me.GroupBox2.Controls.Add(Me.智能添加偶数页)
        Me.GroupBox2.Location = New System.Drawing.Point(253, 57)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(197, 114)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PDF设置"
        '
        'PDF偶数页
        '
        Me.PDF偶数页.AutoSize = True
        Me.PDF偶数页.Location = New System.Drawing.Point(142, 57)
        Me.PDF偶数页.Name = "PDF偶数页"
        Me.PDF偶数页.Size = New System.Drawing.Size(44, 19)
        Me.PDF偶数页.TabIndex = 2
        Me.PDF偶数页.Text = "偶数"
        Me.PDF偶数页.UseVisualStyleBackColor = True
        '
        '合并成一个PDF
        '
        Me.合并成一个PDF.AutoSize = True
        Me.合并成一个PDF.Checked = True
        Me.合并成一个PDF.Location = New System.Drawing.Point(12, 56)
        Me.合并成一个PDF.Name = "合并成一个PDF"
        Me.合并成一个PDF.Size = New System.Drawing.Size(127, 19)
        Me.合并成一个PDF.TabIndex = 1
        Me.合并成一个PDF.TabStop = True
        Me.合并成一个PDF.Text = "合并成一个PDF"
        Me.合并成一个PDF.UseVisualStyleBackColor = True
        '
        '生成单个PDF
        '
        Me.生成单个PDF.AutoSize = True
        Me.生成单个PDF.Location = New System.Drawing.Point(12, 83)
        Me.生成单个PDF.Name = "生成单个PDF"
        Me.生成单个PDF.Size = New System.Drawing.Size(112, 19)
        Me.生成单个PDF.TabIndex = 1
        Me.生成单个PDF.Text = "生成单个PDF"
        Me.生成单个PDF.UseVisualStyleBackColor = True
        '
        '智能添加偶数页
        '
        Me.智能添加偶数页.AutoSize = True
        Me.智能添加偶数页.Checked = True
        Me.智能添加偶数页.CheckState = System.Windows.Forms.CheckState.Checked
        Me.智能添加偶数页.Location = New System.Drawing.Point(12, 26)
        Me.智能添加偶数页.Name = "智能添加偶数页"
        Me.智能添加偶数页.Size = New System.Drawing.Size(134, 19)
        Me.智能添加偶数页.TabIndex = 0
        Me.智能添加偶数页.Text = "智能添加偶数页"
        Me.智能添加偶数页.UseVisualStyleBackColor = True
        '
        '开始处理
        '
        Me.开始处理.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.开始处理.Location = New System.Drawing.Point(515, 77)
        Me.开始处理.Name = "开始处理"
        Me.开始处理.Size = New System.Drawing.Size(52, 87)
        Me.开始处理.TabIndex = 4
        Me.开始处理.Text = "开始" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "合并"
        Me.开始处理.UseVisualStyleBackColor = True
        '
        '上移
        '
        Me.上移.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.上移.Location = New System.Drawing.Point(542, 232)
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(36, 47)
        Me.上移.TabIndex = 4
        Me.上移.Text = "上移"
        Me.上移.UseVisualStyleBackColor = True
        '
        '下移
        '
        Me.下移.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.下移.Location = New System.Drawing.Point(542, 285)
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(36, 57)
        Me.下移.TabIndex = 4
        Me.下移.Text = "下移"
        Me.下移.UseVisualStyleBackColor = True
        '
        '删除
        '
        Me.删除.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.删除.Location = New System.Drawing.Point(542, 348)
        Me.删除.Name = "删除"
        Me.删除.Size = New System.Drawing.Size(36, 50)
        Me.删除.TabIndex = 4
        Me.删除.Text = "删除"
        Me.删除.UseVisualStyleBackColor = True
        '
        '清空
        '
        Me.清空.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.清空.Location = New System.Drawing.Point(542, 404)
        Me.清空.Name = "清空"
        Me.清空.Size = New System.Drawing.Size(36, 51)
        Me.清空.TabIndex = 4
        Me.清空.Text = "清空"
        Me.清空.UseVisualStyleBackColor = True
        '
        '保存目录
        '
        Me.保存目录.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.保存目录.Location = New System.Drawing.Point(245, 180)
        Me.保存目录.Name = "保存目录"
        Me.保存目录.Size = New System.Drawing.Size(310, 25)
        Me.保存目录.TabIndex = 5
        '
        '选择保存路径
        '
        Me.选择保存路径.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.选择保存路径.Font = New System.Drawing.Font("宋体", 4.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.选择保存路径.Location = New System.Drawing.Point(561, 180)
        Me.选择保存路径.Name = "选择保存路径"
        Me.选择保存路径.Size = New System.Drawing.Size(17, 26)
        Me.选择保存路径.TabIndex = 4
        Me.选择保存路径.Text = "…"
        Me.选择保存路径.UseVisualStyleBackColor = True
        '
        '置顶
        '
        Me.置顶.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.置顶.Location = New System.Drawing.Point(473, 12)
        Me.置顶.Name = "置顶"
        Me.置顶.Size = New System.Drawing.Size(94, 34)
        Me.置顶.TabIndex = 6
        Me.置顶.Text = "置顶"
        Me.置顶.UseVisualStyleBackColor = True
        '
        '进度条文件名
        '
        Me.进度条文件名.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.进度条文件名.AutoSize = True
        Me.进度条文件名.BackColor = System.Drawing.SystemColors.Control
        Me.进度条文件名.Location = New System.Drawing.Point(11, 458)
        Me.进度条文件名.Name = "进度条文件名"
        Me.进度条文件名.Size = New System.Drawing.Size(37, 15)
        Me.进度条文件名.TabIndex = 7
        Me.进度条文件名.Text = "Label2"
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.AllowDrop = True
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.文件, Me.大小})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(16, 211)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(518, 244)
        Me.ListView1.TabIndex = 8
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        '文件
        '
        Me.文件.Text = "文件"
        Me.文件.Width = 450
        '
        '大小
        '
        Me.大小.Text = "大小（M）"
        Me.大小.Width = 70
        '
        'Word转PDF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(587, 505)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.进度条文件名)
        Me.Controls.Add(Me.置顶)
        Me.Controls.Add(Me.保存目录)
        Me.Controls.Add(Me.清空)
        Me.Controls.Add(Me.删除)
        Me.Controls.Add(Me.下移)
        Me.Controls.Add(Me.选择保存路径)
        Me.Controls.Add(Me.上移)
        Me.Controls.Add(Me.开始处理)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Word转PDF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Word转PDF"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 目录选择模式 As System.Windows.Forms.Button
    Friend WithEvents 文件选择模式 As System.Windows.Forms.Button
    Friend WithEvents 开始新节 As System.Windows.Forms.CheckBox
    Friend WithEvents 处理Excel文件 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents 合并成一个PDF As System.Windows.Forms.RadioButton
    Friend WithEvents 生成单个PDF As System.Windows.Forms.RadioButton
    Friend WithEvents 智能添加偶数页 As System.Windows.Forms.CheckBox
    Friend WithEvents 开始处理 As System.Windows.Forms.Button
    Friend WithEvents 上移 As System.Windows.Forms.Button
    Friend WithEvents 下移 As System.Windows.Forms.Button
    Friend WithEvents 删除 As System.Windows.Forms.Button
    Friend WithEvents 清空 As System.Windows.Forms.Button
    Friend WithEvents 保存目录 As System.Windows.Forms.TextBox
    Friend WithEvents 选择保存路径 As System.Windows.Forms.Button
    Friend WithEvents 置顶 As System.Windows.Forms.Button
    Friend WithEvents 进度条文件名 As System.Windows.Forms.Label
    Friend WithEvents PDF偶数页 As System.Windows.Forms.CheckBox
    Friend WithEvents 递归 As System.Windows.Forms.CheckBox
    Friend WithEvents 处理PDF As System.Windows.Forms.CheckBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents 文件 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 大小 As System.Windows.Forms.ColumnHeader
End Class
