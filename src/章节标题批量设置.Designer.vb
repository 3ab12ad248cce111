Imports Resources2

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 章节标题批量设置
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
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.第一章 = New System.Windows.Forms.CheckBox()
        Me.第一节 = New System.Windows.Forms.CheckBox()
        Me.一 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.确定 = New System.Windows.Forms.Button()
        Me.取消 = New System.Windows.Forms.Button()
        Me.处理自动编号 = New System.Windows.Forms.CheckBox()
        Me.处理域 = New System.Windows.Forms.CheckBox()
        Me.忽略空格 = New System.Windows.Forms.CheckBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.目录级别 = New System.Windows.Forms.TextBox()
        Me.光标位置插入目录 = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.置顶 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(StringTable.GetString(3798), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(61, 22)
        Me.Label1.Name = StringTable.GetString(3388)
        Me.Label1.Size = New System.Drawing.Size(220, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = StringTable.GetString(9396)
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {StringTable.GetString(9416), StringTable.GetString(9428), StringTable.GetString(9440), StringTable.GetString(9452), StringTable.GetString(9464), StringTable.GetString(9476), StringTable.GetString(9488), StringTable.GetString(9500), StringTable.GetString(9512), StringTable.GetString(9524)})
        Me.ComboBox1.Location = New System.Drawing.Point(186, 99)
        Me.ComboBox1.Name = StringTable.GetString(9534)
        Me.ComboBox1.Size = New System.Drawing.Size(121, 23)
        Me.ComboBox1.TabIndex = 1
        Me.ComboBox1.Text = StringTable.GetString(9416)
        '
        '第一章
        '
        Me.第一章.AutoSize = True
        Me.第一章.Checked = True
        Me.第一章.CheckState = System.Windows.Forms.CheckState.Checked
        Me.第一章.Location = New System.Drawing.Point(31, 99)
        Me.第一章.Name = StringTable.GetString(9556)
        Me.第一章.Size = New System.Drawing.Size(82, 19)
        Me.第一章.TabIndex = 2
        Me.第一章.Text = StringTable.GetString(9566)
        Me.第一章.UseVisualStyleBackColor = True
        '
        '第一节
        '
        Me.第一节.AutoSize = True
        Me.第一节.Checked = True
        Me.第一节.CheckState = System.Windows.Forms.CheckState.Checked
        Me.第一节.Location = New System.Drawing.Point(31, 138)
        Me.第一节.Name = StringTable.GetString(9578)
        Me.第一节.Size = New System.Drawing.Size(82, 19)
        Me.第一节.TabIndex = 2
        Me.第一节.Text = StringTable.GetString(9588)
        Me.第一节.UseVisualStyleBackColor = True
        '
        '一
        '
        Me.一.AutoSize = True
        Me.一.Checked = True
        Me.一.CheckState = System.Windows.Forms.CheckState.Checked
        Me.一.Location = New System.Drawing.Point(31, 177)
        Me.一.Name = StringTable.GetString(9600)
        Me.一.Size = New System.Drawing.Size(59, 19)
        Me.一.TabIndex = 2
        Me.一.Text = StringTable.GetString(9606)
        Me.一.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(31, 215)
        Me.CheckBox4.Name = StringTable.GetString(9614)
        Me.CheckBox4.Size = New System.Drawing.Size(74, 19)
        Me.CheckBox4.TabIndex = 2
        Me.CheckBox4.Text = StringTable.GetString(9636)
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(31, 262)
        Me.CheckBox5.Name = StringTable.GetString(9646)
        Me.CheckBox5.Size = New System.Drawing.Size(52, 19)
        Me.CheckBox5.TabIndex = 2
        Me.CheckBox5.Text = StringTable.GetString(9668)
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(31, 304)
        Me.CheckBox6.Name = StringTable.GetString(9676)
        Me.CheckBox6.Size = New System.Drawing.Size(67, 19)
        Me.CheckBox6.TabIndex = 2
        Me.CheckBox6.Text = StringTable.GetString(9698)
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        '确定
        '
        Me.确定.Location = New System.Drawing.Point(31, 371)
        Me.确定.Name = StringTable.GetString(9708)
        Me.确定.Size = New System.Drawing.Size(95, 34)
        Me.确定.TabIndex = 3
        Me.确定.Text = StringTable.GetString(9708)
        Me.确定.UseVisualStyleBackColor = True
        '
        '取消
        '
        Me.取消.Location = New System.Drawing.Point(186, 371)
        Me.取消.Name = StringTable.GetString(9716)
        Me.取消.Size = New System.Drawing.Size(95, 34)
        Me.取消.TabIndex = 3
        Me.取消.Text = StringTable.GetString(9716)
        Me.取消.UseVisualStyleBackColor = True
        '
        '处理自动编号
        '
        Me.处理自动编号.AutoSize = True
        Me.处理自动编号.Checked = True
        Me.处理自动编号.CheckState = System.Windows.Forms.CheckState.Checked
        Me.处理自动编号.Location = New System.Drawing.Point(31, 65)
        Me.处理自动编号.Name = StringTable.GetString(9724)
        Me.处理自动编号.Size = New System.Drawing.Size(119, 19)
        Me.处理自动编号.TabIndex = 2
        Me.处理自动编号.Text = StringTable.GetString(9724)
        Me.处理自动编号.UseVisualStyleBackColor = True
        '
        '处理域
        '
        Me.处理域.AutoSize = True
        Me.处理域.Checked = True
        Me.处理域.CheckState = System.Windows.Forms.CheckState.Checked
        Me.处理域.Location = New System.Drawing.Point(156, 65)
        Me.处理域.Name = StringTable.GetString(9740)
        Me.处理域.Size = New System.Drawing.Size(74, 19)
        Me.处理域.TabIndex = 2
        Me.处理域.Text = StringTable.GetString(9740)
        Me.处理域.UseVisualStyleBackColor = True
        '
        '忽略空格
        '
        Me.忽略空格.AutoSize = True
        Me.忽略空格.Checked = True
        Me.忽略空格.CheckState = System.Windows.Forms.CheckState.Checked
        Me.忽略空格.Location = New System.Drawing.Point(236, 65)
        Me.忽略空格.Name = StringTable.GetString(9750)
        Me.忽略空格.Size = New System.Drawing.Size(89, 19)
        Me.忽略空格.TabIndex = 2
        Me.忽略空格.Text = StringTable.GetString(9750)
        Me.忽略空格.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {StringTable.GetString(9416), StringTable.GetString(9428), StringTable.GetString(9440), StringTable.GetString(9452), StringTable.GetString(9464), StringTable.GetString(9476), StringTable.GetString(9488), StringTable.GetString(9500), StringTable.GetString(9512), StringTable.GetString(9524)})
        Me.ComboBox2.Location = New System.Drawing.Point(186, 136)
        Me.ComboBox2.Name = StringTable.GetString(9762)
        Me.ComboBox2.Size = New System.Drawing.Size(121, 23)
        Me.ComboBox2.TabIndex = 1
        Me.ComboBox2.Text = StringTable.GetString(9428)
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {StringTable.GetString(9416), StringTable.GetString(9428), StringTable.GetString(9440), StringTable.GetString(9452), StringTable.GetString(9464), StringTable.GetString(9476), StringTable.GetString(9488), StringTable.GetString(9500), StringTable.GetString(9512), StringTable.GetString(9524)})
        Me.ComboBox3.Location = New System.Drawing.Point(186, 177)
        Me.ComboBox3.Name = StringTable.GetString(9784)
        Me.ComboBox3.Size = New System.Drawing.Size(121, 23)
        Me.ComboBox3.TabIndex = 1
        Me.ComboBox3.Text = StringTable.GetString(9440)
        '
        'ComboBox4
        '
        Me.ComboBox4.Enabled = False
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {StringTable.GetString(9416), StringTable.GetString(9428), StringTable.GetString(9440), StringTable.GetString(9452), StringTable.GetString(9464), StringTable.GetString(9476), StringTable.GetString(9488), StringTable.GetString(9500), StringTable.GetString(9512), StringTable.GetString(9524)})
        Me.ComboBox4.Location = New System.Drawing.Point(186, 215)
        Me.ComboBox4.Name = StringTable.GetString(9806)
        Me.ComboBox4.Size = New System.Drawing.Size(121, 23)
        Me.ComboBox4.TabIndex = 1
        '
        'ComboBox5
        '
        Me.ComboBox5.Enabled = False
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {StringTable.GetString(9416), StringTable.GetString(9428), StringTable.GetString(9440), StringTable.GetString(9452), StringTable.GetString(9464), StringTable.GetString(9476), StringTable.GetString(9488), StringTable.GetString(9500), StringTable.GetString(9512), StringTable.GetString(9524)})
        Me.ComboBox5.Location = New System.Drawing.Point(186, 262)
        Me.ComboBox5.Name = StringTable.GetString(9828)
        Me.ComboBox5.Size = New System.Drawing.Size(121, 23)
        Me.ComboBox5.TabIndex = 1
        '
        'ComboBox6
        '
        Me.ComboBox6.Enabled = False
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {StringTable.GetString(9416), StringTable.GetString(9428), StringTable.GetString(9440), StringTable.GetString(9452), StringTable.GetString(9464), StringTable.GetString(9476), StringTable.GetString(9488), StringTable.GetString(9500), StringTable.GetString(9512), StringTable.GetString(9524)})
        Me.ComboBox6.Location = New System.Drawing.Point(186, 304)
        Me.ComboBox6.Name = StringTable.GetString(9850)
        Me.ComboBox6.Size = New System.Drawing.Size(121, 23)
        Me.ComboBox6.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(303, 332)
        Me.Button2.Name = StringTable.GetString(9872)
        Me.Button2.Size = New System.Drawing.Size(27, 30)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = StringTable.GetString(9890)
        Me.ToolTip1.SetToolTip(Me.Button2, StringTable.GetString(9896))
        Me.Button2.UseVisualStyleBackColor = True
        '
        '目录级别
        '
        Me.目录级别.Location = New System.Drawing.Point(222, 334)
        Me.目录级别.Name = StringTable.GetString(9936)
        Me.目录级别.Size = New System.Drawing.Size(80, 25)
        Me.目录级别.TabIndex = 5
        Me.目录级别.Text = StringTable.GetString(9948)
        '
        '光标位置插入目录
        '
        Me.光标位置插入目录.AutoSize = True
        Me.光标位置插入目录.Location = New System.Drawing.Point(7, 336)
        Me.光标位置插入目录.Name = StringTable.GetString(9958)
        Me.光标位置插入目录.Size = New System.Drawing.Size(209, 19)
        Me.光标位置插入目录.TabIndex = 6
        Me.光标位置插入目录.Text = StringTable.GetString(9978)
        Me.光标位置插入目录.UseVisualStyleBackColor = True
        '
        '置顶
        '
        Me.置顶.Location = New System.Drawing.Point(287, 12)
        Me.置顶.Name = StringTable.GetString(4428)
        Me.置顶.Size = New System.Drawing.Size(43, 42)
        Me.置顶.TabIndex = 7
        Me.置顶.Text = StringTable.GetString(4428)
        Me.置顶.UseVisualStyleBackColor = True
        '
        '章节标题批量设置
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 408)
        Me.Controls.Add(Me.置顶)
        Me.Controls.Add(Me.光标位置插入目录)
        Me.Controls.Add(Me.目录级别)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.取消)
        Me.Controls.Add(Me.确定)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.一)
        Me.Controls.Add(Me.第一节)
        Me.Controls.Add(Me.忽略空格)
        Me.Controls.Add(Me.处理域)
        Me.Controls.Add(Me.处理自动编号)
        Me.Controls.Add(Me.第一章)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = StringTable.GetString(10006)
        Me.Text = StringTable.GetString(10026)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents 第一章 As System.Windows.Forms.CheckBox
    Friend WithEvents 第一节 As System.Windows.Forms.CheckBox
    Friend WithEvents 一 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents 确定 As System.Windows.Forms.Button
    Friend WithEvents 取消 As System.Windows.Forms.Button
    Friend WithEvents 处理自动编号 As System.Windows.Forms.CheckBox
    Friend WithEvents 处理域 As System.Windows.Forms.CheckBox
    Friend WithEvents 忽略空格 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents 目录级别 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 光标位置插入目录 As System.Windows.Forms.CheckBox
    Friend WithEvents 置顶 As System.Windows.Forms.Button
End Class
