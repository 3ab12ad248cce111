<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 文档合并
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TXTPath = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.不使用分隔符 = New System.Windows.Forms.RadioButton
        Me.分节符 = New System.Windows.Forms.RadioButton
        Me.分页符 = New System.Windows.Forms.RadioButton
        Me.添加文件 = New System.Windows.Forms.Button
        Me.上移 = New System.Windows.Forms.Button
        Me.下移 = New System.Windows.Forms.Button
        Me.删除选定 = New System.Windows.Forms.Button
        Me.清空列表 = New System.Windows.Forms.Button
        Me.开始合并 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "保存至:"
        '
        'TXTPath
        '
        Me.TXTPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXTPath.Location = New System.Drawing.Point(98, 18)
        Me.TXTPath.Name = "TXTPath"
        Me.TXTPath.Size = New System.Drawing.Size(569, 25)
        Me.TXTPath.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox1.Controls.Add(Me.不使用分隔符)
        Me.GroupBox1.Controls.Add(Me.分节符)
        Me.GroupBox1.Controls.Add(Me.分页符)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 380)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 58)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "分隔符设置"
        '
        '不使用分隔符
        '
        Me.不使用分隔符.AutoSize = True
        Me.不使用分隔符.Location = New System.Drawing.Point(266, 24)
        Me.不使用分隔符.Name = "不使用分隔符"
        Me.不使用分隔符.Size = New System.Drawing.Size(118, 19)
        Me.不使用分隔符.TabIndex = 0
        Me.不使用分隔符.Text = "不使用分隔符"
        Me.不使用分隔符.UseVisualStyleBackColor = True
        '
        '分节符
        '
        Me.分节符.AutoSize = True
        Me.分节符.Location = New System.Drawing.Point(154, 24)
        Me.分节符.Name = "分节符"
        Me.分节符.Size = New System.Drawing.Size(73, 19)
        Me.分节符.TabIndex = 0
        Me.分节符.Text = "分节符"
        Me.分节符.UseVisualStyleBackColor = True
        '
        '分页符
        '
        Me.分页符.AutoSize = True
        Me.分页符.Checked = True
        Me.分页符.Location = New System.Drawing.Point(22, 26)
        Me.分页符.Name = "分页符"
        Me.分页符.Size = New System.Drawing.Size(73, 19)
        Me.分页符.TabIndex = 0
        Me.分页符.TabStop = True
        Me.分页符.Text = "分页符"
        Me.分页符.UseVisualStyleBackColor = True
        '
        '添加文件
        '
        Me.添加文件.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.添加文件.Location = New System.Drawing.Point(683, 18)
        Me.添加文件.Name = "添加文件"
        Me.添加文件.Size = New System.Drawing.Size(37, 22)
        Me.添加文件.TabIndex = 4
        Me.添加文件.Text = "&A"
        Me.添加文件.UseVisualStyleBackColor = True
        '
        '上移
        '
        Me.上移.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.上移.Location = New System.Drawing.Point(687, 77)
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(33, 54)
        Me.上移.TabIndex = 5
        Me.上移.Text = "上移"
        Me.上移.UseVisualStyleBackColor = True
        '
        '下移
        '
        Me.下移.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.下移.Location = New System.Drawing.Point(687, 142)
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(33, 54)
        Me.下移.TabIndex = 5
        Me.下移.Text = "下移"
        Me.下移.UseVisualStyleBackColor = True
        '
        '删除选定
        '
        Me.删除选定.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.删除选定.Location = New System.Drawing.Point(687, 207)
        Me.删除选定.Name = "删除选定"
        Me.删除选定.Size = New System.Drawing.Size(33, 54)
        Me.删除选定.TabIndex = 5
        Me.删除选定.Text = "删除"
        Me.删除选定.UseVisualStyleBackColor = True
        '
        '清空列表
        '
        Me.清空列表.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.清空列表.Location = New System.Drawing.Point(687, 272)
        Me.清空列表.Name = "清空列表"
        Me.清空列表.Size = New System.Drawing.Size(33, 54)
        Me.清空列表.TabIndex = 5
        Me.清空列表.Text = "清空"
        Me.清空列表.UseVisualStyleBackColor = True
        '
        '开始合并
        '
        Me.开始合并.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.开始合并.Location = New System.Drawing.Point(563, 393)
        Me.开始合并.Name = "开始合并"
        Me.开始合并.Size = New System.Drawing.Size(126, 40)
        Me.开始合并.TabIndex = 5
        Me.开始合并.Text = "开始合并"
        Me.开始合并.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(30, 60)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(641, 289)
        Me.ListBox1.TabIndex = 6
        '
        '文档合并
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 450)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.开始合并)
        Me.Controls.Add(Me.清空列表)
        Me.Controls.Add(Me.删除选定)
        Me.Controls.Add(Me.下移)
        Me.Controls.Add(Me.上移)
        Me.Controls.Add(Me.添加文件)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TXTPath)
        Me.Controls.Add(Me.Label1)
        Me.Name = "文档合并"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "文档合并 - 单击下方添加文件按钮添加要合并的文件"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TXTPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 不使用分隔符 As System.Windows.Forms.RadioButton
    Friend WithEvents 分节符 As System.Windows.Forms.RadioButton
    Friend WithEvents 分页符 As System.Windows.Forms.RadioButton
    Friend WithEvents 添加文件 As System.Windows.Forms.Button
    Friend WithEvents 上移 As System.Windows.Forms.Button
    Friend WithEvents 下移 As System.Windows.Forms.Button
    Friend WithEvents 删除选定 As System.Windows.Forms.Button
    Friend WithEvents 清空列表 As System.Windows.Forms.Button
    Friend WithEvents 开始合并 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
End Class
