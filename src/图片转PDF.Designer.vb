<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 图片转PDF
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
        Me.目录选择模式 = New System.Windows.Forms.Button()
        Me.文件选择模式 = New System.Windows.Forms.Button()
        Me.清空 = New System.Windows.Forms.Button()
        Me.删除 = New System.Windows.Forms.Button()
        Me.下移 = New System.Windows.Forms.Button()
        Me.上移 = New System.Windows.Forms.Button()
        Me.图片转PDF工具 = New System.Windows.Forms.Label()
        Me.保存目录 = New System.Windows.Forms.TextBox()
        Me.选择保存路径 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.开始合并 = New System.Windows.Forms.Button()
        Me.Probar = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.左右边缘 = New System.Windows.Forms.TextBox()
        Me.上下边缘 = New System.Windows.Forms.TextBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.文件 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.大小 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        '目录选择模式
        '
        Me.目录选择模式.Location = New System.Drawing.Point(190, 47)
        Me.目录选择模式.Name = "目录选择模式"
        Me.目录选择模式.Size = New System.Drawing.Size(118, 31)
        Me.目录选择模式.TabIndex = 6
        Me.目录选择模式.Text = "目录选择模式"
        Me.目录选择模式.UseVisualStyleBackColor = True
        '
        '文件选择模式
        '
        Me.文件选择模式.Location = New System.Drawing.Point(41, 46)
        Me.文件选择模式.Name = "文件选择模式"
        Me.文件选择模式.Size = New System.Drawing.Size(118, 30)
        Me.文件选择模式.TabIndex = 7
        Me.文件选择模式.Text = "文件选择模式"
        Me.文件选择模式.UseVisualStyleBackColor = True
        '
        '清空
        '
        Me.清空.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.清空.Location = New System.Drawing.Point(434, 349)
        Me.清空.Name = "清空"
        Me.清空.Size = New System.Drawing.Size(36, 59)
        Me.清空.TabIndex = 8
        Me.清空.Text = "清空"
        Me.清空.UseVisualStyleBackColor = True
        '
        '删除
        '
        Me.删除.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.删除.Location = New System.Drawing.Point(434, 276)
        Me.删除.Name = "删除"
        Me.删除.Size = New System.Drawing.Size(36, 56)
        Me.删除.TabIndex = 9
        Me.删除.Text = "删除"
        Me.删除.UseVisualStyleBackColor = True
        '
        '下移
        '
        Me.下移.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.下移.Location = New System.Drawing.Point(434, 196)
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(36, 58)
        Me.下移.TabIndex = 10
        Me.下移.Text = "下移"
        Me.下移.UseVisualStyleBackColor = True
        '
        '上移
        '
        Me.上移.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.上移.Location = New System.Drawing.Point(434, 121)
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(36, 54)
        Me.上移.TabIndex = 11
        Me.上移.Text = "上移"
        Me.上移.UseVisualStyleBackColor = True
        '
        '图片转PDF工具
        '
        Me.图片转PDF工具.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.图片转PDF工具.AutoSize = True
        Me.图片转PDF工具.Font = New System.Drawing.Font("宋体", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.图片转PDF工具.Location = New System.Drawing.Point(134, 12)
        Me.图片转PDF工具.Name = "图片转PDF工具"
        Me.图片转PDF工具.Size = New System.Drawing.Size(174, 24)
        Me.图片转PDF工具.TabIndex = 12
        Me.图片转PDF工具.Text = "图片转PDF工具"
        '
        '保存目录
        '
        Me.保存目录.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.保存目录.Location = New System.Drawing.Point(62, 84)
        Me.保存目录.Name = "保存目录"
        Me.保存目录.Size = New System.Drawing.Size(365, 25)
        Me.保存目录.TabIndex = 13
        '
        '选择保存路径
        '
        Me.选择保存路径.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.选择保存路径.Location = New System.Drawing.Point(437, 81)
        Me.选择保存路径.Name = "选择保存路径"
        Me.选择保存路径.Size = New System.Drawing.Size(32, 27)
        Me.选择保存路径.TabIndex = 14
        Me.选择保存路径.Text = "..."
        Me.选择保存路径.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "目录："
        '
        '开始合并
        '
        Me.开始合并.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.开始合并.Location = New System.Drawing.Point(340, 33)
        Me.开始合并.Name = "开始合并"
        Me.开始合并.Size = New System.Drawing.Size(106, 42)
        Me.开始合并.TabIndex = 16
        Me.开始合并.Text = "开始合并"
        Me.开始合并.UseVisualStyleBackColor = True
        '
        'Probar
        '
        Me.Probar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Probar.Location = New System.Drawing.Point(13, 447)
        Me.Probar.Name = "Probar"
        Me.Probar.Size = New System.Drawing.Size(456, 25)
        Me.Probar.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 426)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "左右页边距："
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(224, 426)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "上下页边距："
        '
        '左右边缘
        '
        Me.左右边缘.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.左右边缘.Location = New System.Drawing.Point(105, 421)
        Me.左右边缘.Name = "左右边缘"
        Me.左右边缘.Size = New System.Drawing.Size(64, 25)
        Me.左右边缘.TabIndex = 19
        Me.左右边缘.Text = "0"
        '
        '上下边缘
        '
        Me.上下边缘.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.上下边缘.Location = New System.Drawing.Point(305, 420)
        Me.上下边缘.Name = "上下边缘"
        Me.上下边缘.Size = New System.Drawing.Size(64, 25)
        Me.上下边缘.TabIndex = 19
        Me.上下边缘.Text = "0"
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.文件, Me.大小})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(16, 123)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(412, 285)
        Me.ListView1.TabIndex = 20
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        '文件
        '
        Me.文件.Text = "文件名"
        Me.文件.Width = 360
        '
        '大小
        '
        Me.大小.Text = "大小(Mb)"
        '
        '图片转PDF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 480)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.上下边缘)
        Me.Controls.Add(Me.左右边缘)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Probar)
        Me.Controls.Add(Me.开始合并)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.选择保存路径)
        Me.Controls.Add(Me.保存目录)
        Me.Controls.Add(Me.图片转PDF工具)
        Me.Controls.Add(Me.目录选择模式)
        Me.Controls.Add(Me.文件选择模式)
        Me.Controls.Add(Me.清空)
        Me.Controls.Add(Me.删除)
        Me.Controls.Add(Me.下移)
        Me.Controls.Add(Me.上移)
        Me.Name = "图片转PDF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "图片转PDF"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 目录选择模式 As System.Windows.Forms.Button
    Friend WithEvents 文件选择模式 As System.Windows.Forms.Button
    Friend WithEvents 清空 As System.Windows.Forms.Button
    Friend WithEvents 删除 As System.Windows.Forms.Button
    Friend WithEvents 下移 As System.Windows.Forms.Button
    Friend WithEvents 上移 As System.Windows.Forms.Button
    Friend WithEvents 图片转PDF工具 As System.Windows.Forms.Label
    Friend WithEvents 保存目录 As System.Windows.Forms.TextBox
    Friend WithEvents 选择保存路径 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 开始合并 As System.Windows.Forms.Button
    Friend WithEvents Probar As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 左右边缘 As System.Windows.Forms.TextBox
    Friend WithEvents 上下边缘 As System.Windows.Forms.TextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents 文件 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 大小 As System.Windows.Forms.ColumnHeader
End Class
