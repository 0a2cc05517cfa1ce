Namespace EXCEL必备工具箱
Partial Class DeleteBlankLinesForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Private WithEvents FoldR2 As System.Windows.Forms.RadioButton
    Friend WithEvents chk_PLnotClosing As System.Windows.Forms.CheckBox
    Private WithEvents Check1 As System.Windows.Forms.CheckBox
    Private WithEvents Check2 As System.Windows.Forms.CheckBox
    Private WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Private WithEvents Option1 As System.Windows.Forms.RadioButton
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents FoldR1 As System.Windows.Forms.RadioButton
    Friend WithEvents cZML As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.FW4 = New System.Windows.Forms.RadioButton()
        Me.chk_PLnotClosing = New System.Windows.Forms.CheckBox()
        Me.cZML = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FoldR2 = New System.Windows.Forms.RadioButton()
        Me.FoldR1 = New System.Windows.Forms.RadioButton()
        Me.FW3 = New System.Windows.Forms.RadioButton()
        Me.FW2 = New System.Windows.Forms.RadioButton()
        Me.FW1 = New System.Windows.Forms.RadioButton()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(348, 503)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(180, 64)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = ResourceStrings.StringTable.GetString(5988)
        Me.ToolTip1.SetToolTip(Me.Button1, ResourceStrings.StringTable.GetString(132482))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Check2)
        Me.Frame3.Controls.Add(Me.Check1)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(6, 342)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = ResourceStrings.StringTable.GetString(11062)
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(927, 130)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = ResourceStrings.StringTable.GetString(172690)
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(22, 90)
        Me.Check2.Margin = New System.Windows.Forms.Padding(4)
        Me.Check2.Name = ResourceStrings.StringTable.GetString(243550)
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(702, 28)
        Me.Check2.TabIndex = 16
        Me.Check2.Text = ResourceStrings.StringTable.GetString(663144)
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(22, 46)
        Me.Check1.Margin = New System.Windows.Forms.Padding(4)
        Me.Check1.Name = ResourceStrings.StringTable.GetString(132350)
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(498, 28)
        Me.Check1.TabIndex = 15
        Me.Check1.Text = ResourceStrings.StringTable.GetString(663204)
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.FW4)
        Me.Frame2.Controls.Add(Me.chk_PLnotClosing)
        Me.Frame2.Controls.Add(Me.cZML)
        Me.Frame2.Controls.Add(Me.GroupBox1)
        Me.Frame2.Controls.Add(Me.FW3)
        Me.Frame2.Controls.Add(Me.FW2)
        Me.Frame2.Controls.Add(Me.FW1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 8)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = ResourceStrings.StringTable.GetString(10976)
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(927, 226)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        Me.Frame2.Text = ResourceStrings.StringTable.GetString(29452)
        '
        'FW4
        '
        Me.FW4.AutoSize = True
        Me.FW4.BackColor = System.Drawing.SystemColors.Control
        Me.FW4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.FW4.Cursor = System.Windows.Forms.Cursors.Default
        Me.FW4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FW4.Location = New System.Drawing.Point(30, 101)
        Me.FW4.Margin = New System.Windows.Forms.Padding(4)
        Me.FW4.Name = ResourceStrings.StringTable.GetString(172602)
        Me.FW4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FW4.Size = New System.Drawing.Size(161, 28)
        Me.FW4.TabIndex = 12
        Me.FW4.TabStop = True
        Me.FW4.Text = ResourceStrings.StringTable.GetString(22986)
        Me.FW4.UseVisualStyleBackColor = False
        '
        'chk_PLnotClosing
        '
        Me.chk_PLnotClosing.AutoSize = True
        Me.chk_PLnotClosing.Location = New System.Drawing.Point(471, 0)
        Me.chk_PLnotClosing.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_PLnotClosing.Name = ResourceStrings.StringTable.GetString(29534)
        Me.chk_PLnotClosing.Size = New System.Drawing.Size(474, 28)
        Me.chk_PLnotClosing.TabIndex = 49
        Me.chk_PLnotClosing.Text = ResourceStrings.StringTable.GetString(29570)
        Me.chk_PLnotClosing.UseVisualStyleBackColor = True
        Me.chk_PLnotClosing.Visible = False
        '
        'cZML
        '
        Me.cZML.AutoSize = True
        Me.cZML.Enabled = False
        Me.cZML.Location = New System.Drawing.Point(243, 101)
        Me.cZML.Name = ResourceStrings.StringTable.GetString(133662)
        Me.cZML.Size = New System.Drawing.Size(162, 28)
        Me.cZML.TabIndex = 0
        Me.cZML.Text = ResourceStrings.StringTable.GetString(11486)
        Me.cZML.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FoldR2)
        Me.GroupBox1.Controls.Add(Me.FoldR1)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(61, 128)
        Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
        Me.GroupBox1.Size = New System.Drawing.Size(846, 81)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'FoldR2
        '
        Me.FoldR2.AutoSize = True
        Me.FoldR2.Location = New System.Drawing.Point(461, 37)
        Me.FoldR2.Name = ResourceStrings.StringTable.GetString(663246)
        Me.FoldR2.Size = New System.Drawing.Size(281, 28)
        Me.FoldR2.TabIndex = 2
        Me.FoldR2.Text = ResourceStrings.StringTable.GetString(663262)
        Me.FoldR2.UseVisualStyleBackColor = True
        '
        'FoldR1
        '
        Me.FoldR1.AutoSize = True
        Me.FoldR1.Checked = True
        Me.FoldR1.Location = New System.Drawing.Point(30, 37)
        Me.FoldR1.Name = ResourceStrings.StringTable.GetString(663286)
        Me.FoldR1.Size = New System.Drawing.Size(401, 28)
        Me.FoldR1.TabIndex = 1
        Me.FoldR1.TabStop = True
        Me.FoldR1.Text = ResourceStrings.StringTable.GetString(663302)
        Me.FoldR1.UseVisualStyleBackColor = True
        '
        'FW3
        '
        Me.FW3.AutoSize = True
        Me.FW3.BackColor = System.Drawing.SystemColors.Control
        Me.FW3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.FW3.Cursor = System.Windows.Forms.Cursors.Default
        Me.FW3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FW3.Location = New System.Drawing.Point(522, 44)
        Me.FW3.Margin = New System.Windows.Forms.Padding(4)
        Me.FW3.Name = ResourceStrings.StringTable.GetString(29466)
        Me.FW3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FW3.Size = New System.Drawing.Size(305, 28)
        Me.FW3.TabIndex = 11
        Me.FW3.TabStop = True
        Me.FW3.Text = ResourceStrings.StringTable.GetString(29476)
        Me.FW3.UseVisualStyleBackColor = False
        '
        'FW2
        '
        Me.FW2.AutoSize = True
        Me.FW2.BackColor = System.Drawing.SystemColors.Control
        Me.FW2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.FW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.FW2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FW2.Location = New System.Drawing.Point(244, 44)
        Me.FW2.Margin = New System.Windows.Forms.Padding(4)
        Me.FW2.Name = ResourceStrings.StringTable.GetString(29502)
        Me.FW2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FW2.Size = New System.Drawing.Size(161, 28)
        Me.FW2.TabIndex = 10
        Me.FW2.TabStop = True
        Me.FW2.Text = ResourceStrings.StringTable.GetString(16058)
        Me.FW2.UseVisualStyleBackColor = False
        '
        'FW1
        '
        Me.FW1.AutoSize = True
        Me.FW1.BackColor = System.Drawing.SystemColors.Control
        Me.FW1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.FW1.Checked = True
        Me.FW1.Cursor = System.Windows.Forms.Cursors.Default
        Me.FW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FW1.Location = New System.Drawing.Point(30, 44)
        Me.FW1.Margin = New System.Windows.Forms.Padding(4)
        Me.FW1.Name = ResourceStrings.StringTable.GetString(29512)
        Me.FW1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FW1.Size = New System.Drawing.Size(137, 28)
        Me.FW1.TabIndex = 9
        Me.FW1.TabStop = True
        Me.FW1.Text = ResourceStrings.StringTable.GetString(29522)
        Me.FW1.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(642, 503)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4)
        Me.Command2.Name = ResourceStrings.StringTable.GetString(87060)
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(180, 64)
        Me.Command2.TabIndex = 14
        Me.Command2.Text = ResourceStrings.StringTable.GetString(6566)
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(78, 503)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4)
        Me.Command1.Name = ResourceStrings.StringTable.GetString(87080)
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(180, 64)
        Me.Command1.TabIndex = 13
        Me.Command1.Text = ResourceStrings.StringTable.GetString(8620)
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 242)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = ResourceStrings.StringTable.GetString(10698)
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(927, 92)
        Me.Frame1.TabIndex = 12
        Me.Frame1.TabStop = False
        Me.Frame1.Text = ResourceStrings.StringTable.GetString(663336)
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(522, 38)
        Me.Option2.Margin = New System.Windows.Forms.Padding(4)
        Me.Option2.Name = ResourceStrings.StringTable.GetString(10778)
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(137, 28)
        Me.Option2.TabIndex = 12
        Me.Option2.TabStop = True
        Me.Option2.Text = ResourceStrings.StringTable.GetString(663350)
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(243, 38)
        Me.Option1.Margin = New System.Windows.Forms.Padding(4)
        Me.Option1.Name = ResourceStrings.StringTable.GetString(10744)
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(137, 28)
        Me.Option1.TabIndex = 11
        Me.Option1.TabStop = True
        Me.Option1.Text = ResourceStrings.StringTable.GetString(663362)
        Me.Option1.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 478)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.ProgressBar1.Name = ResourceStrings.StringTable.GetString(10042)
        Me.ProgressBar1.Size = New System.Drawing.Size(927, 12)
        Me.ProgressBar1.TabIndex = 50
        Me.ProgressBar1.Visible = False
        '
        'DeleteBlankLinesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(943, 584)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.StringTable.GetString(663374)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(663392)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
