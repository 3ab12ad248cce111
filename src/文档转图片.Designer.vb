<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 文档转图片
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
        Me.文档输出路径 = New System.Windows.Forms.TextBox()
        Me.文档输入 = New System.Windows.Forms.TextBox()
        Me.文档选择 = New System.Windows.Forms.Button()
        Me.开始转换 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.处理当前文档 = New System.Windows.Forms.CheckBox()
        Me.页码范围 = New System.Windows.Forms.CheckBox()
        Me.起止页码 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.图片名 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.图格式 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.清晰度 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.数字补位 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        '文档输出路径
        '
        Me.文档输出路径.Location = New System.Drawing.Point(72, 100)
        Me.文档输出路径.Margin = New System.Windows.Forms.Padding(4)
        Me.文档输出路径.Name = "文档输出路径"
        Me.文档输出路径.Size = New System.Drawing.Size(298, 25)
        Me.文档输出路径.TabIndex = 4
        '
        '文档输入
        '
        Me.文档输入.AllowDrop = True
        Me.文档输入.Location = New System.Drawing.Point(72, 56)
        Me.文档输入.Margin = New System.Windows.Forms.Padding(4)
        Me.文档输入.Name = "文档输入"
        Me.文档输入.Size = New System.Drawing.Size(298, 25)
        Me.文档输入.TabIndex = 3
        '
        '文档选择
        '
        Me.文档选择.Location = New System.Drawing.Point(396, 50)
        Me.文档选择.Margin = New System.Windows.Forms.Padding(4)
        Me.文档选择.Name = "文档选择"
        Me.文档选择.Size = New System.Drawing.Size(88, 35)
        Me.文档选择.TabIndex = 2
        Me.文档选择.Text = "选择(&S)"
        Me.文档选择.UseVisualStyleBackColor = True
        '
        '开始转换
        '
        Me.开始转换.Location = New System.Drawing.Point(396, 93)
        Me.开始转换.Margin = New System.Windows.Forms.Padding(4)
        Me.开始转换.Name = "开始转换"
        Me.开始转换.Size = New System.Drawing.Size(88, 35)
        Me.开始转换.TabIndex = 2
        Me.开始转换.Text = "转换(&A)"
        Me.开始转换.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "输入"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "输出"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(131, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(185, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "文档转换图片工具"
        '
        '处理当前文档
        '
        Me.处理当前文档.AutoSize = True
        Me.处理当前文档.Location = New System.Drawing.Point(390, 19)
        Me.处理当前文档.Name = "处理当前文档"
        Me.处理当前文档.Size = New System.Drawing.Size(119, 19)
        Me.处理当前文档.TabIndex = 7
        Me.处理当前文档.Text = "处理当前文档"
        Me.处理当前文档.UseVisualStyleBackColor = True
        '
        '页码范围
        '
        Me.页码范围.AutoSize = True
        Me.页码范围.Location = New System.Drawing.Point(9, 141)
        Me.页码范围.Name = "页码范围"
        Me.页码范围.Size = New System.Drawing.Size(89, 19)
        Me.页码范围.TabIndex = 7
        Me.页码范围.Text = "页码范围"
        Me.页码范围.UseVisualStyleBackColor = True
        '
        '起止页码
        '
        Me.起止页码.Enabled = False
        Me.起止页码.Location = New System.Drawing.Point(105, 139)
        Me.起止页码.Margin = New System.Windows.Forms.Padding(4)
        Me.起止页码.Name = "起止页码"
        Me.起止页码.Size = New System.Drawing.Size(234, 25)
        Me.起止页码.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 178)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "图片名"
        '
        '图片名
        '
        Me.图片名.Location = New System.Drawing.Point(72, 175)
        Me.图片名.Margin = New System.Windows.Forms.Padding(4)
        Me.图片名.Name = "图片名"
        Me.图片名.Size = New System.Drawing.Size(105, 25)
        Me.图片名.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(351, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "图片格式"
        '
        '图格式
        '
        Me.图格式.FormattingEnabled = True
        Me.图格式.Items.AddRange(New Object() {"JPEG", "PNG", "GIF", "TIFF", "BMP", "ENF", "EXIF"})
        Me.图格式.Location = New System.Drawing.Point(425, 139)
        Me.图格式.Name = "图格式"
        Me.图格式.Size = New System.Drawing.Size(59, 23)
        Me.图格式.TabIndex = 8
        Me.图格式.Text = "PNG"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(351, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "清晰度"
        '
        '清晰度
        '
        Me.清晰度.FormattingEnabled = True
        Me.清晰度.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.清晰度.Location = New System.Drawing.Point(425, 175)
        Me.清晰度.Name = "清晰度"
        Me.清晰度.Size = New System.Drawing.Size(59, 23)
        Me.清晰度.TabIndex = 8
        Me.清晰度.Text = "5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(184, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 15)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "数字补位"
        '
        '数字补位
        '
        Me.数字补位.Location = New System.Drawing.Point(254, 178)
        Me.数字补位.Name = "数字补位"
        Me.数字补位.Size = New System.Drawing.Size(62, 25)
        Me.数字补位.TabIndex = 9
        Me.数字补位.Text = "3"
        '
        '文档转图片
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 219)
        Me.Controls.Add(Me.数字补位)
        Me.Controls.Add(Me.清晰度)
        Me.Controls.Add(Me.图格式)
        Me.Controls.Add(Me.页码范围)
        Me.Controls.Add(Me.处理当前文档)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.图片名)
        Me.Controls.Add(Me.起止页码)
        Me.Controls.Add(Me.文档输出路径)
        Me.Controls.Add(Me.文档输入)
        Me.Controls.Add(Me.开始转换)
        Me.Controls.Add(Me.文档选择)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "文档转图片"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "文档转图片"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents 文档输出路径 As System.Windows.Forms.TextBox
    Private WithEvents 文档输入 As System.Windows.Forms.TextBox
    Private WithEvents 文档选择 As System.Windows.Forms.Button
    Private WithEvents 开始转换 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 处理当前文档 As System.Windows.Forms.CheckBox
    Friend WithEvents 页码范围 As System.Windows.Forms.CheckBox
    Private WithEvents 起止页码 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents 图片名 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 图格式 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 清晰度 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 数字补位 As System.Windows.Forms.TextBox
End Class
