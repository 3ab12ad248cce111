<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PDF加页码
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
        Me.PDF选择文本框 = New System.Windows.Forms.TextBox()
        Me.输入PDF = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PDF保存文本框 = New System.Windows.Forms.TextBox()
        Me.输出PDF = New System.Windows.Forms.Button()
        Me.页码格式 = New System.Windows.Forms.Label()
        Me.开始处理 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.从第几页开始 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.字体大小框 = New System.Windows.Forms.TextBox()
        Me.字体名称 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.color = New System.Windows.Forms.Label()
        Me.字体样式 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.页码位置 = New System.Windows.Forms.ComboBox()
        Me.左中右偏移 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.底端偏移 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.页码格式框1 = New System.Windows.Forms.ComboBox()
        Me.页码格式框2 = New System.Windows.Forms.ComboBox()
        Me.置顶 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(156, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PDF加页码"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "选择PDF"
        '
        'PDF选择文本框
        '
        Me.PDF选择文本框.Location = New System.Drawing.Point(95, 53)
        Me.PDF选择文本框.Name = "PDF选择文本框"
        Me.PDF选择文本框.Size = New System.Drawing.Size(269, 25)
        Me.PDF选择文本框.TabIndex = 2
        '
        '输入PDF
        '
        Me.输入PDF.Location = New System.Drawing.Point(382, 50)
        Me.输入PDF.Name = "输入PDF"
        Me.输入PDF.Size = New System.Drawing.Size(75, 27)
        Me.输入PDF.TabIndex = 3
        Me.输入PDF.Text = "选择"
        Me.输入PDF.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "PDF保存"
        '
        'PDF保存文本框
        '
        Me.PDF保存文本框.Location = New System.Drawing.Point(95, 84)
        Me.PDF保存文本框.Name = "PDF保存文本框"
        Me.PDF保存文本框.Size = New System.Drawing.Size(269, 25)
        Me.PDF保存文本框.TabIndex = 2
        '
        '输出PDF
        '
        Me.输出PDF.Location = New System.Drawing.Point(381, 83)
        Me.输出PDF.Name = "输出PDF"
        Me.输出PDF.Size = New System.Drawing.Size(75, 27)
        Me.输出PDF.TabIndex = 3
        Me.输出PDF.Text = "选择"
        Me.输出PDF.UseVisualStyleBackColor = True
        '
        '页码格式
        '
        Me.页码格式.AutoSize = True
        Me.页码格式.Location = New System.Drawing.Point(19, 125)
        Me.页码格式.Name = "页码格式"
        Me.页码格式.Size = New System.Drawing.Size(67, 15)
        Me.页码格式.TabIndex = 1
        Me.页码格式.Text = "页码格式"
        '
        '开始处理
        '
        Me.开始处理.Location = New System.Drawing.Point(330, 234)
        Me.开始处理.Name = "开始处理"
        Me.开始处理.Size = New System.Drawing.Size(119, 41)
        Me.开始处理.TabIndex = 3
        Me.开始处理.Text = "开始处理"
        Me.开始处理.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(334, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "从第"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(407, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "页开始"
        '
        '从第几页开始
        '
        Me.从第几页开始.Location = New System.Drawing.Point(372, 152)
        Me.从第几页开始.Name = "从第几页开始"
        Me.从第几页开始.Size = New System.Drawing.Size(32, 25)
        Me.从第几页开始.TabIndex = 2
        Me.从第几页开始.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(149, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "字体名称"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(233, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 15)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "字体大小"
        '
        '字体大小框
        '
        Me.字体大小框.Location = New System.Drawing.Point(306, 115)
        Me.字体大小框.Name = "字体大小框"
        Me.字体大小框.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.字体大小框.Size = New System.Drawing.Size(42, 25)
        Me.字体大小框.TabIndex = 2
        Me.字体大小框.Text = "14"
        '
        '字体名称
        '
        Me.字体名称.FormattingEnabled = True
        Me.字体名称.Location = New System.Drawing.Point(92, 152)
        Me.字体名称.Name = "字体名称"
        Me.字体名称.Size = New System.Drawing.Size(236, 23)
        Me.字体名称.TabIndex = 4
        Me.字体名称.Text = "Times New Roman"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(354, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 15)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "样式"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 231)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 15)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "字体颜色"
        '
        'color
        '
        Me.color.Location = New System.Drawing.Point(97, 231)
        Me.color.Name = "color"
        Me.color.Size = New System.Drawing.Size(165, 26)
        Me.color.TabIndex = 1
        '
        '字体样式
        '
        Me.字体样式.FormattingEnabled = True
        Me.字体样式.Items.AddRange(New Object() {"正常", "加粗", "斜体"})
        Me.字体样式.Location = New System.Drawing.Point(397, 115)
        Me.字体样式.Name = "字体样式"
        Me.字体样式.Size = New System.Drawing.Size(60, 23)
        Me.字体样式.TabIndex = 4
        Me.字体样式.Text = "正常"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 200)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 15)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "页码位置"
        '
        '页码位置
        '
        Me.页码位置.FormattingEnabled = True
        Me.页码位置.Items.AddRange(New Object() {"中", "左", "右"})
        Me.页码位置.Location = New System.Drawing.Point(100, 197)
        Me.页码位置.Name = "页码位置"
        Me.页码位置.Size = New System.Drawing.Size(46, 23)
        Me.页码位置.TabIndex = 4
        Me.页码位置.Text = "中"
        '
        '左中右偏移
        '
        Me.左中右偏移.Location = New System.Drawing.Point(172, 195)
        Me.左中右偏移.Name = "左中右偏移"
        Me.左中右偏移.Size = New System.Drawing.Size(42, 25)
        Me.左中右偏移.TabIndex = 2
        Me.左中右偏移.Text = "0"
        Me.ToolTip1.SetToolTip(Me.左中右偏移, "+数字向右，负数向左")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(149, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 15)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "+"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(242, 200)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 15)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "底端位置"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(317, 200)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 15)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "+"
        '
        '底端偏移
        '
        Me.底端偏移.Location = New System.Drawing.Point(340, 195)
        Me.底端偏移.Name = "底端偏移"
        Me.底端偏移.Size = New System.Drawing.Size(42, 25)
        Me.底端偏移.TabIndex = 2
        Me.底端偏移.Text = "50"
        Me.ToolTip1.SetToolTip(Me.底端偏移, "加正值向上，减去值向下")
        '
        '页码格式框1
        '
        Me.页码格式框1.FormattingEnabled = True
        Me.页码格式框1.Items.AddRange(New Object() {"第", "-", "—"})
        Me.页码格式框1.Location = New System.Drawing.Point(100, 118)
        Me.页码格式框1.Name = "页码格式框1"
        Me.页码格式框1.Size = New System.Drawing.Size(46, 23)
        Me.页码格式框1.TabIndex = 4
        '
        '页码格式框2
        '
        Me.页码格式框2.FormattingEnabled = True
        Me.页码格式框2.Items.AddRange(New Object() {"页", "-", "—"})
        Me.页码格式框2.Location = New System.Drawing.Point(168, 117)
        Me.页码格式框2.Name = "页码格式框2"
        Me.页码格式框2.Size = New System.Drawing.Size(46, 23)
        Me.页码格式框2.TabIndex = 4
        '
        '置顶
        '
        Me.置顶.AutoSize = True
        Me.置顶.Location = New System.Drawing.Point(405, 6)
        Me.置顶.Name = "置顶"
        Me.置顶.Size = New System.Drawing.Size(68, 28)
        Me.置顶.TabIndex = 7
        Me.置顶.Text = "置顶"
        Me.置顶.UseVisualStyleBackColor = True
        '
        'PDF加页码
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 288)
        Me.Controls.Add(Me.置顶)
        Me.Controls.Add(Me.页码格式框2)
        Me.Controls.Add(Me.页码格式框1)
        Me.Controls.Add(Me.页码位置)
        Me.Controls.Add(Me.字体样式)
        Me.Controls.Add(Me.字体名称)
        Me.Controls.Add(Me.开始处理)
        Me.Controls.Add(Me.输出PDF)
        Me.Controls.Add(Me.输入PDF)
        Me.Controls.Add(Me.从第几页开始)
        Me.Controls.Add(Me.底端偏移)
        Me.Controls.Add(Me.左中右偏移)
        Me.Controls.Add(Me.字体大小框)
        Me.Controls.Add(Me.PDF保存文本框)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.color)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.页码格式)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PDF选择文本框)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "PDF加页码"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "pdf加页码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PDF选择文本框 As System.Windows.Forms.TextBox
    Friend WithEvents 输入PDF As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PDF保存文本框 As System.Windows.Forms.TextBox
    Friend WithEvents 输出PDF As System.Windows.Forms.Button
    Friend WithEvents 页码格式 As System.Windows.Forms.Label
    Friend WithEvents 开始处理 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 从第几页开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 字体大小框 As System.Windows.Forms.TextBox
    Friend WithEvents 字体名称 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents color As System.Windows.Forms.Label
    Friend WithEvents 字体样式 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 页码位置 As System.Windows.Forms.ComboBox
    Friend WithEvents 左中右偏移 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents 底端偏移 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 页码格式框1 As System.Windows.Forms.ComboBox
    Friend WithEvents 页码格式框2 As System.Windows.Forms.ComboBox
    Friend WithEvents 置顶 As System.Windows.Forms.Button
End Class
