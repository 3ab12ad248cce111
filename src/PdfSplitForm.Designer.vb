<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PdfSplitForm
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
        Me.SourcePathBox = New System.Windows.Forms.TextBox()
        Me.PatternBox = New System.Windows.Forms.TextBox()
        Me.OutputPathBox = New System.Windows.Forms.TextBox()
        Me.RangeModeRadio = New System.Windows.Forms.RadioButton()
        Me.PageCountModeRadio = New System.Windows.Forms.RadioButton()
        Me.ReservedModeRadio = New System.Windows.Forms.RadioButton()
        Me.ExtraModeRadio = New System.Windows.Forms.RadioButton()
        Me.BrowseSourceButton = New System.Windows.Forms.Button()
        Me.ShowMenuButton = New System.Windows.Forms.Button()
        Me.BrowseOutputButton = New System.Windows.Forms.Button()
        Me.SplitButton = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.EndPageBox = New System.Windows.Forms.TextBox()
        Me.StartPageBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DisabledEndBox = New System.Windows.Forms.TextBox()
        Me.DisabledStartBox = New System.Windows.Forms.TextBox()
        Me.DisabledPrefixBox = New System.Windows.Forms.TextBox()
        Me.TopMostButton = New System.Windows.Forms.Button()
        Me.GetExampleMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageCountBox = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GetExampleMenu.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(Texts.StringLookup.abp(2556), 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(224, 18)
        Me.Label1.Name = Texts.StringLookup.abp(2564)
        Me.Label1.Size = New System.Drawing.Size(154, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = Texts.StringLookup.abp(2580)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 61)
        Me.Label2.Name = Texts.StringLookup.abp(2596)
        Me.Label2.Size = New System.Drawing.Size(390, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = Texts.StringLookup.abp(2612)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 132)
        Me.Label3.Name = Texts.StringLookup.abp(2682)
        Me.Label3.Size = New System.Drawing.Size(150, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = Texts.StringLookup.abp(2698)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 315)
        Me.Label4.Name = Texts.StringLookup.abp(2722)
        Me.Label4.Size = New System.Drawing.Size(234, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = Texts.StringLookup.abp(2738)
        '
        '分割信息
        '
        Me.分割信息.AutoSize = True
        Me.分割信息.Location = New System.Drawing.Point(59, 382)
        Me.分割信息.Name = Texts.StringLookup.abp(2776)
        Me.分割信息.Size = New System.Drawing.Size(97, 15)
        Me.分割信息.TabIndex = 1
        Me.分割信息.Text = Texts.StringLookup.abp(2788)
        '
        'SourcePathBox
        '
        Me.SourcePathBox.Location = New System.Drawing.Point(62, 89)
        Me.SourcePathBox.Name = Texts.StringLookup.abp(2804)
        Me.SourcePathBox.Size = New System.Drawing.Size(466, 25)
        Me.SourcePathBox.TabIndex = 2
        '
        'PatternBox
        '
        Me.PatternBox.Location = New System.Drawing.Point(164, 167)
        Me.PatternBox.Name = Texts.StringLookup.abp(2842)
        Me.PatternBox.Size = New System.Drawing.Size(427, 25)
        Me.PatternBox.TabIndex = 2
        '
        'OutputPathBox
        '
        Me.OutputPathBox.Location = New System.Drawing.Point(62, 345)
        Me.OutputPathBox.Name = Texts.StringLookup.abp(2878)
        Me.OutputPathBox.Size = New System.Drawing.Size(455, 25)
        Me.OutputPathBox.TabIndex = 2
        '
        'RangeModeRadio
        '
        Me.RangeModeRadio.AutoSize = True
        Me.RangeModeRadio.Location = New System.Drawing.Point(62, 168)
        Me.RangeModeRadio.Name = Texts.StringLookup.abp(2916)
        Me.RangeModeRadio.Size = New System.Drawing.Size(88, 19)
        Me.RangeModeRadio.TabIndex = 3
        Me.RangeModeRadio.TabStop = True
        Me.RangeModeRadio.Text = Texts.StringLookup.abp(2952)
        Me.RangeModeRadio.UseVisualStyleBackColor = True
        '
        'PageCountModeRadio
        '
        Me.PageCountModeRadio.AutoSize = True
        Me.PageCountModeRadio.Checked = True
        Me.PageCountModeRadio.Location = New System.Drawing.Point(62, 206)
        Me.PageCountModeRadio.Name = Texts.StringLookup.abp(2964)
        Me.PageCountModeRadio.Size = New System.Drawing.Size(88, 19)
        Me.PageCountModeRadio.TabIndex = 4
        Me.PageCountModeRadio.TabStop = True
        Me.PageCountModeRadio.Text = Texts.StringLookup.abp(3004)
        Me.PageCountModeRadio.UseVisualStyleBackColor = True
        '
        'ReservedModeRadio
        '
        Me.ReservedModeRadio.AutoSize = True
        Me.ReservedModeRadio.Enabled = False
        Me.ReservedModeRadio.Location = New System.Drawing.Point(62, 267)
        Me.ReservedModeRadio.Name = Texts.StringLookup.abp(3016)
        Me.ReservedModeRadio.Size = New System.Drawing.Size(88, 19)
        Me.ReservedModeRadio.TabIndex = 5
        Me.ReservedModeRadio.TabStop = True
        Me.ReservedModeRadio.Text = Texts.StringLookup.abp(3068)
        Me.ReservedModeRadio.UseVisualStyleBackColor = True
        '
        'ExtraModeRadio
        '
        Me.ExtraModeRadio.AutoSize = True
        Me.ExtraModeRadio.Enabled = False
        Me.ExtraModeRadio.Location = New System.Drawing.Point(62, 237)
        Me.ExtraModeRadio.Name = Texts.StringLookup.abp(3080)
        Me.ExtraModeRadio.Size = New System.Drawing.Size(88, 19)
        Me.ExtraModeRadio.TabIndex = 4
        Me.ExtraModeRadio.TabStop = True
        Me.ExtraModeRadio.Text = Texts.StringLookup.abp(3120)
        Me.ExtraModeRadio.UseVisualStyleBackColor = True
        '
        'BrowseSourceButton
        '
        Me.BrowseSourceButton.Location = New System.Drawing.Point(537, 86)
        Me.BrowseSourceButton.Name = Texts.StringLookup.abp(3132)
        Me.BrowseSourceButton.Size = New System.Drawing.Size(75, 30)
        Me.BrowseSourceButton.TabIndex = 6
        Me.BrowseSourceButton.Text = Texts.StringLookup.abp(3170)
        Me.BrowseSourceButton.UseVisualStyleBackColor = True
        '
        'ShowMenuButton
        '
        Me.ShowMenuButton.Location = New System.Drawing.Point(597, 166)
        Me.ShowMenuButton.Name = Texts.StringLookup.abp(3182)
        Me.ShowMenuButton.Size = New System.Drawing.Size(22, 23)
        Me.ShowMenuButton.TabIndex = 6
        Me.ShowMenuButton.Text = Texts.StringLookup.abp(3218)
        Me.ShowMenuButton.UseVisualStyleBackColor = True
        '
        'BrowseOutputButton
        '
        Me.BrowseOutputButton.Location = New System.Drawing.Point(523, 340)
        Me.BrowseOutputButton.Name = Texts.StringLookup.abp(3224)
        Me.BrowseOutputButton.Size = New System.Drawing.Size(96, 30)
        Me.BrowseOutputButton.TabIndex = 6
        Me.BrowseOutputButton.Text = Texts.StringLookup.abp(3262)
        Me.BrowseOutputButton.UseVisualStyleBackColor = True
        '
        'SplitButton
        '
        Me.SplitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitButton.Font = New System.Drawing.Font(Texts.StringLookup.abp(3276), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SplitButton.Location = New System.Drawing.Point(566, 216)
        Me.SplitButton.Name = Texts.StringLookup.abp(3288)
        Me.SplitButton.Size = New System.Drawing.Size(41, 110)
        Me.SplitButton.TabIndex = 6
        Me.SplitButton.Text = Texts.StringLookup.abp(3330)
        Me.SplitButton.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(164, 206)
        Me.Label6.Name = Texts.StringLookup.abp(3342)
        Me.Label6.Size = New System.Drawing.Size(302, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = Texts.StringLookup.abp(3358)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(164, 267)
        Me.Label7.Name = Texts.StringLookup.abp(3420)
        Me.Label7.Size = New System.Drawing.Size(190, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = Texts.StringLookup.abp(3436)
        '
        'EndPageBox
        '
        Me.EndPageBox.Location = New System.Drawing.Point(362, 199)
        Me.EndPageBox.Name = Texts.StringLookup.abp(3470)
        Me.EndPageBox.Size = New System.Drawing.Size(50, 25)
        Me.EndPageBox.TabIndex = 8
        '
        'StartPageBox
        '
        Me.StartPageBox.Location = New System.Drawing.Point(242, 198)
        Me.StartPageBox.Name = Texts.StringLookup.abp(3506)
        Me.StartPageBox.Size = New System.Drawing.Size(50, 25)
        Me.StartPageBox.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(164, 237)
        Me.Label8.Name = Texts.StringLookup.abp(3544)
        Me.Label8.Size = New System.Drawing.Size(302, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = Texts.StringLookup.abp(3560)
        '
        'DisabledEndBox
        '
        Me.DisabledEndBox.Enabled = False
        Me.DisabledEndBox.Location = New System.Drawing.Point(362, 230)
        Me.DisabledEndBox.Name = Texts.StringLookup.abp(3622)
        Me.DisabledEndBox.Size = New System.Drawing.Size(50, 25)
        Me.DisabledEndBox.TabIndex = 8
        '
        'DisabledStartBox
        '
        Me.DisabledStartBox.Enabled = False
        Me.DisabledStartBox.Location = New System.Drawing.Point(242, 229)
        Me.DisabledStartBox.Name = Texts.StringLookup.abp(3668)
        Me.DisabledStartBox.Size = New System.Drawing.Size(50, 25)
        Me.DisabledStartBox.TabIndex = 8
        '
        'DisabledPrefixBox
        '
        Me.DisabledPrefixBox.Enabled = False
        Me.DisabledPrefixBox.Location = New System.Drawing.Point(206, 261)
        Me.DisabledPrefixBox.Name = Texts.StringLookup.abp(3704)
        Me.DisabledPrefixBox.Size = New System.Drawing.Size(34, 25)
        Me.DisabledPrefixBox.TabIndex = 8
        '
        'TopMostButton
        '
        Me.TopMostButton.AutoSize = True
        Me.TopMostButton.Location = New System.Drawing.Point(537, 21)
        Me.TopMostButton.Name = Texts.StringLookup.abp(3766)
        Me.TopMostButton.Size = New System.Drawing.Size(82, 34)
        Me.TopMostButton.TabIndex = 6
        Me.TopMostButton.Text = Texts.StringLookup.abp(3796)
        Me.TopMostButton.UseVisualStyleBackColor = True
        '
        'GetExampleMenu
        '
        Me.GetExampleMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GetExampleMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.EndToolStripMenuItem})
        Me.GetExampleMenu.Name = Texts.StringLookup.abp(3804)
        Me.GetExampleMenu.Size = New System.Drawing.Size(129, 52)
        Me.GetExampleMenu.Text = Texts.StringLookup.abp(3820)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = Texts.StringLookup.abp(3846)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(128, 24)
        Me.ToolStripMenuItem2.Text = Texts.StringLookup.abp(3886)
        '
        'EndToolStripMenuItem
        '
        Me.EndToolStripMenuItem.Name = Texts.StringLookup.abp(3904)
        Me.EndToolStripMenuItem.Size = New System.Drawing.Size(128, 24)
        Me.EndToolStripMenuItem.Text = Texts.StringLookup.abp(3948)
        '
        'PageCountBox
        '
        Me.PageCountBox.Location = New System.Drawing.Point(328, 55)
        Me.PageCountBox.Name = Texts.StringLookup.abp(3962)
        Me.PageCountBox.Size = New System.Drawing.Size(50, 25)
        Me.PageCountBox.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(608, 382)
        Me.PictureBox1.Name = Texts.StringLookup.abp(3996)
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'PdfSplitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 404)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DisabledStartBox)
        Me.Controls.Add(Me.StartPageBox)
        Me.Controls.Add(Me.DisabledPrefixBox)
        Me.Controls.Add(Me.DisabledEndBox)
        Me.Controls.Add(Me.PageCountBox)
        Me.Controls.Add(Me.EndPageBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ShowMenuButton)
        Me.Controls.Add(Me.TopMostButton)
        Me.Controls.Add(Me.SplitButton)
        Me.Controls.Add(Me.BrowseOutputButton)
        Me.Controls.Add(Me.BrowseSourceButton)
        Me.Controls.Add(Me.ReservedModeRadio)
        Me.Controls.Add(Me.ExtraModeRadio)
        Me.Controls.Add(Me.PageCountModeRadio)
        Me.Controls.Add(Me.RangeModeRadio)
        Me.Controls.Add(Me.OutputPathBox)
        Me.Controls.Add(Me.PatternBox)
        Me.Controls.Add(Me.SourcePathBox)
        Me.Controls.Add(Me.分割信息)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = Texts.StringLookup.abp(2580)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Texts.StringLookup.abp(2580)
        Me.GetExampleMenu.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 分割信息 As System.Windows.Forms.Label
    Friend WithEvents SourcePathBox As System.Windows.Forms.TextBox
    Friend WithEvents PatternBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputPathBox As System.Windows.Forms.TextBox
    Friend WithEvents RangeModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PageCountModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ReservedModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ExtraModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents BrowseSourceButton As System.Windows.Forms.Button
    Friend WithEvents ShowMenuButton As System.Windows.Forms.Button
    Friend WithEvents BrowseOutputButton As System.Windows.Forms.Button
    Friend WithEvents SplitButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents EndPageBox As System.Windows.Forms.TextBox
    Friend WithEvents StartPageBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DisabledEndBox As System.Windows.Forms.TextBox
    Friend WithEvents DisabledStartBox As System.Windows.Forms.TextBox
    Friend WithEvents DisabledPrefixBox As System.Windows.Forms.TextBox
    Friend WithEvents TopMostButton As System.Windows.Forms.Button
    Friend WithEvents GetExampleMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageCountBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
