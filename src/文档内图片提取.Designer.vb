<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 文档内图片提取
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
        Me.components = New System.ComponentModel.Container()
        Me.开始提取 = New System.Windows.Forms.Button()
        Me.图片保存路径 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.图片保存格式 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.路径选择 = New System.Windows.Forms.Button()
        Me.置顶 = New System.Windows.Forms.Button()
        Me.图片名 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.图片清晰度 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '开始提取
        '
        Me.开始提取.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.开始提取.Location = New System.Drawing.Point(123, 203)
        Me.开始提取.Name = "开始提取"
        Me.开始提取.Size = New System.Drawing.Size(128, 37)
        Me.开始提取.TabIndex = 0
        Me.开始提取.Text = "开始提取"
        Me.开始提取.UseVisualStyleBackColor = True
        '
        '图片保存路径
        '
        Me.图片保存路径.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.图片保存路径.Location = New System.Drawing.Point(123, 116)
        Me.图片保存路径.Name = "图片保存路径"
        Me.图片保存路径.Size = New System.Drawing.Size(290, 25)
        Me.图片保存路径.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "图片保存路径"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(23, 81)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(133, 19)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "保存所有类型图片"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(171, 81)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(118, 19)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "仅保存PDF图片"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        '图片保存格式
        '
        Me.图片保存格式.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.图片保存格式.FormattingEnabled = True
        Me.图片保存格式.Items.AddRange(New Object() {"bmp", "jpg", "jpeg", "png", "emf", "gif"})
        Me.图片保存格式.Location = New System.Drawing.Point(123, 156)
        Me.图片保存格式.Name = "图片保存格式"
        Me.图片保存格式.Size = New System.Drawing.Size(121, 23)
        Me.图片保存格式.TabIndex = 4
        Me.图片保存格式.Text = "bmp"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "图片保存格式"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(49, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(336, 33)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Word 文件内图片提取工具"
        '
        '路径选择
        '
        Me.路径选择.Font = New System.Drawing.Font("宋体", 8.25!)
        Me.路径选择.Location = New System.Drawing.Point(419, 113)
        Me.路径选择.Name = "路径选择"
        Me.路径选择.Size = New System.Drawing.Size(25, 28)
        Me.路径选择.TabIndex = 0
        Me.路径选择.Text = "…"
        Me.路径选择.UseVisualStyleBackColor = True
        '
        '置顶
        '
        Me.置顶.Location = New System.Drawing.Point(394, 17)
        Me.置顶.Name = "置顶"
        Me.置顶.Size = New System.Drawing.Size(49, 47)
        Me.置顶.TabIndex = 5
        Me.置顶.Text = "置顶"
        Me.置顶.UseVisualStyleBackColor = True
        '
        '图片名
        '
        Me.图片名.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.图片名.Location = New System.Drawing.Point(323, 156)
        Me.图片名.Name = "图片名"
        Me.图片名.Size = New System.Drawing.Size(104, 25)
        Me.图片名.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(265, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "图片名"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(295, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "图片清晰度"
        '
        '图片清晰度
        '
        Me.图片清晰度.Location = New System.Drawing.Point(383, 80)
        Me.图片清晰度.Name = "图片清晰度"
        Me.图片清晰度.Size = New System.Drawing.Size(30, 25)
        Me.图片清晰度.TabIndex = 1
        Me.图片清晰度.Text = "80"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(419, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 15)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "%"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = Global.DocTools.Resources.ImageResources.bird1
        Me.PictureBox1.Location = New System.Drawing.Point(404, 213)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 31)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        '文档内图片提取
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 256)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.置顶)
        Me.Controls.Add(Me.图片保存格式)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.图片清晰度)
        Me.Controls.Add(Me.图片名)
        Me.Controls.Add(Me.图片保存路径)
        Me.Controls.Add(Me.路径选择)
        Me.Controls.Add(Me.开始提取)
        Me.Name = "文档内图片提取"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "文档内图片提取"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 开始提取 As System.Windows.Forms.Button
    Friend WithEvents 图片保存路径 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents 图片保存格式 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 路径选择 As System.Windows.Forms.Button
    Friend WithEvents 置顶 As System.Windows.Forms.Button
    Friend WithEvents 图片名 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 图片清晰度 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
