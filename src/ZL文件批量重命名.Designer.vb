<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZL文件批量重命名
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.原始文件名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.新文件名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.路径 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.替换 = New System.Windows.Forms.RadioButton()
        Me.替换正数 = New System.Windows.Forms.RadioButton()
        Me.查找 = New System.Windows.Forms.TextBox()
        Me.替换为 = New System.Windows.Forms.TextBox()
        Me.撤销 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.替换倒数 = New System.Windows.Forms.RadioButton()
        Me.插入开头 = New System.Windows.Forms.RadioButton()
        Me.插入末尾 = New System.Windows.Forms.RadioButton()
        Me.删除开头 = New System.Windows.Forms.RadioButton()
        Me.删除末尾 = New System.Windows.Forms.RadioButton()
        Me.删除开头到标志 = New System.Windows.Forms.RadioButton()
        Me.删除末尾到标志 = New System.Windows.Forms.RadioButton()
        Me.执行 = New System.Windows.Forms.Button()
        Me.清空 = New System.Windows.Forms.Button()
        Me.添加文件 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.正数第几字符 = New System.Windows.Forms.TextBox()
        Me.正数第几结果 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.倒数第几字符 = New System.Windows.Forms.TextBox()
        Me.倒数第几结果 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.开头插入的字符 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.末尾插入的字符 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.开头到标志字符 = New System.Windows.Forms.TextBox()
        Me.末尾到标志字符 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.正则替换 = New System.Windows.Forms.CheckBox()
        Me.正数第几个 = New System.Windows.Forms.NumericUpDown()
        Me.倒数第几个 = New System.Windows.Forms.NumericUpDown()
        Me.开头第几个插入 = New System.Windows.Forms.NumericUpDown()
        Me.末尾第几个插入 = New System.Windows.Forms.NumericUpDown()
        Me.开头第几个删除 = New System.Windows.Forms.NumericUpDown()
        Me.末尾第几个删除 = New System.Windows.Forms.NumericUpDown()
        Me.处理扩展名 = New System.Windows.Forms.CheckBox()
        Me.开头删除字符数 = New System.Windows.Forms.NumericUpDown()
        Me.末尾删除字符数 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.递进值 = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.补位 = New System.Windows.Forms.NumericUpDown()
        Me.开始值 = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.开头编号 = New System.Windows.Forms.CheckBox()
        Me.末尾编号 = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label24 = New System.Windows.Forms.Label()
        Me.是否包含当前字符 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.正数第几个, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.倒数第几个, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.开头第几个插入, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.末尾第几个插入, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.开头第几个删除, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.末尾第几个删除, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.开头删除字符数, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.末尾删除字符数, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.递进值, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.补位, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.开始值, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.原始文件名, Me.新文件名, Me.路径})
        Me.DataGridView1.Location = New System.Drawing.Point(502, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.RowTemplate.Height = 27
        Me.DataGridView1.Size = New System.Drawing.Size(869, 445)
        Me.DataGridView1.TabIndex = 0
        '
        '原始文件名
        '
        Me.原始文件名.HeaderText = "原始文件名"
        Me.原始文件名.MinimumWidth = 6
        Me.原始文件名.Name = "原始文件名"
        '
        '新文件名
        '
        Me.新文件名.HeaderText = "新文件名"
        Me.新文件名.MinimumWidth = 6
        Me.新文件名.Name = "新文件名"
        '
        '路径
        '
        Me.路径.HeaderText = "路径"
        Me.路径.MinimumWidth = 6
        Me.路径.Name = "路径"
        '
        '替换
        '
        Me.替换.AutoSize = True
        Me.替换.Checked = True
        Me.替换.Location = New System.Drawing.Point(23, 17)
        Me.替换.Name = "替换"
        Me.替换.Size = New System.Drawing.Size(58, 19)
        Me.替换.TabIndex = 1
        Me.替换.TabStop = True
        Me.替换.Text = "替换"
        Me.替换.UseVisualStyleBackColor = True
        '
        '替换正数
        '
        Me.替换正数.AutoSize = True
        Me.替换正数.Location = New System.Drawing.Point(22, 90)
        Me.替换正数.Name = "替换正数"
        Me.替换正数.Size = New System.Drawing.Size(58, 19)
        Me.替换正数.TabIndex = 1
        Me.替换正数.Text = "替换"
        Me.替换正数.UseVisualStyleBackColor = True
        '
        '查找
        '
        Me.查找.Location = New System.Drawing.Point(155, 17)
        Me.查找.Name = "查找"
        Me.查找.Size = New System.Drawing.Size(308, 25)
        Me.查找.TabIndex = 2
        '
        '替换为
        '
        Me.替换为.Location = New System.Drawing.Point(155, 49)
        Me.替换为.Name = "替换为"
        Me.替换为.Size = New System.Drawing.Size(308, 25)
        Me.替换为.TabIndex = 2
        '
        '撤销
        '
        Me.撤销.Location = New System.Drawing.Point(125, 393)
        Me.撤销.Name = "撤销"
        Me.撤销.Size = New System.Drawing.Size(64, 33)
        Me.撤销.TabIndex = 3
        Me.撤销.Text = "撤销"
        Me.撤销.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(97, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "查找"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(97, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "替换为"
        '
        '替换倒数
        '
        Me.替换倒数.AutoSize = True
        Me.替换倒数.Location = New System.Drawing.Point(22, 130)
        Me.替换倒数.Name = "替换倒数"
        Me.替换倒数.Size = New System.Drawing.Size(58, 19)
        Me.替换倒数.TabIndex = 1
        Me.替换倒数.Text = "替换"
        Me.替换倒数.UseVisualStyleBackColor = True
        '
        '插入开头
        '
        Me.插入开头.AutoSize = True
        Me.插入开头.Location = New System.Drawing.Point(22, 168)
        Me.插入开头.Name = "插入开头"
        Me.插入开头.Size = New System.Drawing.Size(58, 19)
        Me.插入开头.TabIndex = 1
        Me.插入开头.Text = "插入"
        Me.插入开头.UseVisualStyleBackColor = True
        '
        '插入末尾
        '
        Me.插入末尾.AutoSize = True
        Me.插入末尾.Location = New System.Drawing.Point(22, 203)
        Me.插入末尾.Name = "插入末尾"
        Me.插入末尾.Size = New System.Drawing.Size(58, 19)
        Me.插入末尾.TabIndex = 1
        Me.插入末尾.Text = "插入"
        Me.插入末尾.UseVisualStyleBackColor = True
        '
        '删除开头
        '
        Me.删除开头.AutoSize = True
        Me.删除开头.Location = New System.Drawing.Point(22, 241)
        Me.删除开头.Name = "删除开头"
        Me.删除开头.Size = New System.Drawing.Size(58, 19)
        Me.删除开头.TabIndex = 1
        Me.删除开头.Text = "删除"
        Me.删除开头.UseVisualStyleBackColor = True
        '
        '删除末尾
        '
        Me.删除末尾.AutoSize = True
        Me.删除末尾.Location = New System.Drawing.Point(22, 281)
        Me.删除末尾.Name = "删除末尾"
        Me.删除末尾.Size = New System.Drawing.Size(58, 19)
        Me.删除末尾.TabIndex = 1
        Me.删除末尾.Text = "删除"
        Me.删除末尾.UseVisualStyleBackColor = True
        '
        '删除开头到标志
        '
        Me.删除开头到标志.AutoSize = True
        Me.删除开头到标志.Location = New System.Drawing.Point(22, 318)
        Me.删除开头到标志.Name = "删除开头到标志"
        Me.删除开头到标志.Size = New System.Drawing.Size(58, 19)
        Me.删除开头到标志.TabIndex = 1
        Me.删除开头到标志.Text = "删除"
        Me.删除开头到标志.UseVisualStyleBackColor = True
        '
        '删除末尾到标志
        '
        Me.删除末尾到标志.AutoSize = True
        Me.删除末尾到标志.Location = New System.Drawing.Point(263, 317)
        Me.删除末尾到标志.Name = "删除末尾到标志"
        Me.删除末尾到标志.Size = New System.Drawing.Size(58, 19)
        Me.删除末尾到标志.TabIndex = 1
        Me.删除末尾到标志.Text = "删除"
        Me.删除末尾到标志.UseVisualStyleBackColor = True
        '
        '执行
        '
        Me.执行.Location = New System.Drawing.Point(21, 393)
        Me.执行.Name = "执行"
        Me.执行.Size = New System.Drawing.Size(89, 33)
        Me.执行.TabIndex = 3
        Me.执行.Text = "执行"
        Me.执行.UseVisualStyleBackColor = True
        '
        '清空
        '
        Me.清空.Location = New System.Drawing.Point(195, 393)
        Me.清空.Name = "清空"
        Me.清空.Size = New System.Drawing.Size(64, 33)
        Me.清空.TabIndex = 3
        Me.清空.Text = "清空"
        Me.清空.UseVisualStyleBackColor = True
        '
        '添加文件
        '
        Me.添加文件.Location = New System.Drawing.Point(265, 393)
        Me.添加文件.Name = "添加文件"
        Me.添加文件.Size = New System.Drawing.Size(75, 33)
        Me.添加文件.TabIndex = 3
        Me.添加文件.Text = "添加文件"
        Me.添加文件.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(92, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "正数第"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(214, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "个"
        '
        '正数第几字符
        '
        Me.正数第几字符.Location = New System.Drawing.Point(242, 84)
        Me.正数第几字符.Name = "正数第几字符"
        Me.正数第几字符.Size = New System.Drawing.Size(80, 25)
        Me.正数第几字符.TabIndex = 2
        '
        '正数第几结果
        '
        Me.正数第几结果.Location = New System.Drawing.Point(373, 84)
        Me.正数第几结果.Name = "正数第几结果"
        Me.正数第几结果.Size = New System.Drawing.Size(90, 25)
        Me.正数第几结果.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(336, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "为"
        '
        '倒数第几字符
        '
        Me.倒数第几字符.Location = New System.Drawing.Point(244, 120)
        Me.倒数第几字符.Name = "倒数第几字符"
        Me.倒数第几字符.Size = New System.Drawing.Size(80, 25)
        Me.倒数第几字符.TabIndex = 2
        '
        '倒数第几结果
        '
        Me.倒数第几结果.Location = New System.Drawing.Point(375, 120)
        Me.倒数第几结果.Name = "倒数第几结果"
        Me.倒数第几结果.Size = New System.Drawing.Size(88, 25)
        Me.倒数第几结果.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(94, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "倒数第"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(216, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "个"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(336, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "为"
        '
        '开头插入的字符
        '
        Me.开头插入的字符.Location = New System.Drawing.Point(327, 160)
        Me.开头插入的字符.Name = "开头插入的字符"
        Me.开头插入的字符.Size = New System.Drawing.Size(136, 25)
        Me.开头插入的字符.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(90, 170)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 15)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "开头处第"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(224, 170)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 15)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "个之前插入字符"
        '
        '末尾插入的字符
        '
        Me.末尾插入的字符.Location = New System.Drawing.Point(327, 197)
        Me.末尾插入的字符.Name = "末尾插入的字符"
        Me.末尾插入的字符.Size = New System.Drawing.Size(136, 25)
        Me.末尾插入的字符.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(90, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "末尾处第"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(224, 207)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 15)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "个之前插入字符"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(94, 245)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 15)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "开头处第"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(94, 285)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 15)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "末尾处第"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(228, 245)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 15)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "个往后删除字符"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(228, 285)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 15)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "个往后删除字符"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(92, 319)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 15)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "开头处到字符"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(321, 317)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 15)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "末尾处到字符"
        '
        '开头到标志字符
        '
        Me.开头到标志字符.Location = New System.Drawing.Point(195, 314)
        Me.开头到标志字符.Name = "开头到标志字符"
        Me.开头到标志字符.Size = New System.Drawing.Size(59, 25)
        Me.开头到标志字符.TabIndex = 2
        '
        '末尾到标志字符
        '
        Me.末尾到标志字符.Location = New System.Drawing.Point(419, 311)
        Me.末尾到标志字符.Name = "末尾到标志字符"
        Me.末尾到标志字符.Size = New System.Drawing.Size(48, 25)
        Me.末尾到标志字符.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(296, 358)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 15)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "补位"
        '
        '正则替换
        '
        Me.正则替换.AutoSize = True
        Me.正则替换.Location = New System.Drawing.Point(22, 50)
        Me.正则替换.Name = "正则替换"
        Me.正则替换.Size = New System.Drawing.Size(59, 19)
        Me.正则替换.TabIndex = 6
        Me.正则替换.Text = "正则"
        Me.正则替换.UseVisualStyleBackColor = True
        '
        '正数第几个
        '
        Me.正数第几个.Location = New System.Drawing.Point(152, 85)
        Me.正数第几个.Name = "正数第几个"
        Me.正数第几个.Size = New System.Drawing.Size(51, 25)
        Me.正数第几个.TabIndex = 7
        Me.正数第几个.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '倒数第几个
        '
        Me.倒数第几个.Location = New System.Drawing.Point(152, 125)
        Me.倒数第几个.Name = "倒数第几个"
        Me.倒数第几个.Size = New System.Drawing.Size(51, 25)
        Me.倒数第几个.TabIndex = 8
        Me.倒数第几个.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '开头第几个插入
        '
        Me.开头第几个插入.Location = New System.Drawing.Point(163, 167)
        Me.开头第几个插入.Name = "开头第几个插入"
        Me.开头第几个插入.Size = New System.Drawing.Size(51, 25)
        Me.开头第几个插入.TabIndex = 8
        Me.开头第几个插入.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '末尾第几个插入
        '
        Me.末尾第几个插入.Location = New System.Drawing.Point(163, 203)
        Me.末尾第几个插入.Name = "末尾第几个插入"
        Me.末尾第几个插入.Size = New System.Drawing.Size(51, 25)
        Me.末尾第几个插入.TabIndex = 8
        Me.末尾第几个插入.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '开头第几个删除
        '
        Me.开头第几个删除.Location = New System.Drawing.Point(163, 241)
        Me.开头第几个删除.Name = "开头第几个删除"
        Me.开头第几个删除.Size = New System.Drawing.Size(51, 25)
        Me.开头第几个删除.TabIndex = 8
        Me.开头第几个删除.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '末尾第几个删除
        '
        Me.末尾第几个删除.Location = New System.Drawing.Point(163, 281)
        Me.末尾第几个删除.Name = "末尾第几个删除"
        Me.末尾第几个删除.Size = New System.Drawing.Size(51, 25)
        Me.末尾第几个删除.TabIndex = 8
        Me.末尾第几个删除.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '处理扩展名
        '
        Me.处理扩展名.AutoSize = True
        Me.处理扩展名.Location = New System.Drawing.Point(355, 401)
        Me.处理扩展名.Name = "处理扩展名"
        Me.处理扩展名.Size = New System.Drawing.Size(104, 19)
        Me.处理扩展名.TabIndex = 9
        Me.处理扩展名.Text = "处理扩展名"
        Me.处理扩展名.UseVisualStyleBackColor = True
        '
        '开头删除字符数
        '
        Me.开头删除字符数.Location = New System.Drawing.Point(331, 241)
        Me.开头删除字符数.Name = "开头删除字符数"
        Me.开头删除字符数.Size = New System.Drawing.Size(51, 25)
        Me.开头删除字符数.TabIndex = 8
        '
        '末尾删除字符数
        '
        Me.末尾删除字符数.Location = New System.Drawing.Point(331, 281)
        Me.末尾删除字符数.Name = "末尾删除字符数"
        Me.末尾删除字符数.Size = New System.Drawing.Size(51, 25)
        Me.末尾删除字符数.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(394, 245)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 15)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "字符数"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(394, 283)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 15)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "字符数"
        '
        '递进值
        '
        Me.递进值.Location = New System.Drawing.Point(424, 351)
        Me.递进值.Name = "递进值"
        Me.递进值.Size = New System.Drawing.Size(53, 25)
        Me.递进值.TabIndex = 8
        Me.递进值.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(385, 356)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 15)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "递进"
        '
        '补位
        '
        Me.补位.Location = New System.Drawing.Point(331, 354)
        Me.补位.Name = "补位"
        Me.补位.Size = New System.Drawing.Size(53, 25)
        Me.补位.TabIndex = 8
        Me.补位.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        '开始值
        '
        Me.开始值.Location = New System.Drawing.Point(241, 353)
        Me.开始值.Name = "开始值"
        Me.开始值.Size = New System.Drawing.Size(53, 25)
        Me.开始值.TabIndex = 12
        Me.开始值.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(200, 356)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 15)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "开始"
        '
        '开头编号
        '
        Me.开头编号.AutoSize = True
        Me.开头编号.Location = New System.Drawing.Point(15, 353)
        Me.开头编号.Name = "开头编号"
        Me.开头编号.Size = New System.Drawing.Size(89, 19)
        Me.开头编号.TabIndex = 13
        Me.开头编号.Text = "开头编号"
        Me.开头编号.UseVisualStyleBackColor = True
        '
        '末尾编号
        '
        Me.末尾编号.AutoSize = True
        Me.末尾编号.Location = New System.Drawing.Point(103, 354)
        Me.末尾编号.Name = "末尾编号"
        Me.末尾编号.Size = New System.Drawing.Size(89, 19)
        Me.末尾编号.TabIndex = 13
        Me.末尾编号.Text = "末尾编号"
        Me.末尾编号.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.DocTools.Resources.ImageResources.还原0
        Me.PictureBox2.Location = New System.Drawing.Point(457, 382)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(27, 24)
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "保留初始状态，当拖入其他文件时可以保留上一个文件的操作设置")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.DocTools.Resources.ImageResources.恢复
        Me.PictureBox1.Location = New System.Drawing.Point(458, 412)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 24)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "保留设置不恢复默认，当拖入其他文件时可以保留上一个文件的操作设置")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(469, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 15)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "="
        '
        '是否包含当前字符
        '
        Me.是否包含当前字符.AutoSize = True
        Me.是否包含当前字符.Location = New System.Drawing.Point(473, 318)
        Me.是否包含当前字符.Name = "是否包含当前字符"
        Me.是否包含当前字符.Size = New System.Drawing.Size(15, 15)
        Me.是否包含当前字符.TabIndex = 16
        Me.是否包含当前字符.Text = "="
        '
        'ZL文件批量重命名
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1371, 445)
        Me.Controls.Add(Me.是否包含当前字符)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.末尾编号)
        Me.Controls.Add(Me.开头编号)
        Me.Controls.Add(Me.开始值)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.处理扩展名)
        Me.Controls.Add(Me.补位)
        Me.Controls.Add(Me.递进值)
        Me.Controls.Add(Me.末尾第几个删除)
        Me.Controls.Add(Me.末尾删除字符数)
        Me.Controls.Add(Me.开头删除字符数)
        Me.Controls.Add(Me.开头第几个删除)
        Me.Controls.Add(Me.末尾第几个插入)
        Me.Controls.Add(Me.开头第几个插入)
        Me.Controls.Add(Me.倒数第几个)
        Me.Controls.Add(Me.正数第几个)
        Me.Controls.Add(Me.正则替换)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.末尾到标志字符)
        Me.Controls.Add(Me.开头到标志字符)
        Me.Controls.Add(Me.添加文件)
        Me.Controls.Add(Me.末尾插入的字符)
        Me.Controls.Add(Me.清空)
        Me.Controls.Add(Me.开头插入的字符)
        Me.Controls.Add(Me.执行)
        Me.Controls.Add(Me.倒数第几结果)
        Me.Controls.Add(Me.撤销)
        Me.Controls.Add(Me.倒数第几字符)
        Me.Controls.Add(Me.正数第几结果)
        Me.Controls.Add(Me.正数第几字符)
        Me.Controls.Add(Me.替换为)
        Me.Controls.Add(Me.查找)
        Me.Controls.Add(Me.删除末尾到标志)
        Me.Controls.Add(Me.删除开头到标志)
        Me.Controls.Add(Me.删除末尾)
        Me.Controls.Add(Me.删除开头)
        Me.Controls.Add(Me.插入末尾)
        Me.Controls.Add(Me.插入开头)
        Me.Controls.Add(Me.替换倒数)
        Me.Controls.Add(Me.替换正数)
        Me.Controls.Add(Me.替换)
        Me.Controls.Add(Me.DataGridView1)
        Me.HelpButton = True
        Me.MaximumSize = New System.Drawing.Size(1920, 490)
        Me.MinimumSize = New System.Drawing.Size(0, 490)
        Me.Name = "ZL文件批量重命名"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZL文件批量重命名"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.正数第几个, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.倒数第几个, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.开头第几个插入, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.末尾第几个插入, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.开头第几个删除, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.末尾第几个删除, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.开头删除字符数, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.末尾删除字符数, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.递进值, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.补位, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.开始值, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents 替换 As RadioButton
    Friend WithEvents 替换正数 As RadioButton
    Friend WithEvents 查找 As TextBox
    Friend WithEvents 替换为 As TextBox
    Friend WithEvents 撤销 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents 替换倒数 As RadioButton
    Friend WithEvents 插入开头 As RadioButton
    Friend WithEvents 插入末尾 As RadioButton
    Friend WithEvents 删除开头 As RadioButton
    Friend WithEvents 删除末尾 As RadioButton
    Friend WithEvents 删除开头到标志 As RadioButton
    Friend WithEvents 删除末尾到标志 As RadioButton
    Friend WithEvents 执行 As Button
    Friend WithEvents 清空 As Button
    Friend WithEvents 添加文件 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents 正数第几字符 As TextBox
    Friend WithEvents 正数第几结果 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents 倒数第几字符 As TextBox
    Friend WithEvents 倒数第几结果 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents 开头插入的字符 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents 末尾插入的字符 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents 开头到标志字符 As TextBox
    Friend WithEvents 末尾到标志字符 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents 正则替换 As CheckBox
    Friend WithEvents 正数第几个 As NumericUpDown
    Friend WithEvents 倒数第几个 As NumericUpDown
    Friend WithEvents 开头第几个插入 As NumericUpDown
    Friend WithEvents 末尾第几个插入 As NumericUpDown
    Friend WithEvents 开头第几个删除 As NumericUpDown
    Friend WithEvents 末尾第几个删除 As NumericUpDown
    Friend WithEvents 处理扩展名 As CheckBox
    Friend WithEvents 开头删除字符数 As NumericUpDown
    Friend WithEvents 末尾删除字符数 As NumericUpDown
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents 递进值 As NumericUpDown
    Friend WithEvents Label23 As Label
    Friend WithEvents 补位 As NumericUpDown
    Friend WithEvents 开始值 As NumericUpDown
    Friend WithEvents Label19 As Label
    Friend WithEvents 开头编号 As CheckBox
    Friend WithEvents 末尾编号 As CheckBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label24 As Label
    Friend WithEvents 是否包含当前字符 As Label
    Friend WithEvents 原始文件名 As DataGridViewTextBoxColumn
    Friend WithEvents 新文件名 As DataGridViewTextBoxColumn
    Friend WithEvents 路径 As DataGridViewTextBoxColumn
End Class
