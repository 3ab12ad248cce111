<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 按Txt列表读取word文档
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
        Me.选择文本框 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.文件 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.大小 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.清空 = New System.Windows.Forms.Button()
        Me.删除 = New System.Windows.Forms.Button()
        Me.下移 = New System.Windows.Forms.Button()
        Me.上移 = New System.Windows.Forms.Button()
        Me.选择文件路径 = New System.Windows.Forms.Button()
        Me.批量打开 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '选择文本框
        '
        Me.选择文本框.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.选择文本框.Location = New System.Drawing.Point(114, 27)
        Me.选择文本框.Name = "选择文本框"
        Me.选择文本框.Size = New System.Drawing.Size(559, 25)
        Me.选择文本框.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "选择文本路径："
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
        Me.ListView1.Location = New System.Drawing.Point(26, 78)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(647, 271)
        Me.ListView1.TabIndex = 18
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
        Me.大小.Text = "大小"
        Me.大小.Width = 70
        '
        '清空
        '
        Me.清空.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.清空.Location = New System.Drawing.Point(681, 291)
        Me.清空.Name = "清空"
        Me.清空.Size = New System.Drawing.Size(36, 51)
        Me.清空.TabIndex = 14
        Me.清空.Text = "清空"
        Me.清空.UseVisualStyleBackColor = True
        '
        '删除
        '
        Me.删除.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.删除.Location = New System.Drawing.Point(681, 235)
        Me.删除.Name = "删除"
        Me.删除.Size = New System.Drawing.Size(36, 50)
        Me.删除.TabIndex = 15
        Me.删除.Text = "删除"
        Me.删除.UseVisualStyleBackColor = True
        '
        '下移
        '
        Me.下移.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.下移.Location = New System.Drawing.Point(681, 172)
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(36, 57)
        Me.下移.TabIndex = 16
        Me.下移.Text = "下移"
        Me.下移.UseVisualStyleBackColor = True
        '
        '上移
        '
        Me.上移.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.上移.Location = New System.Drawing.Point(681, 119)
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(36, 47)
        Me.上移.TabIndex = 17
        Me.上移.Text = "上移"
        Me.上移.UseVisualStyleBackColor = True
        '
        '选择文件路径
        '
        Me.选择文件路径.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.选择文件路径.Font = New System.Drawing.Font("微软雅黑", 4.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.选择文件路径.Location = New System.Drawing.Point(681, 27)
        Me.选择文件路径.Name = "选择文件路径"
        Me.选择文件路径.Size = New System.Drawing.Size(36, 25)
        Me.选择文件路径.TabIndex = 19
        Me.选择文件路径.Text = "选择" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "路径"
        Me.选择文件路径.UseVisualStyleBackColor = True
        '
        '批量打开
        '
        Me.批量打开.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.批量打开.Location = New System.Drawing.Point(256, 361)
        Me.批量打开.Name = "批量打开"
        Me.批量打开.Size = New System.Drawing.Size(143, 32)
        Me.批量打开.TabIndex = 20
        Me.批量打开.Text = "批量打开"
        Me.批量打开.UseVisualStyleBackColor = True
        '
        '按Txt列表读取word文档
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 403)
        Me.Controls.Add(Me.批量打开)
        Me.Controls.Add(Me.选择文件路径)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.清空)
        Me.Controls.Add(Me.删除)
        Me.Controls.Add(Me.下移)
        Me.Controls.Add(Me.上移)
        Me.Controls.Add(Me.选择文本框)
        Me.Controls.Add(Me.Label1)
        Me.Name = "按Txt列表读取word文档"
        Me.Text = "按Txt列表读取word文档"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 选择文本框 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 文件 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 大小 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 清空 As System.Windows.Forms.Button
    Friend WithEvents 删除 As System.Windows.Forms.Button
    Friend WithEvents 下移 As System.Windows.Forms.Button
    Friend WithEvents 上移 As System.Windows.Forms.Button
    Friend WithEvents 选择文件路径 As System.Windows.Forms.Button
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents 批量打开 As System.Windows.Forms.Button
End Class
