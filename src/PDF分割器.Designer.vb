<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PDF分割器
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.分割信息 = New System.Windows.Forms.Label()
        Me.待分割PDF = New System.Windows.Forms.TextBox()
        Me.自由保留Text = New System.Windows.Forms.TextBox()
        Me.分割后PDF保存路径 = New System.Windows.Forms.TextBox()
        Me.自由保留 = New System.Windows.Forms.RadioButton()
        Me.保留页面 = New System.Windows.Forms.RadioButton()
        Me.按页分割 = New System.Windows.Forms.RadioButton()
        Me.删除页面 = New System.Windows.Forms.RadioButton()
        Me.选择文件 = New System.Windows.Forms.Button()
        Me.自由保留menu = New System.Windows.Forms.Button()
        Me.选择文件夹 = New System.Windows.Forms.Button()
        Me.开始分割 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.保留页结束 = New System.Windows.Forms.TextBox()
        Me.保留页开始 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.删除页结束 = New System.Windows.Forms.TextBox()
        Me.删除页开始 = New System.Windows.Forms.TextBox()
        Me.隔几页 = New System.Windows.Forms.TextBox()
        Me.置顶 = New System.Windows.Forms.Button()
        Me.输入范围示例Menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDF总页数 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.输入范围示例Menu.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("黑体", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(224, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PDF分割器"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(390, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "请选择需要分割的PDF（拖拽文件到文本框中或点击选择文件）："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "选择PDF分割规则："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 315)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(234, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "请选择分割后PDF保存路径："
        '
        '分割信息
        '
        Me.分割信息.AutoSize = True
        Me.分割信息.Location = New System.Drawing.Point(59, 382)
        Me.分割信息.Name = "分割信息"
        Me.分割信息.Size = New System.Drawing.Size(97, 15)
        Me.分割信息.TabIndex = 1
        Me.分割信息.Text = "分割信息提示"
        '
        '待分割PDF
        '
        Me.待分割PDF.AllowDrop = True
        Me.待分割PDF.Location = New System.Drawing.Point(62, 89)
        Me.待分割PDF.Name = "待分割PDF"
        Me.待分割PDF.Size = New System.Drawing.Size(466, 25)
        Me.待分割PDF.TabIndex = 2
        '
        '自由保留Text
        '
        Me.自由保留Text.Location = New System.Drawing.Point(164, 167)
        Me.自由保留Text.Name = "自由保留Text"
        Me.自由保留Text.Size = New System.Drawing.Size(427, 25)
        Me.自由保留Text.TabIndex = 2
        '
        '分割后PDF保存路径
        '
        Me.分割后PDF保存路径.Location = New System.Drawing.Point(62, 345)
        Me.分割后PDF保存路径.Name = "分割后PDF保存路径"
        Me.分割后PDF保存路径.Size = New System.Drawing.Size(455, 25)
        Me.分割后PDF保存路径.TabIndex = 2
        '
        '自由保留
        '
        Me.自由保留.AutoSize = True
        Me.自由保留.Location = New System.Drawing.Point(62, 168)
        Me.自由保留.Name = "自由保留"
        Me.自由保留.Size = New System.Drawing.Size(88, 19)
        Me.自由保留.TabIndex = 3
        Me.自由保留.TabStop = True
        Me.自由保留.Text = "自由保留"
        Me.自由保留.UseVisualStyleBackColor = True
        '
        '保留页面
        '
        Me.保留页面.AutoSize = True
        Me.保留页面.Checked = True
        Me.保留页面.Location = New System.Drawing.Point(62, 206)
        Me.保留页面.Name = "保留页面"
        Me.保留页面.Size = New System.Drawing.Size(88, 19)
        Me.保留页面.TabIndex = 4
        Me.保留页面.TabStop = True
        Me.保留页面.Text = "保留页面"
        Me.保留页面.UseVisualStyleBackColor = True
        '
        '按页分割
        '
        Me.按页分割.AutoSize = True
        Me.按页分割.Location = New System.Drawing.Point(62, 267)
        Me.按页分割.Name = "按页分割"
        Me.按页分割.Size = New System.Drawing.Size(88, 19)
        Me.按页分割.TabIndex = 5
        Me.按页分割.TabStop = True
        Me.按页分割.Text = "按页分割"
        Me.按页分割.UseVisualStyleBackColor = True
        '
        '删除页面
        '
        Me.删除页面.AutoSize = True
        Me.删除页面.Location = New System.Drawing.Point(62, 236)
        Me.删除页面.Name = "删除页面"
        Me.删除页面.Size = New System.Drawing.Size(88, 19)
        Me.删除页面.TabIndex = 4
        Me.删除页面.TabStop = True
        Me.删除页面.Text = "删除页面"
        Me.删除页面.UseVisualStyleBackColor = True
        '
        '选择文件
        '
        Me.选择文件.Location = New System.Drawing.Point(537, 86)
        Me.选择文件.Name = "选择文件"
        Me.选择文件.Size = New System.Drawing.Size(75, 30)
        Me.选择文件.TabIndex = 6
        Me.选择文件.Text = "选择文件"
        Me.选择文件.UseVisualStyleBackColor = True
        '
        '自由保留menu
        '
        Me.自由保留menu.Location = New System.Drawing.Point(597, 166)
        Me.自由保留menu.Name = "自由保留menu"
        Me.自由保留menu.Size = New System.Drawing.Size(22, 23)
        Me.自由保留menu.TabIndex = 6
        Me.自由保留menu.Text = "i"
        Me.自由保留menu.UseVisualStyleBackColor = True
        '
        '选择文件夹
        '
        Me.选择文件夹.Location = New System.Drawing.Point(523, 340)
        Me.选择文件夹.Name = "选择文件夹"
        Me.选择文件夹.Size = New System.Drawing.Size(96, 30)
        Me.选择文件夹.TabIndex = 6
        Me.选择文件夹.Text = "选择文件夹"
        Me.选择文件夹.UseVisualStyleBackColor = True
        '
        '开始分割
        '
        Me.开始分割.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.开始分割.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.开始分割.Location = New System.Drawing.Point(566, 216)
        Me.开始分割.Name = "开始分割"
        Me.开始分割.Size = New System.Drawing.Size(41, 110)
        Me.开始分割.TabIndex = 6
        Me.开始分割.Text = "开始分割"
        Me.开始分割.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(164, 206)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(302, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "保留第        [页码]     至第       [页码]       之间页面"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(164, 267)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(190, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "从第一页到第末页，每隔"
        '
        '保留页结束
        '
        Me.保留页结束.Location = New System.Drawing.Point(362, 199)
        Me.保留页结束.Name = "保留页结束"
        Me.保留页结束.Size = New System.Drawing.Size(50, 25)
        Me.保留页结束.TabIndex = 8
        '
        '保留页开始
        '
        Me.保留页开始.Location = New System.Drawing.Point(242, 198)
        Me.保留页开始.Name = "保留页开始"
        Me.保留页开始.Size = New System.Drawing.Size(50, 25)
        Me.保留页开始.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(164, 237)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(302, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "删除第        [页码]     至第       [页码]       之间页面"
        '
        '删除页结束
        '
        Me.删除页结束.Location = New System.Drawing.Point(362, 230)
        Me.删除页结束.Name = "删除页结束"
        Me.删除页结束.Size = New System.Drawing.Size(50, 25)
        Me.删除页结束.TabIndex = 8
        '
        '删除页开始
        '
        Me.删除页开始.Location = New System.Drawing.Point(242, 229)
        Me.删除页开始.Name = "删除页开始"
        Me.删除页开始.Size = New System.Drawing.Size(50, 25)
        Me.删除页开始.TabIndex = 8
        '
        '隔几页
        '
        Me.隔几页.Location = New System.Drawing.Point(206, 261)
        Me.隔几页.Name = "隔几页"
        Me.隔几页.Size = New System.Drawing.Size(34, 25)
        Me.隔几页.TabIndex = 8
        '
        '置顶
        '
        Me.置顶.AutoSize = True
        Me.置顶.Location = New System.Drawing.Point(537, 21)
        Me.置顶.Name = "置顶"
        Me.置顶.Size = New System.Drawing.Size(82, 34)
        Me.置顶.TabIndex = 6
        Me.置顶.Text = "置顶"
        Me.置顶.UseVisualStyleBackColor = True
        '
        '输入范围示例Menu
        '
        Me.输入范围示例Menu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.输入范围示例Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.EndToolStripMenuItem})
        Me.输入范围示例Menu.Name = "输入范围示例Menu"
        Me.输入范围示例Menu.Size = New System.Drawing.Size(129, 52)
        Me.输入范围示例Menu.Text = "输入范围示例"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(128, 24)
        Me.ToolStripMenuItem2.Text = "0"
        '
        'EndToolStripMenuItem
        '
        Me.EndToolStripMenuItem.Name = "EndToolStripMenuItem"
        Me.EndToolStripMenuItem.Size = New System.Drawing.Size(128, 24)
        Me.EndToolStripMenuItem.Text = "End"
        '
        'PDF总页数
        '
        Me.PDF总页数.Location = New System.Drawing.Point(328, 55)
        Me.PDF总页数.Name = "PDF总页数"
        Me.PDF总页数.Size = New System.Drawing.Size(50, 25)
        Me.PDF总页数.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(608, 382)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'PDF分割器
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 404)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.删除页开始)
        Me.Controls.Add(Me.保留页开始)
        Me.Controls.Add(Me.隔几页)
        Me.Controls.Add(Me.删除页结束)
        Me.Controls.Add(Me.PDF总页数)
        Me.Controls.Add(Me.保留页结束)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.自由保留menu)
        Me.Controls.Add(Me.置顶)
        Me.Controls.Add(Me.开始分割)
        Me.Controls.Add(Me.选择文件夹)
        Me.Controls.Add(Me.选择文件)
        Me.Controls.Add(Me.按页分割)
        Me.Controls.Add(Me.删除页面)
        Me.Controls.Add(Me.保留页面)
        Me.Controls.Add(Me.自由保留)
        Me.Controls.Add(Me.分割后PDF保存路径)
        Me.Controls.Add(Me.自由保留Text)
        Me.Controls.Add(Me.待分割PDF)
        Me.Controls.Add(Me.分割信息)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "PDF分割器"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDF分割器"
        Me.输入范围示例Menu.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 分割信息 As System.Windows.Forms.Label
    Friend WithEvents 待分割PDF As System.Windows.Forms.TextBox
    Friend WithEvents 自由保留Text As System.Windows.Forms.TextBox
    Friend WithEvents 分割后PDF保存路径 As System.Windows.Forms.TextBox
    Friend WithEvents 自由保留 As System.Windows.Forms.RadioButton
    Friend WithEvents 保留页面 As System.Windows.Forms.RadioButton
    Friend WithEvents 按页分割 As System.Windows.Forms.RadioButton
    Friend WithEvents 删除页面 As System.Windows.Forms.RadioButton
    Friend WithEvents 选择文件 As System.Windows.Forms.Button
    Friend WithEvents 自由保留menu As System.Windows.Forms.Button
    Friend WithEvents 选择文件夹 As System.Windows.Forms.Button
    Friend WithEvents 开始分割 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 保留页结束 As System.Windows.Forms.TextBox
    Friend WithEvents 保留页开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 删除页结束 As System.Windows.Forms.TextBox
    Friend WithEvents 删除页开始 As System.Windows.Forms.TextBox
    Friend WithEvents 隔几页 As System.Windows.Forms.TextBox
    Friend WithEvents 置顶 As System.Windows.Forms.Button
    Friend WithEvents 输入范围示例Menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDF总页数 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
