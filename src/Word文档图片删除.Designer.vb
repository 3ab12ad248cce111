<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Word文档图片删除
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.高度限定值 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.删除所有 = New System.Windows.Forms.RadioButton()
        Me.高度乘以宽度 = New System.Windows.Forms.RadioButton()
        Me.高度乘以宽度限定值 = New System.Windows.Forms.TextBox()
        Me.宽度限定值 = New System.Windows.Forms.TextBox()
        Me.宽度 = New System.Windows.Forms.RadioButton()
        Me.高度 = New System.Windows.Forms.RadioButton()
        Me.嵌入图片 = New System.Windows.Forms.CheckBox()
        Me.浮动图片 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(93, 295)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 34)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "删除图片"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(69, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 31)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "图片删除设置"
        '
        '高度限定值
        '
        Me.高度限定值.Location = New System.Drawing.Point(141, 24)
        Me.高度限定值.Name = "高度限定值"
        Me.高度限定值.Size = New System.Drawing.Size(100, 25)
        Me.高度限定值.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.删除所有)
        Me.GroupBox1.Controls.Add(Me.高度乘以宽度)
        Me.GroupBox1.Controls.Add(Me.高度乘以宽度限定值)
        Me.GroupBox1.Controls.Add(Me.宽度限定值)
        Me.GroupBox1.Controls.Add(Me.高度限定值)
        Me.GroupBox1.Controls.Add(Me.宽度)
        Me.GroupBox1.Controls.Add(Me.高度)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(311, 165)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "删除选项"
        '
        '删除所有
        '
        Me.删除所有.AutoSize = True
        Me.删除所有.Location = New System.Drawing.Point(8, 131)
        Me.删除所有.Name = "删除所有"
        Me.删除所有.Size = New System.Drawing.Size(163, 19)
        Me.删除所有.TabIndex = 2
        Me.删除所有.Text = "删除所有（不看尺寸）"
        Me.删除所有.UseVisualStyleBackColor = True
        '
        '高度乘以宽度
        '
        Me.高度乘以宽度.AutoSize = True
        Me.高度乘以宽度.Checked = True
        Me.高度乘以宽度.Location = New System.Drawing.Point(8, 97)
        Me.高度乘以宽度.Name = "高度乘以宽度"
        Me.高度乘以宽度.Size = New System.Drawing.Size(111, 19)
        Me.高度乘以宽度.TabIndex = 2
        Me.高度乘以宽度.TabStop = True
        Me.高度乘以宽度.Text = "高度乘以宽度"
        Me.高度乘以宽度.UseVisualStyleBackColor = True
        '
        '高度乘以宽度限定值
        '
        Me.高度乘以宽度限定值.Location = New System.Drawing.Point(141, 96)
        Me.高度乘以宽度限定值.Name = "高度乘以宽度限定值"
        Me.高度乘以宽度限定值.Size = New System.Drawing.Size(100, 25)
        Me.高度乘以宽度限定值.TabIndex = 3
        '
        '宽度限定值
        '
        Me.宽度限定值.Location = New System.Drawing.Point(141, 59)
        Me.宽度限定值.Name = "宽度限定值"
        Me.宽度限定值.Size = New System.Drawing.Size(100, 25)
        Me.宽度限定值.TabIndex = 3
        '
        '宽度
        '
        Me.宽度.AutoSize = True
        Me.宽度.Location = New System.Drawing.Point(8, 65)
        Me.宽度.Name = "宽度"
        Me.宽度.Size = New System.Drawing.Size(66, 19)
        Me.宽度.TabIndex = 2
        Me.宽度.Text = "宽度 >"
        Me.宽度.UseVisualStyleBackColor = True
        '
        '高度
        '
        Me.高度.AutoSize = True
        Me.高度.Location = New System.Drawing.Point(8, 30)
        Me.高度.Name = "高度"
        Me.高度.Size = New System.Drawing.Size(66, 19)
        Me.高度.TabIndex = 2
        Me.高度.Text = "高度 >"
        Me.高度.UseVisualStyleBackColor = True
        '
        '嵌入图片
        '
        Me.嵌入图片.AutoSize = True
        Me.嵌入图片.Checked = True
        Me.嵌入图片.CheckState = System.Windows.Forms.CheckState.Checked
        Me.嵌入图片.Location = New System.Drawing.Point(42, 63)
        Me.嵌入图片.Name = "嵌入图片"
        Me.嵌入图片.Size = New System.Drawing.Size(89, 19)
        Me.嵌入图片.TabIndex = 5
        Me.嵌入图片.Text = "嵌入图片"
        Me.嵌入图片.UseVisualStyleBackColor = True
        '
        '浮动图片
        '
        Me.浮动图片.AutoSize = True
        Me.浮动图片.Checked = True
        Me.浮动图片.CheckState = System.Windows.Forms.CheckState.Checked
        Me.浮动图片.Location = New System.Drawing.Point(162, 63)
        Me.浮动图片.Name = "浮动图片"
        Me.浮动图片.Size = New System.Drawing.Size(89, 19)
        Me.浮动图片.TabIndex = 5
        Me.浮动图片.Text = "浮动图片"
        Me.浮动图片.UseVisualStyleBackColor = True
        '
        'Word文档图片删除
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 341)
        Me.Controls.Add(Me.浮动图片)
        Me.Controls.Add(Me.嵌入图片)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Word文档图片删除"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Word文档图片删除"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents 高度限定值 As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents 删除所有 As RadioButton
    Friend WithEvents 高度乘以宽度 As RadioButton
    Friend WithEvents 高度乘以宽度限定值 As TextBox
    Friend WithEvents 宽度限定值 As TextBox
    Friend WithEvents 宽度 As RadioButton
    Friend WithEvents 高度 As RadioButton
    Friend WithEvents 嵌入图片 As CheckBox
    Friend WithEvents 浮动图片 As CheckBox
End Class
