<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class strongFind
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.加强版 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.忽略大小写 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.单行模式 = New System.Windows.Forms.RadioButton()
        Me.多行模式 = New System.Windows.Forms.RadioButton()
        Me.ExplicitCapture = New System.Windows.Forms.CheckBox()
        Me.忽略表达式中空白字符 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.换行符模式 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ID = New System.Windows.Forms.ColumnHeader()
        Me.匹配值 = New System.Windows.Forms.ColumnHeader()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.vbs查找下一个 = New System.Windows.Forms.Button()
        Me.net查找下一个 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(125, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "正则表达式"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "搜索:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.加强版)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.vbs查找下一个)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 60)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(405, 119)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "VBS正则"
        '
        '加强版
        '
        Me.加强版.AutoSize = True
        Me.加强版.Location = New System.Drawing.Point(323, 90)
        Me.加强版.Name = "加强版"
        Me.加强版.Size = New System.Drawing.Size(74, 19)
        Me.加强版.TabIndex = 5
        Me.加强版.Text = "加强版"
        Me.加强版.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(203, 89)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(109, 28)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "替换全部"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(111, 89)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 31)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "查找全部"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(67, 56)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(311, 25)
        Me.TextBox2.TabIndex = 2
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(67, 20)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(311, 25)
        Me.TextBox1.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "替换为:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.net查找下一个)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 185)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(405, 126)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ".net正则"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(229, 91)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(109, 30)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "替换全部"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(111, 92)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(86, 32)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "查找全部"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(75, 22)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(311, 25)
        Me.TextBox3.TabIndex = 5
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(75, 60)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(311, 25)
        Me.TextBox4.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "替换为:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "搜索:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = Global.DocTools.Resources.ImageResources.Search_64px
        Me.PictureBox1.InitialImage = Global.DocTools.Resources.ImageResources.tihuan
        Me.PictureBox1.Location = New System.Drawing.Point(347, 12)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(43, 45)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "文档中插入正则表达式")
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "示例:清理章节名前回车多余回车"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 370)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 15)
        Me.Label6.TabIndex = 5
        '
        '忽略大小写
        '
        Me.忽略大小写.AutoSize = True
        Me.忽略大小写.Checked = True
        Me.忽略大小写.CheckState = System.Windows.Forms.CheckState.Checked
        Me.忽略大小写.Location = New System.Drawing.Point(123, 315)
        Me.忽略大小写.Margin = New System.Windows.Forms.Padding(4)
        Me.忽略大小写.Name = "忽略大小写"
        Me.忽略大小写.Size = New System.Drawing.Size(104, 19)
        Me.忽略大小写.TabIndex = 6
        Me.忽略大小写.Text = "忽略大小写"
        Me.忽略大小写.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.单行模式)
        Me.GroupBox3.Controls.Add(Me.多行模式)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 308)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(107, 59)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        '单行模式
        '
        Me.单行模式.AutoSize = True
        Me.单行模式.Location = New System.Drawing.Point(8, 34)
        Me.单行模式.Margin = New System.Windows.Forms.Padding(4)
        Me.单行模式.Name = "单行模式"
        Me.单行模式.Size = New System.Drawing.Size(88, 19)
        Me.单行模式.TabIndex = 0
        Me.单行模式.Text = "单行模式"
        Me.单行模式.UseVisualStyleBackColor = True
        '
        '多行模式
        '
        Me.多行模式.AutoSize = True
        Me.多行模式.Checked = True
        Me.多行模式.Location = New System.Drawing.Point(8, 10)
        Me.多行模式.Margin = New System.Windows.Forms.Padding(4)
        Me.多行模式.Name = "多行模式"
        Me.多行模式.Size = New System.Drawing.Size(88, 19)
        Me.多行模式.TabIndex = 0
        Me.多行模式.TabStop = True
        Me.多行模式.Text = "多行模式"
        Me.多行模式.UseVisualStyleBackColor = True
        '
        'ExplicitCapture
        '
        Me.ExplicitCapture.AutoSize = True
        Me.ExplicitCapture.Location = New System.Drawing.Point(252, 318)
        Me.ExplicitCapture.Margin = New System.Windows.Forms.Padding(4)
        Me.ExplicitCapture.Name = "ExplicitCapture"
        Me.ExplicitCapture.Size = New System.Drawing.Size(149, 19)
        Me.ExplicitCapture.TabIndex = 6
        Me.ExplicitCapture.Text = "ExplicitCapture"
        Me.ExplicitCapture.UseVisualStyleBackColor = True
        '
        '忽略表达式中空白字符
        '
        Me.忽略表达式中空白字符.AutoSize = True
        Me.忽略表达式中空白字符.Location = New System.Drawing.Point(123, 342)
        Me.忽略表达式中空白字符.Margin = New System.Windows.Forms.Padding(4)
        Me.忽略表达式中空白字符.Name = "忽略表达式中空白字符"
        Me.忽略表达式中空白字符.Size = New System.Drawing.Size(221, 19)
        Me.忽略表达式中空白字符.TabIndex = 6
        Me.忽略表达式中空白字符.Text = "忽略正则表达式中未转义的空白符"
        Me.忽略表达式中空白字符.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Location = New System.Drawing.Point(409, 376)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = ">>"
        '
        '换行符模式
        '
        Me.换行符模式.AutoSize = True
        Me.换行符模式.Location = New System.Drawing.Point(341, 342)
        Me.换行符模式.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.换行符模式.Name = "换行符模式"
        Me.换行符模式.Size = New System.Drawing.Size(75, 19)
        Me.换行符模式.TabIndex = 9
        Me.换行符模式.Text = "换行符连接"
        Me.换行符模式.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(537, 24)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 27)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "正则实时匹配"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(429, 60)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TreeView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(329, 324)
        Me.SplitContainer1.SplitterDistance = 137
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 12
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.匹配值})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(329, 137)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = "序号"
        '
        '匹配值
        '
        Me.匹配值.Text = "匹配值"
        Me.匹配值.Width = 266
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(329, 182)
        Me.TreeView1.TabIndex = 0
        '
        'vbs查找下一个
        '
        Me.vbs查找下一个.Location = New System.Drawing.Point(33, 89)
        Me.vbs查找下一个.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.vbs查找下一个.Name = "vbs查找下一个"
        Me.vbs查找下一个.Size = New System.Drawing.Size(70, 31)
        Me.vbs查找下一个.TabIndex = 3
        Me.vbs查找下一个.Text = "查找下一个"
        Me.vbs查找下一个.UseVisualStyleBackColor = True
        '
        'net查找下一个
        '
        Me.net查找下一个.Location = New System.Drawing.Point(33, 95)
        Me.net查找下一个.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.net查找下一个.Name = "net查找下一个"
        Me.net查找下一个.Size = New System.Drawing.Size(70, 31)
        Me.net查找下一个.TabIndex = 3
        Me.net查找下一个.Text = "查找下一个"
        Me.net查找下一个.UseVisualStyleBackColor = True
        '
        'strongFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 392)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.换行符模式)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.忽略表达式中空白字符)
        Me.Controls.Add(Me.ExplicitCapture)
        Me.Controls.Add(Me.忽略大小写)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "strongFind"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "正则表达式"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 忽略大小写 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents 单行模式 As System.Windows.Forms.RadioButton
    Friend WithEvents 多行模式 As System.Windows.Forms.RadioButton
    Friend WithEvents ExplicitCapture As System.Windows.Forms.CheckBox
    Friend WithEvents 忽略表达式中空白字符 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 换行符模式 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents 匹配值 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 加强版 As System.Windows.Forms.CheckBox
    Friend WithEvents vbs查找下一个 As System.Windows.Forms.Button
    Friend WithEvents net查找下一个 As System.Windows.Forms.Button
End Class
