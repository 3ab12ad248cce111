<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PDF合并工具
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PDF合并工具))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.添加PDF = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.删除PDF = New System.Windows.Forms.ToolStripButton()
        Me.清空 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.上移 = New System.Windows.Forms.ToolStripButton()
        Me.下移 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.合并 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PDF加密 = New System.Windows.Forms.ToolStripButton()
        Me.智能加页 = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.PDF文件路径 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.页数 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.份数 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.页码范围 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.旋转 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.偏移 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.文件大小 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.置顶 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.打开密码 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.编辑密码 = New System.Windows.Forms.TextBox()
        Me.禁止打印 = New System.Windows.Forms.CheckBox()
        Me.禁止编辑 = New System.Windows.Forms.CheckBox()
        Me.禁止复制 = New System.Windows.Forms.CheckBox()
        Me.禁止修改注释 = New System.Windows.Forms.CheckBox()
        Me.禁止表格填写 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.页面设置方案2 = New System.Windows.Forms.CheckBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.移动到顶部 = New System.Windows.Forms.ToolStripButton()
        Me.移动到底部 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加PDF, Me.ToolStripSeparator3, Me.删除PDF, Me.清空, Me.ToolStripSeparator2, Me.上移, Me.下移, Me.ToolStripSeparator5, Me.移动到顶部, Me.移动到底部, Me.ToolStripSeparator1, Me.合并, Me.ToolStripSeparator4, Me.PDF加密})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1062, 27)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        '添加PDF
        '
        Me.添加PDF.Image = CType(resources.GetObject("添加PDF.Image"), System.Drawing.Image)
        Me.添加PDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.添加PDF.Name = "添加PDF"
        Me.添加PDF.Size = New System.Drawing.Size(150, 24)
        Me.添加PDF.Text = "添加文档(PDF、docx)"
        Me.添加PDF.ToolTipText = "添加文档：可批量选择添加多个文件"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        '删除PDF
        '
        Me.删除PDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.删除PDF.Image = CType(resources.GetObject("删除PDF.Image"), System.Drawing.Image)
        Me.删除PDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.删除PDF.Name = "删除PDF"
        Me.删除PDF.Size = New System.Drawing.Size(43, 24)
        Me.删除PDF.Text = "删除"
        '
        '清空
        '
        Me.清空.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.清空.Image = CType(resources.GetObject("清空.Image"), System.Drawing.Image)
        Me.清空.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.清空.Name = "清空"
        Me.清空.Size = New System.Drawing.Size(43, 24)
        Me.清空.Text = "清空"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        '上移
        '
        Me.上移.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.上移.Image = CType(resources.GetObject("上移.Image"), System.Drawing.Image)
        Me.上移.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(43, 24)
        Me.上移.Text = "上移"
        '
        '下移
        '
        Me.下移.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.下移.Image = CType(resources.GetObject("下移.Image"), System.Drawing.Image)
        Me.下移.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(43, 24)
        Me.下移.Text = "下移"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        '合并
        '
        Me.合并.Image = Global.DocTools.Resources.ImageResources.合并
        Me.合并.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.合并.Name = "合并"
        Me.合并.Size = New System.Drawing.Size(63, 24)
        Me.合并.Text = "合并"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'PDF加密
        '
        Me.PDF加密.Image = Global.DocTools.Resources.ImageResources.PDF加密
        Me.PDF加密.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PDF加密.Name = "PDF加密"
        Me.PDF加密.Size = New System.Drawing.Size(91, 24)
        Me.PDF加密.Text = "PDF加密"
        Me.PDF加密.ToolTipText = "对单个或多个文件合并后的文件加密"
        '
        '智能加页
        '
        Me.智能加页.AutoSize = True
        Me.智能加页.Checked = True
        Me.智能加页.CheckState = System.Windows.Forms.CheckState.Checked
        Me.智能加页.Location = New System.Drawing.Point(622, 4)
        Me.智能加页.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.智能加页.Name = "智能加页"
        Me.智能加页.Size = New System.Drawing.Size(89, 19)
        Me.智能加页.TabIndex = 2
        Me.智能加页.Text = "智能加页"
        Me.智能加页.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PDF文件路径, Me.页数, Me.份数, Me.页码范围, Me.旋转, Me.偏移, Me.文件大小})
        Me.DataGridView1.Location = New System.Drawing.Point(0, 29)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.RowTemplate.Height = 27
        Me.DataGridView1.Size = New System.Drawing.Size(1064, 392)
        Me.DataGridView1.TabIndex = 3
        '
        'PDF文件路径
        '
        Me.PDF文件路径.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PDF文件路径.FillWeight = 35.63471!
        Me.PDF文件路径.HeaderText = "PDF文件路径"
        Me.PDF文件路径.MinimumWidth = 6
        Me.PDF文件路径.Name = "PDF文件路径"
        '
        '页数
        '
        Me.页数.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.页数.FillWeight = 7.0!
        Me.页数.HeaderText = "页数"
        Me.页数.MinimumWidth = 6
        Me.页数.Name = "页数"
        Me.页数.ReadOnly = True
        Me.页数.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.页数.ToolTipText = "PDF文件总页数"
        Me.页数.Width = 60
        '
        '份数
        '
        Me.份数.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.份数.FillWeight = 49.13386!
        Me.份数.HeaderText = "份数"
        Me.份数.MinimumWidth = 6
        Me.份数.Name = "份数"
        Me.份数.ToolTipText = "默认为1份，可小于100的自然数"
        Me.份数.Width = 60
        '
        '页码范围
        '
        Me.页码范围.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.页码范围.FillWeight = 6.787564!
        Me.页码范围.HeaderText = "页码范围"
        Me.页码范围.MinimumWidth = 10
        Me.页码范围.Name = "页码范围"
        Me.页码范围.ToolTipText = "默认为空时使用全部页，单个数字表示范围开始和结束，中间用英文冒号隔开。多个范围" & _
    "用英文逗号隔开。如：1-6,8-9,11,13:15。"
        '
        '旋转
        '
        Me.旋转.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.旋转.FillWeight = 4.525043!
        Me.旋转.HeaderText = "旋转"
        Me.旋转.MinimumWidth = 6
        Me.旋转.Name = "旋转"
        Me.旋转.ToolTipText = "默认为0°"
        '
        '偏移
        '
        Me.偏移.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.偏移.FillWeight = 7.0!
        Me.偏移.HeaderText = "偏移"
        Me.偏移.MinimumWidth = 6
        Me.偏移.Name = "偏移"
        Me.偏移.ToolTipText = "默认为不偏移"
        '
        '文件大小
        '
        Me.文件大小.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.文件大小.FillWeight = 3.959412!
        Me.文件大小.HeaderText = "大小"
        Me.文件大小.MinimumWidth = 6
        Me.文件大小.Name = "文件大小"
        Me.文件大小.ReadOnly = True
        Me.文件大小.ToolTipText = "文件大小"
        Me.文件大小.Width = 64
        '
        '置顶
        '
        Me.置顶.AutoSize = True
        Me.置顶.Location = New System.Drawing.Point(729, -1)
        Me.置顶.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.置顶.Name = "置顶"
        Me.置顶.Size = New System.Drawing.Size(68, 28)
        Me.置顶.TabIndex = 8
        Me.置顶.Text = "置顶"
        Me.置顶.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-3, 432)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "打开密码"
        '
        '打开密码
        '
        Me.打开密码.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.打开密码.Location = New System.Drawing.Point(67, 426)
        Me.打开密码.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.打开密码.Name = "打开密码"
        Me.打开密码.Size = New System.Drawing.Size(111, 25)
        Me.打开密码.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.打开密码, "查看文档时Word文档时要求输入的密码，留空无需密码")
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(187, 432)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "编辑密码"
        Me.ToolTip1.SetToolTip(Me.Label2, "用于控制密码的修改或更改，留空无需密码")
        '
        '编辑密码
        '
        Me.编辑密码.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.编辑密码.Location = New System.Drawing.Point(260, 425)
        Me.编辑密码.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.编辑密码.Name = "编辑密码"
        Me.编辑密码.Size = New System.Drawing.Size(111, 25)
        Me.编辑密码.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.编辑密码, "用于控制密码的修改或更改，留空无需密码")
        '
        '禁止打印
        '
        Me.禁止打印.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.禁止打印.AutoSize = True
        Me.禁止打印.Checked = True
        Me.禁止打印.CheckState = System.Windows.Forms.CheckState.Checked
        Me.禁止打印.Location = New System.Drawing.Point(439, 429)
        Me.禁止打印.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.禁止打印.Name = "禁止打印"
        Me.禁止打印.Size = New System.Drawing.Size(59, 19)
        Me.禁止打印.TabIndex = 12
        Me.禁止打印.Text = "禁止打印"
        Me.禁止打印.UseVisualStyleBackColor = True
        Me.禁止打印.Visible = False
        '
        '禁止编辑
        '
        Me.禁止编辑.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.禁止编辑.AutoSize = True
        Me.禁止编辑.Checked = True
        Me.禁止编辑.CheckState = System.Windows.Forms.CheckState.Checked
        Me.禁止编辑.Location = New System.Drawing.Point(500, 429)
        Me.禁止编辑.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.禁止编辑.Name = "禁止编辑"
        Me.禁止编辑.Size = New System.Drawing.Size(59, 19)
        Me.禁止编辑.TabIndex = 12
        Me.禁止编辑.Text = "禁止编辑"
        Me.禁止编辑.UseVisualStyleBackColor = True
        Me.禁止编辑.Visible = False
        '
        '禁止复制
        '
        Me.禁止复制.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.禁止复制.AutoSize = True
        Me.禁止复制.Checked = True
        Me.禁止复制.CheckState = System.Windows.Forms.CheckState.Checked
        Me.禁止复制.Location = New System.Drawing.Point(559, 429)
        Me.禁止复制.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.禁止复制.Name = "禁止复制"
        Me.禁止复制.Size = New System.Drawing.Size(59, 19)
        Me.禁止复制.TabIndex = 12
        Me.禁止复制.Text = "禁止复制"
        Me.禁止复制.UseVisualStyleBackColor = True
        Me.禁止复制.Visible = False
        '
        '禁止修改注释
        '
        Me.禁止修改注释.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.禁止修改注释.AutoSize = True
        Me.禁止修改注释.Checked = True
        Me.禁止修改注释.CheckState = System.Windows.Forms.CheckState.Checked
        Me.禁止修改注释.Location = New System.Drawing.Point(619, 429)
        Me.禁止修改注释.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.禁止修改注释.Name = "禁止修改注释"
        Me.禁止修改注释.Size = New System.Drawing.Size(89, 19)
        Me.禁止修改注释.TabIndex = 12
        Me.禁止修改注释.Text = "禁止修改注释"
        Me.禁止修改注释.UseVisualStyleBackColor = True
        Me.禁止修改注释.Visible = False
        '
        '禁止表格填写
        '
        Me.禁止表格填写.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.禁止表格填写.AutoSize = True
        Me.禁止表格填写.Checked = True
        Me.禁止表格填写.CheckState = System.Windows.Forms.CheckState.Checked
        Me.禁止表格填写.Location = New System.Drawing.Point(708, 429)
        Me.禁止表格填写.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.禁止表格填写.Name = "禁止表格填写"
        Me.禁止表格填写.Size = New System.Drawing.Size(89, 19)
        Me.禁止表格填写.TabIndex = 12
        Me.禁止表格填写.Text = "禁止表格填写"
        Me.禁止表格填写.UseVisualStyleBackColor = True
        Me.禁止表格填写.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(385, 431)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "PDF权限"
        Me.Label3.Visible = False
        '
        'ToolTip1
        '
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.DocTools.Resources.ImageResources.右箭头
        Me.PictureBox1.Location = New System.Drawing.Point(1025, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        '页面设置方案2
        '
        Me.页面设置方案2.AutoSize = True
        Me.页面设置方案2.Location = New System.Drawing.Point(843, 3)
        Me.页面设置方案2.Name = "页面设置方案2"
        Me.页面设置方案2.Size = New System.Drawing.Size(127, 19)
        Me.页面设置方案2.TabIndex = 15
        Me.页面设置方案2.Text = "页面设置方案2"
        Me.页面设置方案2.UseVisualStyleBackColor = True
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
        '
        '移动到顶部
        '
        Me.移动到顶部.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.移动到顶部.Image = CType(resources.GetObject("移动到顶部.Image"), System.Drawing.Image)
        Me.移动到顶部.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.移动到顶部.Name = "移动到顶部"
        Me.移动到顶部.Size = New System.Drawing.Size(29, 24)
        Me.移动到顶部.Text = "&&"
        '
        '移动到底部
        '
        Me.移动到底部.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.移动到底部.Image = CType(resources.GetObject("移动到底部.Image"), System.Drawing.Image)
        Me.移动到底部.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.移动到底部.Name = "移动到底部"
        Me.移动到底部.Size = New System.Drawing.Size(29, 24)
        Me.移动到底部.Text = "&&"
        '
        'PDF合并工具
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1062, 456)
        Me.Controls.Add(Me.页面设置方案2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.禁止表格填写)
        Me.Controls.Add(Me.禁止修改注释)
        Me.Controls.Add(Me.禁止复制)
        Me.Controls.Add(Me.禁止编辑)
        Me.Controls.Add(Me.禁止打印)
        Me.Controls.Add(Me.编辑密码)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.打开密码)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.置顶)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.智能加页)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "PDF合并工具"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDF合并工具"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents 添加PDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除PDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 上移 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 下移 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 合并 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 清空 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 智能加页 As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents 置顶 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PDF加密 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 打开密码 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 编辑密码 As System.Windows.Forms.TextBox
    Friend WithEvents 禁止打印 As System.Windows.Forms.CheckBox
    Friend WithEvents 禁止编辑 As System.Windows.Forms.CheckBox
    Friend WithEvents 禁止复制 As System.Windows.Forms.CheckBox
    Friend WithEvents 禁止修改注释 As System.Windows.Forms.CheckBox
    Friend WithEvents 禁止表格填写 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents 页面设置方案2 As System.Windows.Forms.CheckBox
    Friend WithEvents PDF文件路径 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 页数 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 份数 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 页码范围 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 旋转 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 偏移 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 文件大小 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 移动到顶部 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 移动到底部 As System.Windows.Forms.ToolStripButton
End Class
