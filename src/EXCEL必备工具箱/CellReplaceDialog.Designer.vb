Namespace EXCEL必备工具箱
Partial Class CellReplaceDialog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.R5S1 = New System.Windows.Forms.TextBox
        Me.R4N2 = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.R8S1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.R8 = New System.Windows.Forms.RadioButton
        Me.R7S2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.R7S1 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.R7 = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.R6N1 = New System.Windows.Forms.NumericUpDown
        Me.R6S1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.R6 = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.R5N1 = New System.Windows.Forms.NumericUpDown
        Me.R5 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.R4N1 = New System.Windows.Forms.NumericUpDown
        Me.R4 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.R2N2 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.R2N1 = New System.Windows.Forms.NumericUpDown
        Me.R2 = New System.Windows.Forms.RadioButton
        Me.R1 = New System.Windows.Forms.RadioButton
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.FW3 = New System.Windows.Forms.RadioButton
        Me.FW2 = New System.Windows.Forms.RadioButton
        Me.FW1 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.HighlightCheck = New System.Windows.Forms.CheckBox
        Me.BorderCheck = New System.Windows.Forms.CheckBox
        Me.chk_PLnotClosing = New System.Windows.Forms.CheckBox
        Me.Frame1.SuspendLayout()
        CType(Me.R4N2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.R6N1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.R5N1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.R4N1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.R2N2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.R2N1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(430, 736)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(160, 60)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "恢复设置(&R)"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.R5S1)
        Me.Frame1.Controls.Add(Me.R4N2)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.R8S1)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.R8)
        Me.Frame1.Controls.Add(Me.R7S2)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.R7S1)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.R7)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.R6N1)
        Me.Frame1.Controls.Add(Me.R6S1)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.R6)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.R5N1)
        Me.Frame1.Controls.Add(Me.R5)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.R4N1)
        Me.Frame1.Controls.Add(Me.R4)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.R2N2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.R2N1)
        Me.Frame1.Controls.Add(Me.R2)
        Me.Frame1.Controls.Add(Me.R1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 94)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(848, 484)
        Me.Frame1.TabIndex = 28
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "当前工作表行号"
        '
        'R5S1
        '
        Me.R5S1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.R5S1.Location = New System.Drawing.Point(430, 200)
        Me.R5S1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R5S1.Name = "R5S1"
        Me.R5S1.Size = New System.Drawing.Size(96, 35)
        Me.R5S1.TabIndex = 27
        Me.R5S1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'R4N2
        '
        Me.R4N2.Location = New System.Drawing.Point(456, 138)
        Me.R4N2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R4N2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.R4N2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.R4N2.Name = "R4N2"
        Me.R4N2.Size = New System.Drawing.Size(100, 35)
        Me.R4N2.TabIndex = 14
        Me.R4N2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.R4N2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(472, 378)
        Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(0, 24)
        Me.Label14.TabIndex = 41
        '
        'R8S1
        '
        Me.R8S1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.R8S1.Location = New System.Drawing.Point(106, 368)
        Me.R8S1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R8S1.Name = "R8S1"
        Me.R8S1.Size = New System.Drawing.Size(96, 35)
        Me.R8S1.TabIndex = 40
        Me.R8S1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(220, 378)
        Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(478, 24)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "月度格式=““””开始日期--结束日期””，结果==""3月14日-20日"""
        '
        'R8
        '
        Me.R8.AutoSize = True
        Me.R8.Location = New System.Drawing.Point(34, 374)
        Me.R8.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R8.Name = "R8"
        Me.R8.Size = New System.Drawing.Size(65, 28)
        Me.R8.TabIndex = 38
        Me.R8.Text = "第八行变量："
        Me.R8.UseVisualStyleBackColor = True
        '
        'R7S2
        '
        Me.R7S2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.R7S2.Location = New System.Drawing.Point(266, 314)
        Me.R7S2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R7S2.Name = "R7S2"
        Me.R7S2.Size = New System.Drawing.Size(96, 35)
        Me.R7S2.TabIndex = 37
        Me.R7S2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(372, 322)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(226, 24)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "秒请等待其它程序运行完毕"
        '
        'R7S1
        '
        Me.R7S1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.R7S1.Location = New System.Drawing.Point(106, 314)
        Me.R7S1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R7S1.Name = "R7S1"
        Me.R7S1.Size = New System.Drawing.Size(96, 35)
        Me.R7S1.TabIndex = 34
        Me.R7S1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(220, 320)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 24)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "离开"
        '
        'R7
        '
        Me.R7.AutoSize = True
        Me.R7.Location = New System.Drawing.Point(34, 314)
        Me.R7.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R7.Name = "R7"
        Me.R7.Size = New System.Drawing.Size(65, 28)
        Me.R7.TabIndex = 32
        Me.R7.Text = "第八行变量："
        Me.R7.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(656, 266)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 24)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "自动恢复时间"
        '
        'R6N1
        '
        Me.R6N1.Location = New System.Drawing.Point(544, 260)
        Me.R6N1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R6N1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.R6N1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.R6N1.Name = "R6N1"
        Me.R6N1.Size = New System.Drawing.Size(100, 35)
        Me.R6N1.TabIndex = 30
        Me.R6N1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.R6N1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'R6S1
        '
        Me.R6S1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.R6S1.Location = New System.Drawing.Point(106, 260)
        Me.R6S1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R6S1.Name = "R6S1"
        Me.R6S1.Size = New System.Drawing.Size(96, 35)
        Me.R6S1.TabIndex = 29
        Me.R6S1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(218, 266)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(322, 24)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "使眼色运行前一定要选好，不然计时置零"
        '
        'R6
        '
        Me.R6.AutoSize = True
        Me.R6.Location = New System.Drawing.Point(34, 262)
        Me.R6.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R6.Name = "R6"
        Me.R6.Size = New System.Drawing.Size(65, 28)
        Me.R6.TabIndex = 24
        Me.R6.Text = "第八行变量："
        Me.R6.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(546, 206)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(202, 24)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "你最后一次选择的时间"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(48, 436)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(454, 24)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "月度格式=““””开始日期--结束日期””，结果==""3月14日-20日"""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(238, 208)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(178, 24)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "如果未更改过就恢复缺省设置的时间"
        '
        'R5N1
        '
        Me.R5N1.Location = New System.Drawing.Point(134, 204)
        Me.R5N1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R5N1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.R5N1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.R5N1.Name = "R5N1"
        Me.R5N1.Size = New System.Drawing.Size(100, 35)
        Me.R5N1.TabIndex = 17
        Me.R5N1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.R5N1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'R5
        '
        Me.R5.AutoSize = True
        Me.R5.Location = New System.Drawing.Point(34, 208)
        Me.R5.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R5.Name = "R5"
        Me.R5.Size = New System.Drawing.Size(89, 28)
        Me.R5.TabIndex = 16
        Me.R5.Text = "定时刷新:      每隔"
        Me.R5.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(572, 146)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 24)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "秒更新一次"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(236, 148)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(202, 24)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "红色"
        '
        'R4N1
        '
        Me.R4N1.Location = New System.Drawing.Point(132, 138)
        Me.R4N1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R4N1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.R4N1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.R4N1.Name = "R4N1"
        Me.R4N1.Size = New System.Drawing.Size(100, 35)
        Me.R4N1.TabIndex = 12
        Me.R4N1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.R4N1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'R4
        '
        Me.R4.AutoSize = True
        Me.R4.Location = New System.Drawing.Point(34, 142)
        Me.R4.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R4.Name = "R4"
        Me.R4.Size = New System.Drawing.Size(89, 28)
        Me.R4.TabIndex = 11
        Me.R4.Text = "定时刷新:      每隔"
        Me.R4.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(550, 94)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "自动恢复时间"
        '
        'R2N2
        '
        Me.R2N2.Location = New System.Drawing.Point(428, 86)
        Me.R2N2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R2N2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.R2N2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.R2N2.Name = "R2N2"
        Me.R2N2.Size = New System.Drawing.Size(100, 35)
        Me.R2N2.TabIndex = 4
        Me.R2N2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.R2N2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(234, 92)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "需要时更新窗口"
        '
        'R2N1
        '
        Me.R2N1.Location = New System.Drawing.Point(130, 86)
        Me.R2N1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R2N1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.R2N1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.R2N1.Name = "R2N1"
        Me.R2N1.Size = New System.Drawing.Size(100, 35)
        Me.R2N1.TabIndex = 2
        Me.R2N1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.R2N1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'R2
        '
        Me.R2.AutoSize = True
        Me.R2.Location = New System.Drawing.Point(32, 90)
        Me.R2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R2.Name = "R2"
        Me.R2.Size = New System.Drawing.Size(89, 28)
        Me.R2.TabIndex = 1
        Me.R2.Text = "定时刷新:      每隔"
        Me.R2.UseVisualStyleBackColor = True
        '
        'R1
        '
        Me.R1.AutoSize = True
        Me.R1.Checked = True
        Me.R1.Location = New System.Drawing.Point(32, 40)
        Me.R1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.R1.Name = "R1"
        Me.R1.Size = New System.Drawing.Size(137, 28)
        Me.R1.TabIndex = 0
        Me.R1.TabStop = True
        Me.R1.Text = "F:F"
        Me.R1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(598, 736)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(160, 60)
        Me.Command2.TabIndex = 32
        Me.Command2.Text = "定时自动恢复计时"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(198, 736)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(174, 60)
        Me.Command1.TabIndex = 31
        Me.Command1.Text = "恢复计算,锁定行、列、滚动条 需要时更新窗口"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.FW3)
        Me.Frame2.Controls.Add(Me.FW2)
        Me.Frame2.Controls.Add(Me.FW1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(10, 8)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(840, 82)
        Me.Frame2.TabIndex = 27
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "未启动检查目标文件复制到窗帘窗口"
        '
        'FW3
        '
        Me.FW3.AutoSize = True
        Me.FW3.BackColor = System.Drawing.SystemColors.Control
        Me.FW3.Cursor = System.Windows.Forms.Cursors.Default
        Me.FW3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FW3.Location = New System.Drawing.Point(382, 34)
        Me.FW3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FW3.Name = "FW3"
        Me.FW3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FW3.Size = New System.Drawing.Size(305, 28)
        Me.FW3.TabIndex = 7
        Me.FW3.Text = ""
        Me.FW3.UseVisualStyleBackColor = False
        '
        'FW2
        '
        Me.FW2.AutoSize = True
        Me.FW2.BackColor = System.Drawing.SystemColors.Control
        Me.FW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.FW2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FW2.Location = New System.Drawing.Point(192, 34)
        Me.FW2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FW2.Name = "FW2"
        Me.FW2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FW2.Size = New System.Drawing.Size(161, 28)
        Me.FW2.TabIndex = 6
        Me.FW2.Text = ""
        Me.FW2.UseVisualStyleBackColor = False
        '
        'FW1
        '
        Me.FW1.AutoSize = True
        Me.FW1.BackColor = System.Drawing.SystemColors.Control
        Me.FW1.Checked = True
        Me.FW1.Cursor = System.Windows.Forms.Cursors.Default
        Me.FW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FW1.Location = New System.Drawing.Point(14, 34)
        Me.FW1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FW1.Name = "FW1"
        Me.FW1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FW1.Size = New System.Drawing.Size(137, 28)
        Me.FW1.TabIndex = 5
        Me.FW1.TabStop = True
        Me.FW1.Text = ""
        Me.FW1.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton7)
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 638)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6, 4, 6, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6, 4, 6, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(848, 88)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "未关闭文件检查"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton7.Location = New System.Drawing.Point(374, 36)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(6, 4, 6, 4)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(233, 28)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "检查未关闭文件，无则显示计数"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton6.Location = New System.Drawing.Point(26, 38)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(6, 4, 6, 4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(233, 28)
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.Text = "不检查"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'HighlightCheck
        '
        Me.HighlightCheck.AutoSize = True
        Me.HighlightCheck.Checked = True
        Me.HighlightCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HighlightCheck.Location = New System.Drawing.Point(38, 594)
        Me.HighlightCheck.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.HighlightCheck.Name = "cHLGS"
        Me.HighlightCheck.Size = New System.Drawing.Size(258, 28)
        Me.HighlightCheck.TabIndex = 35
        Me.HighlightCheck.Text = ""
        Me.HighlightCheck.UseVisualStyleBackColor = True
        '
        'BorderCheck
        '
        Me.BorderCheck.AutoSize = True
        Me.BorderCheck.Checked = True
        Me.BorderCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BorderCheck.Location = New System.Drawing.Point(392, 596)
        Me.BorderCheck.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.BorderCheck.Name = "cBL"
        Me.BorderCheck.Size = New System.Drawing.Size(282, 28)
        Me.BorderCheck.TabIndex = 36
        Me.BorderCheck.Text = "、"
        Me.BorderCheck.UseVisualStyleBackColor = True
        '
        'chk_PLnotClosing
        '
        Me.chk_PLnotClosing.AutoSize = True
        Me.chk_PLnotClosing.Location = New System.Drawing.Point(884, 760)
        Me.chk_PLnotClosing.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chk_PLnotClosing.Name = "chk_PLnotClosing"
        Me.chk_PLnotClosing.Size = New System.Drawing.Size(474, 28)
        Me.chk_PLnotClosing.TabIndex = 49
        Me.chk_PLnotClosing.Text = "启动实时监视未关闭目标文件复制到窗体窗口"
        Me.chk_PLnotClosing.UseVisualStyleBackColor = True
        Me.chk_PLnotClosing.Visible = False
        '
        'CellReplaceDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(872, 806)
        Me.Controls.Add(Me.chk_PLnotClosing)
        Me.Controls.Add(Me.BorderCheck)
        Me.Controls.Add(Me.HighlightCheck)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZFCDX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "工作表设置"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.R4N2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.R6N1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.R5N1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.R4N1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.R2N2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.R2N1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents R5S1 As System.Windows.Forms.TextBox
    Friend WithEvents R4N2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents R8S1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents R8 As System.Windows.Forms.RadioButton
    Friend WithEvents R7S2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents R7S1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents R7 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents R6N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents R6S1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents R6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents R5N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents R5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents R4N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents R4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents R2N2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents R2N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents R2 As System.Windows.Forms.RadioButton
    Friend WithEvents R1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents HighlightCheck As System.Windows.Forms.CheckBox
    Friend WithEvents BorderCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chk_PLnotClosing As System.Windows.Forms.CheckBox
End Class
End Namespace
