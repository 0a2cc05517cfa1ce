Namespace EXCEL必备工具箱
Partial Public Class AddTextToCellsForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。不能使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.OnlyValue = New System.Windows.Forms.CheckBox()
        Me.OnlyFormula = New System.Windows.Forms.CheckBox()
        Me.Oformula = New System.Windows.Forms.RadioButton()
        Me.OValue = New System.Windows.Forms.RadioButton()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.ClearRadioButton = New System.Windows.Forms.RadioButton()
        Me.ReplaceRadioButton = New System.Windows.Forms.RadioButton()
        Me.AppendRadioButton = New System.Windows.Forms.RadioButton()
        Me.chk_PLnotClosing = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cBlankCell = New System.Windows.Forms.CheckBox()
        Me.cKJ = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.N1 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cQM = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.N2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cHM = New System.Windows.Forms.CheckBox()
        Me.GStoText = New System.Windows.Forms.CheckBox()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.N1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.N2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.GStoText)
        Me.Frame3.Controls.Add(Me.OnlyValue)
        Me.Frame3.Controls.Add(Me.OnlyFormula)
        Me.Frame3.Controls.Add(Me.Oformula)
        Me.Frame3.Controls.Add(Me.OValue)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(14, 430)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(1116, 98)
        Me.Frame3.TabIndex = 21
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "其他选项"
        '
        'OnlyValue
        '
        Me.OnlyValue.AutoSize = True
        Me.OnlyValue.Checked = True
        Me.OnlyValue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OnlyValue.Location = New System.Drawing.Point(148, 46)
        Me.OnlyValue.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.OnlyValue.Name = "OnlyValue"
        Me.OnlyValue.Size = New System.Drawing.Size(234, 28)
        Me.OnlyValue.TabIndex = 17
        Me.OnlyValue.Text = "数值"
        Me.OnlyValue.UseVisualStyleBackColor = True
        '
        'OnlyFormula
        '
        Me.OnlyFormula.AutoSize = True
        Me.OnlyFormula.Checked = True
        Me.OnlyFormula.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OnlyFormula.Enabled = False
        Me.OnlyFormula.Location = New System.Drawing.Point(874, 47)
        Me.OnlyFormula.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.OnlyFormula.Name = "OnlyFormula"
        Me.OnlyFormula.Size = New System.Drawing.Size(234, 28)
        Me.OnlyFormula.TabIndex = 16
        Me.OnlyFormula.Text = "公式"
        Me.OnlyFormula.UseVisualStyleBackColor = True
        '
        'Oformula
        '
        Me.Oformula.AutoSize = True
        Me.Oformula.BackColor = System.Drawing.SystemColors.Control
        Me.Oformula.Cursor = System.Windows.Forms.Cursors.Default
        Me.Oformula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Oformula.Location = New System.Drawing.Point(712, 45)
        Me.Oformula.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Oformula.Name = "Oformula"
        Me.Oformula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Oformula.Size = New System.Drawing.Size(137, 28)
        Me.Oformula.TabIndex = 14
        Me.Oformula.TabStop = True
        Me.Oformula.Text = ""
        Me.Oformula.UseVisualStyleBackColor = False
        '
        'OValue
        '
        Me.OValue.AutoSize = True
        Me.OValue.BackColor = System.Drawing.SystemColors.Control
        Me.OValue.Checked = True
        Me.OValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.OValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OValue.Location = New System.Drawing.Point(20, 46)
        Me.OValue.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OValue.Name = "OValue"
        Me.OValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OValue.Size = New System.Drawing.Size(113, 28)
        Me.OValue.TabIndex = 13
        Me.OValue.TabStop = True
        Me.OValue.Text = ""
        Me.OValue.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(412, 34)
        Me.Text1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(672, 35)
        Me.Text1.TabIndex = 15
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(676, 638)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(168, 64)
        Me.Command2.TabIndex = 25
        Me.Command2.Text = "执行(&O)"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(94, 638)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(164, 64)
        Me.Command1.TabIndex = 24
        Me.Command1.Text = "关闭(&C)"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(326, 638)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(176, 64)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "生成图表"
        Me.ToolTip1.SetToolTip(Me.Button1, "")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.ClearRadioButton)
        Me.Frame2.Controls.Add(Me.ReplaceRadioButton)
        Me.Frame2.Controls.Add(Me.AppendRadioButton)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(20, 8)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(1110, 82)
        Me.Frame2.TabIndex = 19
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "后续处理"
        '
        'FW3
        '
        Me.ClearRadioButton.AutoSize = True
        Me.ClearRadioButton.BackColor = System.Drawing.SystemColors.Control
        Me.ClearRadioButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearRadioButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearRadioButton.Location = New System.Drawing.Point(568, 28)
        Me.ClearRadioButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ClearRadioButton.Name = "FW3"
        Me.ClearRadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearRadioButton.Size = New System.Drawing.Size(305, 28)
        Me.ClearRadioButton.TabIndex = 7
        Me.ClearRadioButton.Text = "将文本型数字转化为数值型（&T）"
        Me.ClearRadioButton.UseVisualStyleBackColor = False
        '
        'FW2
        '
        Me.ReplaceRadioButton.AutoSize = True
        Me.ReplaceRadioButton.BackColor = System.Drawing.SystemColors.Control
        Me.ReplaceRadioButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReplaceRadioButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReplaceRadioButton.Location = New System.Drawing.Point(300, 28)
        Me.ReplaceRadioButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ReplaceRadioButton.Name = "FW2"
        Me.ReplaceRadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReplaceRadioButton.Size = New System.Drawing.Size(161, 28)
        Me.ReplaceRadioButton.TabIndex = 6
        Me.ReplaceRadioButton.Text = "仅复制可见区域数据"
        Me.ReplaceRadioButton.UseVisualStyleBackColor = False
        '
        'FW1
        '
        Me.AppendRadioButton.AutoSize = True
        Me.AppendRadioButton.BackColor = System.Drawing.SystemColors.Control
        Me.AppendRadioButton.Checked = True
        Me.AppendRadioButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AppendRadioButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AppendRadioButton.Location = New System.Drawing.Point(14, 28)
        Me.AppendRadioButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.AppendRadioButton.Name = "FW1"
        Me.AppendRadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AppendRadioButton.Size = New System.Drawing.Size(137, 28)
        Me.AppendRadioButton.TabIndex = 5
        Me.AppendRadioButton.TabStop = True
        Me.AppendRadioButton.Text = "所有数据"
        Me.AppendRadioButton.UseVisualStyleBackColor = False
        '
        'chk_PLnotClosing
        '
        Me.chk_PLnotClosing.AutoSize = True
        Me.chk_PLnotClosing.Location = New System.Drawing.Point(888, 546)
        Me.chk_PLnotClosing.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chk_PLnotClosing.Name = "chk_PLnotClosing"
        Me.chk_PLnotClosing.Size = New System.Drawing.Size(474, 28)
        Me.chk_PLnotClosing.TabIndex = 49
        Me.chk_PLnotClosing.Text = "批量处理多表后不要关闭工作簿"
        Me.chk_PLnotClosing.UseVisualStyleBackColor = True
        Me.chk_PLnotClosing.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(284, 594)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(670, 24)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "已选中的内容"
        '
        'cBlankCell
        '
        Me.cBlankCell.AutoSize = True
        Me.cBlankCell.Location = New System.Drawing.Point(16, 592)
        Me.cBlankCell.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cBlankCell.Name = "cBlankCell"
        Me.cBlankCell.Size = New System.Drawing.Size(258, 28)
        Me.cBlankCell.TabIndex = 51
        Me.cBlankCell.Text = "不合计空单元格（&Z）"
        Me.cBlankCell.UseVisualStyleBackColor = True
        '
        'cKJ
        '
        Me.cKJ.AutoSize = True
        Me.cKJ.Checked = True
        Me.cKJ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cKJ.Location = New System.Drawing.Point(14, 546)
        Me.cKJ.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cKJ.Name = "cKJ"
        Me.cKJ.Size = New System.Drawing.Size(522, 28)
        Me.cKJ.TabIndex = 52
        Me.cKJ.Text = "生成合计行时所在行减去1的行号处为小计行（&K）"
        Me.cKJ.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Text1)
        Me.GroupBox1.Controls.Add(Me.N1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 138)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(1110, 144)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(22, 98)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(802, 24)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "无任何变化，而"
        '
        'N1
        '
        Me.N1.Location = New System.Drawing.Point(106, 36)
        Me.N1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.N1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.N1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N1.Name = "N1"
        Me.N1.Size = New System.Drawing.Size(98, 35)
        Me.N1.TabIndex = 13
        Me.N1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.N1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(216, 42)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(202, 24)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "开始到第"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 44)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 24)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "从第一行"
        '
        'cQM
        '
        Me.cQM.AutoSize = True
        Me.cQM.Location = New System.Drawing.Point(56, 108)
        Me.cQM.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cQM.Name = "cQM"
        Me.cQM.Size = New System.Drawing.Size(186, 28)
        Me.cQM.TabIndex = 54
        Me.cQM.Text = "是否生成合计行（&Q）"
        Me.cQM.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Text2)
        Me.GroupBox2.Controls.Add(Me.N2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 328)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox2.Size = New System.Drawing.Size(1116, 86)
        Me.GroupBox2.TabIndex = 54
        Me.GroupBox2.TabStop = False
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(452, 30)
        Me.Text2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(638, 35)
        Me.Text2.TabIndex = 15
        '
        'N2
        '
        Me.N2.Location = New System.Drawing.Point(146, 32)
        Me.N2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.N2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.N2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N2.Name = "N2"
        Me.N2.Size = New System.Drawing.Size(98, 35)
        Me.N2.TabIndex = 13
        Me.N2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.N2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(256, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 24)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "的数据。例如："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 40)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 24)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "该函数的作用是提取"
        '
        'cHM
        '
        Me.cHM.AutoSize = True
        Me.cHM.Location = New System.Drawing.Point(50, 300)
        Me.cHM.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cHM.Name = "cHM"
        Me.cHM.Size = New System.Drawing.Size(186, 28)
        Me.cHM.TabIndex = 54
        Me.cHM.Text = ""
        Me.cHM.UseVisualStyleBackColor = True
        '
        'GStoText
        '
        Me.GStoText.AutoSize = True
        Me.GStoText.Location = New System.Drawing.Point(392, 45)
        Me.GStoText.Name = "GStoText"
        Me.GStoText.Size = New System.Drawing.Size(210, 28)
        Me.GStoText.TabIndex = 18
        Me.GStoText.Text = "数字转换为文本"
        Me.GStoText.UseVisualStyleBackColor = True
        '
        'AddTextToCellsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(1148, 722)
        Me.Controls.Add(Me.cQM)
        Me.Controls.Add(Me.cHM)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cKJ)
        Me.Controls.Add(Me.cBlankCell)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chk_PLnotClosing)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.MaximizeBox = False
        Me.Name = "ZJDYGNR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.N1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.N2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
