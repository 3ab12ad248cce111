<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 批量查找替换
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.选择按钮 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.文件目录 = New System.Windows.Forms.TextBox()
        Me.文件列表 = New System.Windows.Forms.ListBox()
        Me.上移 = New System.Windows.Forms.Button()
        Me.下移 = New System.Windows.Forms.Button()
        Me.清空 = New System.Windows.Forms.Button()
        Me.开始执行 = New System.Windows.Forms.Button()
        Me.文件批量查找定位 = New System.Windows.Forms.CheckBox()
        Me.移除 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.图片模式 = New System.Windows.Forms.RadioButton()
        Me.通配符模式 = New System.Windows.Forms.RadioButton()
        Me.快速模式 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.查找替换列表文档 = New System.Windows.Forms.TextBox()
        Me.替换列表文件 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '选择按钮
        '
        Me.选择按钮.Font = New System.Drawing.Font("Wingdings 2", 8.25!)
        Me.选择按钮.Location = New System.Drawing.Point(704, 116)
        Me.选择按钮.Name = "选择按钮"
        Me.选择按钮.Size = New System.Drawing.Size(34, 29)
        Me.选择按钮.TabIndex = 0
        Me.选择按钮.Text = ""
        Me.选择按钮.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("楷体", 22.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(168, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(381, 50)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "批量关键词替换"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "文件目录:"
        '
        '文件目录
        '
        Me.文件目录.Location = New System.Drawing.Point(115, 121)
        Me.文件目录.Name = "文件目录"
        Me.文件目录.Size = New System.Drawing.Size(571, 25)
        Me.文件目录.TabIndex = 3
        '
        '文件列表
        '
        Me.文件列表.AllowDrop = True
        Me.文件列表.FormattingEnabled = True
        Me.文件列表.ItemHeight = 15
        Me.文件列表.Location = New System.Drawing.Point(41, 158)
        Me.文件列表.Name = "文件列表"
        Me.文件列表.Size = New System.Drawing.Size(655, 229)
        Me.文件列表.TabIndex = 4
        '
        '上移
        '
        Me.上移.Location = New System.Drawing.Point(704, 158)
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(39, 48)
        Me.上移.TabIndex = 5
        Me.上移.Text = "上移"
        Me.上移.UseVisualStyleBackColor = True
        '
        '下移
        '
        Me.下移.Location = New System.Drawing.Point(704, 212)
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(39, 50)
        Me.下移.TabIndex = 6
        Me.下移.Text = "下移"
        Me.下移.UseVisualStyleBackColor = True
        '
        '清空
        '
        Me.清空.Location = New System.Drawing.Point(702, 331)
        Me.清空.Name = "清空"
        Me.清空.Size = New System.Drawing.Size(43, 56)
        Me.清空.TabIndex = 7
        Me.清空.Text = "清空"
        Me.清空.UseVisualStyleBackColor = True
        '
        '开始执行
        '
        Me.开始执行.Location = New System.Drawing.Point(636, 404)
        Me.开始执行.Name = "开始执行"
        Me.开始执行.Size = New System.Drawing.Size(111, 54)
        Me.开始执行.TabIndex = 9
        Me.开始执行.Text = "开始执行"
        Me.开始执行.UseVisualStyleBackColor = True
        '
        '文件批量查找定位
        '
        Me.文件批量查找定位.AutoSize = True
        Me.文件批量查找定位.Location = New System.Drawing.Point(439, 423)
        Me.文件批量查找定位.Name = "文件批量查找定位"
        Me.文件批量查找定位.Size = New System.Drawing.Size(149, 19)
        Me.文件批量查找定位.TabIndex = 8
        Me.文件批量查找定位.Text = "文件批量查找定位"
        Me.文件批量查找定位.UseVisualStyleBackColor = True
        '
        '移除
        '
        Me.移除.Location = New System.Drawing.Point(704, 275)
        Me.移除.Name = "移除"
        Me.移除.Size = New System.Drawing.Size(39, 50)
        Me.移除.TabIndex = 6
        Me.移除.Text = "移除"
        Me.移除.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.图片模式)
        Me.GroupBox1.Controls.Add(Me.通配符模式)
        Me.GroupBox1.Controls.Add(Me.快速模式)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 400)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(397, 66)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "选择模式"
        '
        '图片模式
        '
        Me.图片模式.AutoSize = True
        Me.图片模式.Location = New System.Drawing.Point(281, 25)
        Me.图片模式.Name = "图片模式"
        Me.图片模式.Size = New System.Drawing.Size(88, 19)
        Me.图片模式.TabIndex = 0
        Me.图片模式.Text = "图片模式"
        Me.图片模式.UseVisualStyleBackColor = True
        '
        '通配符模式
        '
        Me.通配符模式.AutoSize = True
        Me.通配符模式.Location = New System.Drawing.Point(151, 25)
        Me.通配符模式.Name = "通配符模式"
        Me.通配符模式.Size = New System.Drawing.Size(103, 19)
        Me.通配符模式.TabIndex = 0
        Me.通配符模式.Text = "通配符模式"
        Me.通配符模式.UseVisualStyleBackColor = True
        '
        '快速模式
        '
        Me.快速模式.AutoSize = True
        Me.快速模式.Checked = True
        Me.快速模式.Location = New System.Drawing.Point(21, 25)
        Me.快速模式.Name = "快速模式"
        Me.快速模式.Size = New System.Drawing.Size(88, 19)
        Me.快速模式.TabIndex = 0
        Me.快速模式.TabStop = True
        Me.快速模式.Text = "快速模式"
        Me.快速模式.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "查找替换列表:"
        '
        '查找替换列表文档
        '
        Me.查找替换列表文档.Location = New System.Drawing.Point(115, 85)
        Me.查找替换列表文档.Name = "查找替换列表文档"
        Me.查找替换列表文档.Size = New System.Drawing.Size(571, 25)
        Me.查找替换列表文档.TabIndex = 3
        '
        '替换列表文件
        '
        Me.替换列表文件.Font = New System.Drawing.Font("Wingdings 2", 8.25!)
        Me.替换列表文件.Location = New System.Drawing.Point(704, 85)
        Me.替换列表文件.Name = "替换列表文件"
        Me.替换列表文件.Size = New System.Drawing.Size(34, 29)
        Me.替换列表文件.TabIndex = 0
        Me.替换列表文件.Text = ""
        Me.替换列表文件.UseVisualStyleBackColor = True
        '
        '批量查找替换
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 468)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.开始执行)
        Me.Controls.Add(Me.文件批量查找定位)
        Me.Controls.Add(Me.清空)
        Me.Controls.Add(Me.移除)
        Me.Controls.Add(Me.下移)
        Me.Controls.Add(Me.上移)
        Me.Controls.Add(Me.文件列表)
        Me.Controls.Add(Me.查找替换列表文档)
        Me.Controls.Add(Me.文件目录)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.替换列表文件)
        Me.Controls.Add(Me.选择按钮)
        Me.Name = "批量查找替换"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "批量查找替换"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 选择按钮 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 文件目录 As System.Windows.Forms.TextBox
    Friend WithEvents 文件列表 As System.Windows.Forms.ListBox
    Friend WithEvents 上移 As System.Windows.Forms.Button
    Friend WithEvents 下移 As System.Windows.Forms.Button
    Friend WithEvents 清空 As System.Windows.Forms.Button
    Friend WithEvents 开始执行 As System.Windows.Forms.Button
    Friend WithEvents 文件批量查找定位 As System.Windows.Forms.CheckBox
    Friend WithEvents 移除 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 图片模式 As System.Windows.Forms.RadioButton
    Friend WithEvents 通配符模式 As System.Windows.Forms.RadioButton
    Friend WithEvents 快速模式 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 查找替换列表文档 As System.Windows.Forms.TextBox
    Friend WithEvents 替换列表文件 As System.Windows.Forms.Button
End Class
