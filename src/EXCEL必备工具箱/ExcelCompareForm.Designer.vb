Namespace EXCEL必备工具箱
Partial Class ExcelCompareForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Check4 = New System.Windows.Forms.CheckBox
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.YS = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.按区域比较 = New System.Windows.Forms.TabPage
        Me.XZQY2 = New System.Windows.Forms.Label
        Me.XZQY1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.按工作表比较 = New System.Windows.Forms.TabPage
        Me.C1 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Option4 = New System.Windows.Forms.RadioButton
        Me.Option3 = New System.Windows.Forms.RadioButton
        Me.C2 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.按工作簿比较 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.MBWD = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.按区域比较.SuspendLayout()
        Me.按工作表比较.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.按工作簿比较.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(58, 686)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(198, 60)
        Me.Command2.TabIndex = 30
        Me.Command2.Text = "合并后的文件"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(594, 686)
        Me.Command3.Margin = New System.Windows.Forms.Padding(4)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(214, 60)
        Me.Command3.TabIndex = 31
        Me.Command3.Text = "开始比较"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Check4)
        Me.Frame5.Controls.Add(Me.Check3)
        Me.Frame5.Controls.Add(Me.Check2)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(14, 438)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(852, 106)
        Me.Frame5.TabIndex = 35
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "两工作表包含的范围不一致"
        '
        'Check4
        '
        Me.Check4.AutoSize = True
        Me.Check4.BackColor = System.Drawing.SystemColors.Control
        Me.Check4.Checked = True
        Me.Check4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check4.Location = New System.Drawing.Point(482, 52)
        Me.Check4.Margin = New System.Windows.Forms.Padding(4)
        Me.Check4.Name = "Check4"
        Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check4.Size = New System.Drawing.Size(306, 28)
        Me.Check4.TabIndex = 32
        Me.Check4.Text = "两工作表起始单元格相同"
        Me.Check4.UseVisualStyleBackColor = False
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.BackColor = System.Drawing.SystemColors.Control
        Me.Check3.Checked = True
        Me.Check3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(244, 52)
        Me.Check3.Margin = New System.Windows.Forms.Padding(4)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(138, 28)
        Me.Check3.TabIndex = 31
        Me.Check3.Text = "单元格内文字顺序不敏感"
        Me.Check3.UseVisualStyleBackColor = False
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Checked = True
        Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(42, 52)
        Me.Check2.Margin = New System.Windows.Forms.Padding(4)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(114, 28)
        Me.Check2.TabIndex = 30
        Me.Check2.Text = "大小写敏感"
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Option1)
        Me.Frame4.Controls.Add(Me.Option2)
        Me.Frame4.Controls.Add(Me.Label3)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 324)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(854, 106)
        Me.Frame4.TabIndex = 34
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "结果在纵横排列上与原行列相反	"
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(46, 48)
        Me.Option1.Margin = New System.Windows.Forms.Padding(4)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(257, 28)
        Me.Option1.TabIndex = 24
        Me.Option1.TabStop = True
        Me.Option1.Text = "按工作表建立规则"
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Checked = True
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(484, 48)
        Me.Option2.Margin = New System.Windows.Forms.Padding(4)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(233, 28)
        Me.Option2.TabIndex = 23
        Me.Option2.TabStop = True
        Me.Option2.Text = "按工作簿建立规则"
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 44)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(124, 36)
        Me.Label3.TabIndex = 12
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Command1)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.YS)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 558)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(856, 112)
        Me.Frame1.TabIndex = 33
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "拖放需要BOM表的数据源文件"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(238, 36)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(226, 64)
        Me.Command1.TabIndex = 29
        Me.Command1.Text = "标准文件"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(14, 54)
        Me.Check1.Margin = New System.Windows.Forms.Padding(4)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(210, 28)
        Me.Check1.TabIndex = 13
        Me.Check1.Text = "相同不比较"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'YS
        '
        Me.YS.BackColor = System.Drawing.SystemColors.Control
        Me.YS.Cursor = System.Windows.Forms.Cursors.Default
        Me.YS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YS.Location = New System.Drawing.Point(488, 40)
        Me.YS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.YS.Name = "YS"
        Me.YS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YS.Size = New System.Drawing.Size(340, 52)
        Me.YS.TabIndex = 7
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.按区域比较)
        Me.TabControl1.Controls.Add(Me.按工作表比较)
        Me.TabControl1.Controls.Add(Me.按工作簿比较)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabControl1.ItemSize = New System.Drawing.Size(42, 25)
        Me.TabControl1.Location = New System.Drawing.Point(8, 4)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(858, 310)
        Me.TabControl1.TabIndex = 32
        '
        '按区域比较
        '
        Me.按区域比较.BackColor = System.Drawing.SystemColors.Window
        Me.按区域比较.Controls.Add(Me.XZQY2)
        Me.按区域比较.Controls.Add(Me.XZQY1)
        Me.按区域比较.Controls.Add(Me.Label5)
        Me.按区域比较.Location = New System.Drawing.Point(8, 33)
        Me.按区域比较.Margin = New System.Windows.Forms.Padding(4)
        Me.按区域比较.Name = "按区域比较"
        Me.按区域比较.Padding = New System.Windows.Forms.Padding(4)
        Me.按区域比较.Size = New System.Drawing.Size(842, 269)
        Me.按区域比较.TabIndex = 2
        Me.按区域比较.Text = "按区域比较"
        '
        'XZQY2
        '
        Me.XZQY2.BackColor = System.Drawing.SystemColors.Control
        Me.XZQY2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.XZQY2.Cursor = System.Windows.Forms.Cursors.Default
        Me.XZQY2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XZQY2.Location = New System.Drawing.Point(300, 36)
        Me.XZQY2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.XZQY2.Name = "XZQY2"
        Me.XZQY2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XZQY2.Size = New System.Drawing.Size(264, 46)
        Me.XZQY2.TabIndex = 27
        Me.XZQY2.Text = "拖到此处"
        Me.XZQY2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'XZQY1
        '
        Me.XZQY1.BackColor = System.Drawing.SystemColors.Control
        Me.XZQY1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.XZQY1.Cursor = System.Windows.Forms.Cursors.Default
        Me.XZQY1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XZQY1.Location = New System.Drawing.Point(22, 36)
        Me.XZQY1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.XZQY1.Name = "XZQY1"
        Me.XZQY1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XZQY1.Size = New System.Drawing.Size(264, 46)
        Me.XZQY1.TabIndex = 26
        Me.XZQY1.Text = "拖到此处"
        Me.XZQY1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(8, 126)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(818, 98)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = ""
        '
        '按工作表比较
        '
        Me.按工作表比较.BackColor = System.Drawing.SystemColors.Window
        Me.按工作表比较.Controls.Add(Me.C1)
        Me.按工作表比较.Controls.Add(Me.Label4)
        Me.按工作表比较.Controls.Add(Me.GroupBox2)
        Me.按工作表比较.Location = New System.Drawing.Point(8, 33)
        Me.按工作表比较.Margin = New System.Windows.Forms.Padding(4)
        Me.按工作表比较.Name = "按工作表比较"
        Me.按工作表比较.Size = New System.Drawing.Size(842, 269)
        Me.按工作表比较.TabIndex = 3
        Me.按工作表比较.Text = "按工作表比较"
        '
        'C1
        '
        Me.C1.BackColor = System.Drawing.SystemColors.Window
        Me.C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.C1.Location = New System.Drawing.Point(272, 24)
        Me.C1.Margin = New System.Windows.Forms.Padding(4)
        Me.C1.Name = "C1"
        Me.C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.C1.Size = New System.Drawing.Size(390, 32)
        Me.C1.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(28, 30)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(70, 24)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "标准表"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Option4)
        Me.GroupBox2.Controls.Add(Me.Option3)
        Me.GroupBox2.Controls.Add(Me.C2)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(18, 76)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(802, 152)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'Option4
        '
        Me.Option4.AutoSize = True
        Me.Option4.BackColor = System.Drawing.SystemColors.Control
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(254, 44)
        Me.Option4.Margin = New System.Windows.Forms.Padding(4)
        Me.Option4.Name = "Option4"
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(185, 28)
        Me.Option4.TabIndex = 21
        Me.Option4.TabStop = True
        Me.Option4.Text = "保留表头行和列，在首行和首列展示建立规则的标准"
        Me.Option4.UseVisualStyleBackColor = False
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Checked = True
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(28, 44)
        Me.Option3.Margin = New System.Windows.Forms.Padding(4)
        Me.Option3.Name = "Option3"
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(185, 28)
        Me.Option3.TabIndex = 22
        Me.Option3.TabStop = True
        Me.Option3.Text = "按区域建立规则"
        Me.Option3.UseVisualStyleBackColor = False
        '
        'C2
        '
        Me.C2.BackColor = System.Drawing.SystemColors.Window
        Me.C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.C2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.C2.Location = New System.Drawing.Point(254, 94)
        Me.C2.Margin = New System.Windows.Forms.Padding(4)
        Me.C2.Name = ""
        Me.C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.C2.Size = New System.Drawing.Size(390, 32)
        Me.C2.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(28, 100)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(178, 24)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = ""
        '
        '按工作簿比较
        '
        Me.按工作簿比较.AllowDrop = True
        Me.按工作簿比较.BackColor = System.Drawing.SystemColors.Window
        Me.按工作簿比较.Controls.Add(Me.Button1)
        Me.按工作簿比较.Controls.Add(Me.MBWD)
        Me.按工作簿比较.Controls.Add(Me.Label7)
        Me.按工作簿比较.Controls.Add(Me.Label6)
        Me.按工作簿比较.Location = New System.Drawing.Point(8, 33)
        Me.按工作簿比较.Margin = New System.Windows.Forms.Padding(4)
        Me.按工作簿比较.Name = "按工作簿比较"
        Me.按工作簿比较.Size = New System.Drawing.Size(842, 269)
        Me.按工作簿比较.TabIndex = 4
        Me.按工作簿比较.Text = "按工作簿比较"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(152, 74)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = ""
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(316, 66)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = ""
        Me.Button1.UseVisualStyleBackColor = False
        '
        'MBWD
        '
        Me.MBWD.AllowDrop = True
        Me.MBWD.AutoSize = True
        Me.MBWD.BackColor = System.Drawing.SystemColors.Control
        Me.MBWD.Cursor = System.Windows.Forms.Cursors.Default
        Me.MBWD.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MBWD.ForeColor = System.Drawing.Color.Blue
        Me.MBWD.Location = New System.Drawing.Point(38, 166)
        Me.MBWD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MBWD.Name = "MBWD"
        Me.MBWD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MBWD.Size = New System.Drawing.Size(466, 48)
        Me.MBWD.TabIndex = 31
        Me.MBWD.Text = ""
        Me.MBWD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(20, 96)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(130, 24)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(18, 18)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(262, 24)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = ""
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(338, 686)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = ""
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(182, 60)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = ""
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ExcelCompareForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command3
        Me.ClientSize = New System.Drawing.Size(874, 760)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BGBJ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.TopMost = True
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.按区域比较.ResumeLayout(False)
        Me.按工作表比较.ResumeLayout(False)
        Me.按工作表比较.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.按工作簿比较.ResumeLayout(False)
        Me.按工作簿比较.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
