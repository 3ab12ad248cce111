<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 试卷重复题目对比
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.文件选择1 = New System.Windows.Forms.Button()
        Me.文件选择2 = New System.Windows.Forms.Button()
        Me.开始比较 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(160, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "请选择被编排的试卷"
        '
        'ComboBox1
        '
        Me.ComboBox1.AllowDrop = True
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(75, 64)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(459, 23)
        Me.ComboBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "试卷一"
        Me.ToolTip1.SetToolTip(Me.Label2, "要编排的试卷")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "试卷二"
        Me.ToolTip1.SetToolTip(Me.Label3, "比对的试卷")
        '
        'ComboBox2
        '
        Me.ComboBox2.AllowDrop = True
        Me.ComboBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(75, 108)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(459, 23)
        Me.ComboBox2.TabIndex = 1
        '
        '文件选择1
        '
        Me.文件选择1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.文件选择1.Location = New System.Drawing.Point(540, 63)
        Me.文件选择1.Name = "文件选择1"
        Me.文件选择1.Size = New System.Drawing.Size(75, 23)
        Me.文件选择1.TabIndex = 2
        Me.文件选择1.Text = "选择文件"
        Me.文件选择1.UseVisualStyleBackColor = True
        '
        '文件选择2
        '
        Me.文件选择2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.文件选择2.Location = New System.Drawing.Point(540, 107)
        Me.文件选择2.Name = "文件选择2"
        Me.文件选择2.Size = New System.Drawing.Size(75, 23)
        Me.文件选择2.TabIndex = 2
        Me.文件选择2.Text = "选择文件"
        Me.文件选择2.UseVisualStyleBackColor = True
        '
        '开始比较
        '
        Me.开始比较.Location = New System.Drawing.Point(197, 146)
        Me.开始比较.Name = "开始比较"
        Me.开始比较.Size = New System.Drawing.Size(115, 35)
        Me.开始比较.TabIndex = 2
        Me.开始比较.Text = "开始比较"
        Me.开始比较.UseVisualStyleBackColor = True
        '
        '试卷重复题目对比
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 192)
        Me.Controls.Add(Me.开始比较)
        Me.Controls.Add(Me.文件选择2)
        Me.Controls.Add(Me.文件选择1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximumSize = New System.Drawing.Size(1920, 265)
        Me.Name = "试卷重复题目对比"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "试卷重复题目对比"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents 文件选择1 As System.Windows.Forms.Button
    Friend WithEvents 文件选择2 As System.Windows.Forms.Button
    Friend WithEvents 开始比较 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
