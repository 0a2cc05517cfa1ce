Namespace EXCEL必备工具箱
Partial Class ColumnLayoutForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.YL_TYBT = New System.Windows.Forms.Button()
        Me.YL_Exit = New System.Windows.Forms.Button()
        Me.YL_FL = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.YL_LastH = New System.Windows.Forms.NumericUpDown()
        Me.YL_StartH = New System.Windows.Forms.NumericUpDown()
        Me.MaxHourBox = New System.Windows.Forms.NumericUpDown()
        Me.MinLengthBox = New System.Windows.Forms.NumericUpDown()
        Me.YL_MYLS = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.YL_新增工作表 = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.YL_DYYL = New System.Windows.Forms.CheckBox()
        Me.YL_分页符 = New System.Windows.Forms.CheckBox()
        Me.YL_缩放 = New System.Windows.Forms.CheckBox()
        Me.YL_每页独立表头 = New System.Windows.Forms.CheckBox()
        Me.YL_清除公式 = New System.Windows.Forms.CheckBox()
        Me.YL_链接方式 = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.YL_Help = New System.Windows.Forms.Button()
        Me.DL_Help = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Group3Box = New System.Windows.Forms.GroupBox()
        Me.DL_MLLS = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.EnableButtonCheck = New System.Windows.Forms.CheckBox()
        Me.Group2Box = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SecondButtonBox = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.FirstButtonBox = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DL_grp1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DL_QY = New System.Windows.Forms.TextBox()
        Me.DL_QYselect = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DL_SL = New System.Windows.Forms.Button()
        Me.DL_QD = New System.Windows.Forms.Button()
        Me.DL_exit = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        CType(Me.YL_LastH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YL_StartH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinLengthBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YL_MYLS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Group3Box.SuspendLayout()
        CType(Me.DL_MLLS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group2Box.SuspendLayout()
        CType(Me.SecondButtonBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstButtonBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DL_grp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'YL_TYBT
        '
        Me.YL_TYBT.BackColor = System.Drawing.SystemColors.Control
        Me.YL_TYBT.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_TYBT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_TYBT.Location = New System.Drawing.Point(97, 216)
        Me.YL_TYBT.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_TYBT.Name = "YL_TYBT"
        Me.YL_TYBT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_TYBT.Size = New System.Drawing.Size(109, 31)
        Me.YL_TYBT.TabIndex = 22
        Me.YL_TYBT.Text = "不清(&N)"
        Me.YL_TYBT.UseVisualStyleBackColor = False
        '
        'YL_Exit
        '
        Me.YL_Exit.BackColor = System.Drawing.SystemColors.Control
        Me.YL_Exit.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.YL_Exit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_Exit.Location = New System.Drawing.Point(308, 216)
        Me.YL_Exit.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_Exit.Name = "YL_Exit"
        Me.YL_Exit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_Exit.Size = New System.Drawing.Size(91, 31)
        Me.YL_Exit.TabIndex = 21
        Me.YL_Exit.Text = "退出"
        Me.YL_Exit.UseVisualStyleBackColor = False
        '
        'YL_FL
        '
        Me.YL_FL.BackColor = System.Drawing.SystemColors.Control
        Me.YL_FL.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_FL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_FL.Location = New System.Drawing.Point(10, 216)
        Me.YL_FL.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_FL.Name = "YL_FL"
        Me.YL_FL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_FL.Size = New System.Drawing.Size(83, 31)
        Me.YL_FL.TabIndex = 20
        Me.YL_FL.Text = "执行(&Z)"
        Me.YL_FL.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.YL_LastH)
        Me.Frame1.Controls.Add(Me.YL_StartH)
        Me.Frame1.Controls.Add(Me.MaxHourBox)
        Me.Frame1.Controls.Add(Me.MinLengthBox)
        Me.Frame1.Controls.Add(Me.YL_MYLS)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 5)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(187, 158)
        Me.Frame1.TabIndex = 23
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "首页"
        '
        'YL_LastH
        '
        Me.YL_LastH.Location = New System.Drawing.Point(101, 130)
        Me.YL_LastH.Maximum = New Decimal(New Integer() {1050000, 0, 0, 0})
        Me.YL_LastH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.YL_LastH.Name = "YL_LastH"
        Me.YL_LastH.Size = New System.Drawing.Size(62, 21)
        Me.YL_LastH.TabIndex = 23
        Me.YL_LastH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.YL_LastH.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'YL_StartH
        '
        Me.YL_StartH.Location = New System.Drawing.Point(101, 102)
        Me.YL_StartH.Maximum = New Decimal(New Integer() {1050000, 0, 0, 0})
        Me.YL_StartH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.YL_StartH.Name = "YL_StartH"
        Me.YL_StartH.Size = New System.Drawing.Size(62, 21)
        Me.YL_StartH.TabIndex = 22
        Me.YL_StartH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.YL_StartH.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MaxHourBox
        '
        Me.MaxHourBox.Location = New System.Drawing.Point(101, 75)
        Me.MaxHourBox.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.MaxHourBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MaxHourBox.Name = "YL_MYHS"
        Me.MaxHourBox.Size = New System.Drawing.Size(62, 21)
        Me.MaxHourBox.TabIndex = 21
        Me.MaxHourBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MaxHourBox.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'MinLengthBox
        '
        Me.MinLengthBox.Location = New System.Drawing.Point(101, 45)
        Me.MinLengthBox.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.MinLengthBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MinLengthBox.Name = "YL_MLLS"
        Me.MinLengthBox.Size = New System.Drawing.Size(62, 21)
        Me.MinLengthBox.TabIndex = 20
        Me.MinLengthBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinLengthBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'YL_MYLS
        '
        Me.YL_MYLS.Location = New System.Drawing.Point(101, 17)
        Me.YL_MYLS.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.YL_MYLS.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.YL_MYLS.Name = "YL_MYLS"
        Me.YL_MYLS.Size = New System.Drawing.Size(62, 21)
        Me.YL_MYLS.TabIndex = 19
        Me.YL_MYLS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.YL_MYLS.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 132)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "末行行数："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(11, 104)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "合并居中：苏州："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(11, 79)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "匹配列数高度："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(11, 47)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "每页行数："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "最后行数："
        '
        'YL_新增工作表
        '
        Me.YL_新增工作表.AutoSize = True
        Me.YL_新增工作表.BackColor = System.Drawing.SystemColors.Control
        Me.YL_新增工作表.Checked = True
        Me.YL_新增工作表.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YL_新增工作表.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_新增工作表.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_新增工作表.Location = New System.Drawing.Point(12, 18)
        Me.YL_新增工作表.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_新增工作表.Name = "YL_新增工作表"
        Me.YL_新增工作表.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_新增工作表.Size = New System.Drawing.Size(84, 16)
        Me.YL_新增工作表.TabIndex = 20
        Me.YL_新增工作表.Text = "新增工作表"
        Me.YL_新增工作表.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.YL_DYYL)
        Me.Frame2.Controls.Add(Me.YL_分页符)
        Me.Frame2.Controls.Add(Me.YL_缩放)
        Me.Frame2.Controls.Add(Me.YL_每页独立表头)
        Me.Frame2.Controls.Add(Me.YL_清除公式)
        Me.Frame2.Controls.Add(Me.YL_链接方式)
        Me.Frame2.Controls.Add(Me.YL_新增工作表)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(196, 6)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(216, 157)
        Me.Frame2.TabIndex = 24
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "缩放（当缩放打印时）--24--"
        '
        'YL_DYYL
        '
        Me.YL_DYYL.AutoSize = True
        Me.YL_DYYL.BackColor = System.Drawing.SystemColors.Control
        Me.YL_DYYL.Checked = True
        Me.YL_DYYL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YL_DYYL.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_DYYL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_DYYL.Location = New System.Drawing.Point(12, 131)
        Me.YL_DYYL.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_DYYL.Name = "YL_DYYL"
        Me.YL_DYYL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_DYYL.Size = New System.Drawing.Size(96, 16)
        Me.YL_DYYL.TabIndex = 26
        Me.YL_DYYL.Text = "链接方式"
        Me.YL_DYYL.UseVisualStyleBackColor = False
        '
        'YL_分页符
        '
        Me.YL_分页符.AutoSize = True
        Me.YL_分页符.BackColor = System.Drawing.SystemColors.Control
        Me.YL_分页符.Checked = True
        Me.YL_分页符.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YL_分页符.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_分页符.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_分页符.Location = New System.Drawing.Point(12, 108)
        Me.YL_分页符.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_分页符.Name = "YL_分页符"
        Me.YL_分页符.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_分页符.Size = New System.Drawing.Size(84, 16)
        Me.YL_分页符.TabIndex = 25
        Me.YL_分页符.Text = "分页符 --25"
        Me.YL_分页符.UseVisualStyleBackColor = False
        '
        'YL_缩放
        '
        Me.YL_缩放.AutoSize = True
        Me.YL_缩放.BackColor = System.Drawing.SystemColors.Control
        Me.YL_缩放.Checked = True
        Me.YL_缩放.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YL_缩放.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_缩放.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_缩放.Location = New System.Drawing.Point(12, 86)
        Me.YL_缩放.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_缩放.Name = "YL_缩放"
        Me.YL_缩放.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_缩放.Size = New System.Drawing.Size(114, 16)
        Me.YL_缩放.TabIndex = 24
        Me.YL_缩放.Text = "缩放打印 --24--"
        Me.YL_缩放.UseVisualStyleBackColor = False
        '
        'YL_每页独立表头
        '
        Me.YL_每页独立表头.AutoSize = True
        Me.YL_每页独立表头.BackColor = System.Drawing.SystemColors.Control
        Me.YL_每页独立表头.Checked = True
        Me.YL_每页独立表头.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YL_每页独立表头.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_每页独立表头.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_每页独立表头.Location = New System.Drawing.Point(12, 63)
        Me.YL_每页独立表头.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_每页独立表头.Name = "YL_每页独立表头"
        Me.YL_每页独立表头.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_每页独立表头.Size = New System.Drawing.Size(96, 16)
        Me.YL_每页独立表头.TabIndex = 23
        Me.YL_每页独立表头.Text = "每页独立表头"
        Me.YL_每页独立表头.UseVisualStyleBackColor = False
        '
        'YL_清除公式
        '
        Me.YL_清除公式.AutoSize = True
        Me.YL_清除公式.BackColor = System.Drawing.SystemColors.Control
        Me.YL_清除公式.Checked = True
        Me.YL_清除公式.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YL_清除公式.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_清除公式.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_清除公式.Location = New System.Drawing.Point(99, 39)
        Me.YL_清除公式.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_清除公式.Name = "YL_清除公式"
        Me.YL_清除公式.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_清除公式.Size = New System.Drawing.Size(72, 16)
        Me.YL_清除公式.TabIndex = 22
        Me.YL_清除公式.Text = "清除公式"
        Me.YL_清除公式.UseVisualStyleBackColor = False
        '
        'YL_链接方式
        '
        Me.YL_链接方式.AutoSize = True
        Me.YL_链接方式.BackColor = System.Drawing.SystemColors.Control
        Me.YL_链接方式.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_链接方式.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_链接方式.Location = New System.Drawing.Point(12, 41)
        Me.YL_链接方式.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_链接方式.Name = "YL_链接方式"
        Me.YL_链接方式.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_链接方式.Size = New System.Drawing.Size(72, 16)
        Me.YL_链接方式.TabIndex = 21
        Me.YL_链接方式.Text = "同一个文件夹存放分表"
        Me.YL_链接方式.UseVisualStyleBackColor = False
        '
        'YL_Help
        '
        Me.YL_Help.BackColor = System.Drawing.SystemColors.Control
        Me.YL_Help.Cursor = System.Windows.Forms.Cursors.Default
        Me.YL_Help.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.YL_Help.ForeColor = System.Drawing.SystemColors.ControlText
        Me.YL_Help.Location = New System.Drawing.Point(213, 216)
        Me.YL_Help.Margin = New System.Windows.Forms.Padding(2)
        Me.YL_Help.Name = "YL_Help"
        Me.YL_Help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YL_Help.Size = New System.Drawing.Size(91, 31)
        Me.YL_Help.TabIndex = 25
        Me.YL_Help.Text = " 帮助"
        Me.ToolTip1.SetToolTip(Me.YL_Help, "取消设定")
        Me.YL_Help.UseVisualStyleBackColor = False
        '
        'DL_Help
        '
        Me.DL_Help.BackColor = System.Drawing.SystemColors.Control
        Me.DL_Help.Cursor = System.Windows.Forms.Cursors.Default
        Me.DL_Help.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DL_Help.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DL_Help.Location = New System.Drawing.Point(213, 216)
        Me.DL_Help.Margin = New System.Windows.Forms.Padding(2)
        Me.DL_Help.Name = "DL_Help"
        Me.DL_Help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DL_Help.Size = New System.Drawing.Size(91, 31)
        Me.DL_Help.TabIndex = 29
        Me.DL_Help.Text = " 帮助"
        Me.ToolTip1.SetToolTip(Me.DL_Help, "取消设定")
        Me.DL_Help.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(72, 25)
        Me.TabControl1.Location = New System.Drawing.Point(3, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(426, 287)
        Me.TabControl1.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Frame1)
        Me.TabPage1.Controls.Add(Me.YL_Help)
        Me.TabPage1.Controls.Add(Me.Frame2)
        Me.TabPage1.Controls.Add(Me.YL_TYBT)
        Me.TabPage1.Controls.Add(Me.YL_FL)
        Me.TabPage1.Controls.Add(Me.YL_Exit)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(418, 254)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "首页"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("FONT_NAME", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(317, 12)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "奇怪的状态--打印A4横打第一行设定1.5-紧凑-监视空白1.1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("FONT_NAME", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(402, 12)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "标题行（工作表的设置--选择第一行代表选择--暂不采用）"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage2.Controls.Add(Me.Group3Box)
        Me.TabPage2.Controls.Add(Me.EnableButtonCheck)
        Me.TabPage2.Controls.Add(Me.Group2Box)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.DL_grp1)
        Me.TabPage2.Controls.Add(Me.DL_SL)
        Me.TabPage2.Controls.Add(Me.DL_Help)
        Me.TabPage2.Controls.Add(Me.DL_QD)
        Me.TabPage2.Controls.Add(Me.DL_exit)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(418, 254)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "垂直向下"
        '
        'Group3Box
        '
        Me.Group3Box.Controls.Add(Me.DL_MLLS)
        Me.Group3Box.Controls.Add(Me.Label6)
        Me.Group3Box.Location = New System.Drawing.Point(6, 64)
        Me.Group3Box.Name = "DL_grp3"
        Me.Group3Box.Size = New System.Drawing.Size(406, 50)
        Me.Group3Box.TabIndex = 38
        Me.Group3Box.TabStop = False
        '
        'DL_MLLS
        '
        Me.DL_MLLS.Location = New System.Drawing.Point(85, 18)
        Me.DL_MLLS.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DL_MLLS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DL_MLLS.Name = "DL_MLLS"
        Me.DL_MLLS.Size = New System.Drawing.Size(52, 21)
        Me.DL_MLLS.TabIndex = 34
        Me.DL_MLLS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DL_MLLS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(15, 22)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "最多行数："
        '
        'EnableButtonCheck
        '
        Me.EnableButtonCheck.AutoSize = True
        Me.EnableButtonCheck.Location = New System.Drawing.Point(16, 124)
        Me.EnableButtonCheck.Name = "DL_cheBT"
        Me.EnableButtonCheck.Size = New System.Drawing.Size(96, 16)
        Me.EnableButtonCheck.TabIndex = 0
        Me.EnableButtonCheck.Text = "恢复"
        Me.EnableButtonCheck.UseVisualStyleBackColor = True
        '
        'Group2Box
        '
        Me.Group2Box.Controls.Add(Me.Label15)
        Me.Group2Box.Controls.Add(Me.SecondButtonBox)
        Me.Group2Box.Controls.Add(Me.Label14)
        Me.Group2Box.Controls.Add(Me.Label13)
        Me.Group2Box.Controls.Add(Me.FirstButtonBox)
        Me.Group2Box.Enabled = False
        Me.Group2Box.Location = New System.Drawing.Point(5, 137)
        Me.Group2Box.Name = "DL_grp2"
        Me.Group2Box.Size = New System.Drawing.Size(407, 48)
        Me.Group2Box.TabIndex = 37
        Me.Group2Box.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(282, 24)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "★"
        '
        'SecondButtonBox
        '
        Me.SecondButtonBox.Location = New System.Drawing.Point(208, 20)
        Me.SecondButtonBox.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.SecondButtonBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SecondButtonBox.Name = "DL_BT2"
        Me.SecondButtonBox.Size = New System.Drawing.Size(61, 21)
        Me.SecondButtonBox.TabIndex = 38
        Me.SecondButtonBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SecondButtonBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(146, 24)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "每几列"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 24)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "垂直向下"
        '
        'FirstButtonBox
        '
        Me.FirstButtonBox.Location = New System.Drawing.Point(87, 20)
        Me.FirstButtonBox.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.FirstButtonBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FirstButtonBox.Name = "DL_BT1"
        Me.FirstButtonBox.Size = New System.Drawing.Size(52, 21)
        Me.FirstButtonBox.TabIndex = 35
        Me.FirstButtonBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FirstButtonBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(21, 193)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(353, 12)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "匹配列数末行" & Global.Microsoft.VisualBasic.ChrW(10) & "但不使用--"
        '
        'DL_grp1
        '
        Me.DL_grp1.Controls.Add(Me.Label12)
        Me.DL_grp1.Controls.Add(Me.DL_QY)
        Me.DL_grp1.Controls.Add(Me.DL_QYselect)
        Me.DL_grp1.Controls.Add(Me.Label11)
        Me.DL_grp1.Location = New System.Drawing.Point(5, -5)
        Me.DL_grp1.Name = "DL_grp1"
        Me.DL_grp1.Size = New System.Drawing.Size(407, 69)
        Me.DL_grp1.TabIndex = 35
        Me.DL_grp1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("FONT_NAME", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(213, 12)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "缩放+每行（最后-首行）+每行第1-2（不复制第1-2）+每列（首到末或首-1到末+1）"
        '
        'DL_QY
        '
        Me.DL_QY.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.DL_QY.Location = New System.Drawing.Point(154, 19)
        Me.DL_QY.Margin = New System.Windows.Forms.Padding(2)
        Me.DL_QY.Name = "DL_QY"
        Me.DL_QY.ReadOnly = True
        Me.DL_QY.Size = New System.Drawing.Size(115, 21)
        Me.DL_QY.TabIndex = 5
        Me.DL_QY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DL_QYselect
        '
        Me.DL_QYselect.Location = New System.Drawing.Point(269, 18)
        Me.DL_QYselect.Margin = New System.Windows.Forms.Padding(2)
        Me.DL_QYselect.Name = "DL_QYselect"
        Me.DL_QYselect.Size = New System.Drawing.Size(20, 22)
        Me.DL_QYselect.TabIndex = 6
        Me.DL_QYselect.Text = "..."
        Me.DL_QYselect.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "垂直向下"
        '
        'DL_SL
        '
        Me.DL_SL.BackColor = System.Drawing.SystemColors.Control
        Me.DL_SL.Cursor = System.Windows.Forms.Cursors.Default
        Me.DL_SL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DL_SL.Location = New System.Drawing.Point(128, 216)
        Me.DL_SL.Margin = New System.Windows.Forms.Padding(2)
        Me.DL_SL.Name = "DL_SL"
        Me.DL_SL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DL_SL.Size = New System.Drawing.Size(81, 31)
        Me.DL_SL.TabIndex = 30
        Me.DL_SL.Text = "设置(&S)"
        Me.DL_SL.UseVisualStyleBackColor = False
        '
        'DL_QD
        '
        Me.DL_QD.BackColor = System.Drawing.SystemColors.Control
        Me.DL_QD.Cursor = System.Windows.Forms.Cursors.Default
        Me.DL_QD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DL_QD.Location = New System.Drawing.Point(10, 216)
        Me.DL_QD.Margin = New System.Windows.Forms.Padding(2)
        Me.DL_QD.Name = "DL_QD"
        Me.DL_QD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DL_QD.Size = New System.Drawing.Size(114, 31)
        Me.DL_QD.TabIndex = 26
        Me.DL_QD.Text = "清除标题(&D)"
        Me.DL_QD.UseVisualStyleBackColor = False
        '
        'DL_exit
        '
        Me.DL_exit.BackColor = System.Drawing.SystemColors.Control
        Me.DL_exit.Cursor = System.Windows.Forms.Cursors.Default
        Me.DL_exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DL_exit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DL_exit.Location = New System.Drawing.Point(308, 216)
        Me.DL_exit.Margin = New System.Windows.Forms.Padding(2)
        Me.DL_exit.Name = "DL_exit"
        Me.DL_exit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DL_exit.Size = New System.Drawing.Size(91, 31)
        Me.DL_exit.TabIndex = 27
        Me.DL_exit.Text = "取消"
        Me.DL_exit.UseVisualStyleBackColor = False
        '
        'ColumnLayoutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.YL_Exit
        Me.ClientSize = New System.Drawing.Size(430, 295)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "分列"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.YL_LastH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YL_StartH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinLengthBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YL_MYLS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Group3Box.ResumeLayout(False)
        Me.Group3Box.PerformLayout()
        CType(Me.DL_MLLS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group2Box.ResumeLayout(False)
        Me.Group2Box.PerformLayout()
        CType(Me.SecondButtonBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstButtonBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DL_grp1.ResumeLayout(False)
        Me.DL_grp1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
