Namespace EXCEL必备工具箱
Partial Class ExtraToolsForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程为 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Group1Radio2 = New System.Windows.Forms.RadioButton()
        Me.Group1Radio1 = New System.Windows.Forms.RadioButton()
        Me.Group1Radio3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Group2Radio2 = New System.Windows.Forms.RadioButton()
        Me.Group2Radio1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TargetTextBox = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SourceTextBox = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cIsIncludeBlankRow = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.FY_CC = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.FY_QHL = New System.Windows.Forms.TextBox()
        Me.FY_copy = New System.Windows.Forms.CheckBox()
        Me.FY_JZH = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.FY_N2 = New System.Windows.Forms.NumericUpDown()
        Me.FY_N1 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.FY_YMSZ = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.FY_Help = New System.Windows.Forms.Button()
        Me.FY_DY = New System.Windows.Forms.Button()
        Me.FY_EXIT = New System.Windows.Forms.Button()
        Me.FY_SL = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.YsCheckBox = New System.Windows.Forms.CheckBox()
        Me.XT_textQY1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Qy1Button = New System.Windows.Forms.Button()
        Me.XT_textQY2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Qy2Button = New System.Windows.Forms.Button()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.XT_help = New System.Windows.Forms.Button()
        Me.XjButton = New System.Windows.Forms.Button()
        Me.XT_Exit = New System.Windows.Forms.Button()
        Me.SlButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.FY_JZH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.FY_N2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FY_N1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(906, 420)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(168, 58)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "退 出"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Group1Radio2)
        Me.GroupBox1.Controls.Add(Me.Group1Radio1)
        Me.GroupBox1.Controls.Add(Me.Group1Radio3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Size = New System.Drawing.Size(1080, 138)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "①："
        '
        'Group1Radio2
        '
        Me.Group1Radio2.AutoSize = True
        Me.Group1Radio2.Location = New System.Drawing.Point(740, 28)
        Me.Group1Radio2.Margin = New System.Windows.Forms.Padding(6)
        Me.Group1Radio2.Name = "Group1Radio2"
        Me.Group1Radio2.Size = New System.Drawing.Size(101, 28)
        Me.Group1Radio2.TabIndex = 4
        Me.Group1Radio2.Text = "字符E"
        Me.Group1Radio2.UseVisualStyleBackColor = True
        '
        'Group1Radio1
        '
        Me.Group1Radio1.AutoSize = True
        Me.Group1Radio1.Checked = True
        Me.Group1Radio1.Location = New System.Drawing.Point(138, 28)
        Me.Group1Radio1.Margin = New System.Windows.Forms.Padding(6)
        Me.Group1Radio1.Name = "Group1Radio1"
        Me.Group1Radio1.Size = New System.Drawing.Size(545, 28)
        Me.Group1Radio1.TabIndex = 2
        Me.Group1Radio1.TabStop = True
        Me.Group1Radio1.Text = "符合下述截取方式的所有行：第一个字符   至   后面的所有字符"
        Me.Group1Radio1.UseVisualStyleBackColor = True
        '
        'Group1Radio3
        '
        Me.Group1Radio3.AutoSize = True
        Me.Group1Radio3.Location = New System.Drawing.Point(890, 26)
        Me.Group1Radio3.Margin = New System.Windows.Forms.Padding(6)
        Me.Group1Radio3.Name = "Group1Radio3"
        Me.Group1Radio3.Size = New System.Drawing.Size(173, 28)
        Me.Group1Radio3.TabIndex = 9
        Me.Group1Radio3.Text = "含符号"
        Me.Group1Radio3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Group2Radio2)
        Me.GroupBox2.Controls.Add(Me.Group2Radio1)
        Me.GroupBox2.Location = New System.Drawing.Point(138, 56)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(668, 74)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 30)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "选择保留："
        '
        'Group2Radio2
        '
        Me.Group2Radio2.AutoSize = True
        Me.Group2Radio2.Location = New System.Drawing.Point(426, 26)
        Me.Group2Radio2.Margin = New System.Windows.Forms.Padding(6)
        Me.Group2Radio2.Name = "Group2Radio2"
        Me.Group2Radio2.Size = New System.Drawing.Size(173, 28)
        Me.Group2Radio2.TabIndex = 8
        Me.Group2Radio2.Text = "含符号"
        Me.Group2Radio2.UseVisualStyleBackColor = True
        '
        'Group2Radio1
        '
        Me.Group2Radio1.AutoSize = True
        Me.Group2Radio1.Checked = True
        Me.Group2Radio1.Location = New System.Drawing.Point(236, 26)
        Me.Group2Radio1.Margin = New System.Windows.Forms.Padding(6)
        Me.Group2Radio1.Name = "Group2Radio1"
        Me.Group2Radio1.Size = New System.Drawing.Size(101, 28)
        Me.Group2Radio1.TabIndex = 4
        Me.Group2Radio1.TabStop = True
        Me.Group2Radio1.Text = "字符E"
        Me.Group2Radio1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "示例市示例区示例小区"
        '
        'TargetTextBox
        '
        Me.TargetTextBox.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.TargetTextBox.Location = New System.Drawing.Point(810, 196)
        Me.TargetTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.TargetTextBox.Name = "TargetTextBox"
        Me.TargetTextBox.ReadOnly = True
        Me.TargetTextBox.Size = New System.Drawing.Size(222, 35)
        Me.TargetTextBox.TabIndex = 62
        Me.TargetTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1044, 196)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(40, 44)
        Me.Button3.TabIndex = 63
        Me.Button3.Text = "▲"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(638, 202)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(178, 24)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "每隔"
        '
        'SourceTextBox
        '
        Me.SourceTextBox.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.SourceTextBox.Location = New System.Drawing.Point(466, 194)
        Me.SourceTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SourceTextBox.Name = "SourceTextBox"
        Me.SourceTextBox.ReadOnly = True
        Me.SourceTextBox.Size = New System.Drawing.Size(112, 35)
        Me.SourceTextBox.TabIndex = 59
        Me.SourceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(584, 192)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(40, 44)
        Me.Button4.TabIndex = 60
        Me.Button4.Text = "▲"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 202)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(430, 24)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = ""
        '
        'cIsIncludeBlankRow
        '
        Me.cIsIncludeBlankRow.AutoSize = True
        Me.cIsIncludeBlankRow.Checked = True
        Me.cIsIncludeBlankRow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cIsIncludeBlankRow.Location = New System.Drawing.Point(28, 268)
        Me.cIsIncludeBlankRow.Margin = New System.Windows.Forms.Padding(6)
        Me.cIsIncludeBlankRow.Name = "cIsIncludeBlankRow"
        Me.cIsIncludeBlankRow.Size = New System.Drawing.Size(378, 28)
        Me.cIsIncludeBlankRow.TabIndex = 3
        Me.cIsIncludeBlankRow.Text = "获取非空值时，是否连空白行一起获取？"
        Me.cIsIncludeBlankRow.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(304, 420)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(168, 58)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "应 用"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 336)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(958, 24)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "年"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.ItemSize = New System.Drawing.Size(108, 25)
        Me.TabControl1.Location = New System.Drawing.Point(8, 10)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1122, 570)
        Me.TabControl1.TabIndex = 65
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.Button8)
        Me.TabPage1.Location = New System.Drawing.Point(8, 33)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage1.Size = New System.Drawing.Size(1106, 529)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "阵列"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(62, 314)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(694, 24)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "赞赏："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(96, 258)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(761, 24)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "全部保留字母，保留数字："
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(706, 414)
        Me.Button10.Margin = New System.Windows.Forms.Padding(6)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(168, 58)
        Me.Button10.TabIndex = 74
        Me.Button10.Text = "▲"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(58, 370)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(258, 28)
        Me.CheckBox2.TabIndex = 73
        Me.CheckBox2.Text = "删除其中的颜色"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(54, 212)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(406, 24)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "未填写时，默认间隔为10天"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(54, 158)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(790, 24)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "4A满足走入北京基督之家"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(54, 102)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(398, 24)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "包括周六、周日"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(54, 44)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 24)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "邮箱：contact@toolbox.example"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(460, 414)
        Me.Button6.Margin = New System.Windows.Forms.Padding(6)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(168, 58)
        Me.Button6.TabIndex = 68
        Me.Button6.Text = "说 明"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(266, 414)
        Me.Button7.Margin = New System.Windows.Forms.Padding(6)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(168, 58)
        Me.Button7.TabIndex = 67
        Me.Button7.Text = "应 用"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(896, 414)
        Me.Button8.Margin = New System.Windows.Forms.Padding(6)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(168, 58)
        Me.Button8.TabIndex = 66
        Me.Button8.Text = "退 出"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button9)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.SourceTextBox)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.TargetTextBox)
        Me.TabPage2.Controls.Add(Me.cIsIncludeBlankRow)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Location = New System.Drawing.Point(8, 33)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage2.Size = New System.Drawing.Size(1106, 529)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "删除"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(716, 420)
        Me.Button9.Margin = New System.Windows.Forms.Padding(6)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(168, 58)
        Me.Button9.TabIndex = 68
        Me.Button9.Text = "刷 新"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(466, 268)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(258, 28)
        Me.CheckBox1.TabIndex = 67
        Me.CheckBox1.Text = "删除其中的颜色"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(114, 380)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(562, 24)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "之前的数，全部加入前缀："
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(484, 420)
        Me.Button5.Margin = New System.Windows.Forms.Padding(6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(168, 58)
        Me.Button5.TabIndex = 65
        Me.Button5.Text = "说 明"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.FY_CC)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.ProgressBar1)
        Me.TabPage3.Controls.Add(Me.FY_Help)
        Me.TabPage3.Controls.Add(Me.FY_DY)
        Me.TabPage3.Controls.Add(Me.FY_EXIT)
        Me.TabPage3.Controls.Add(Me.FY_SL)
        Me.TabPage3.Location = New System.Drawing.Point(8, 33)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage3.Size = New System.Drawing.Size(1106, 529)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "工程量汇总"
        '
        'FY_CC
        '
        Me.FY_CC.Location = New System.Drawing.Point(330, 416)
        Me.FY_CC.Margin = New System.Windows.Forms.Padding(4)
        Me.FY_CC.Name = "FY_CC"
        Me.FY_CC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FY_CC.Size = New System.Drawing.Size(260, 62)
        Me.FY_CC.TabIndex = 47
        Me.FY_CC.Text = "连 续("
        Me.FY_CC.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FY_QHL)
        Me.GroupBox3.Controls.Add(Me.FY_copy)
        Me.GroupBox3.Controls.Add(Me.FY_JZH)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Frame1)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Button11)
        Me.GroupBox3.Controls.Add(Me.FY_YMSZ)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Size = New System.Drawing.Size(1082, 360)
        Me.GroupBox3.TabIndex = 46
        Me.GroupBox3.TabStop = False
        '
        'FY_QHL
        '
        Me.FY_QHL.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.FY_QHL.Location = New System.Drawing.Point(486, 226)
        Me.FY_QHL.Margin = New System.Windows.Forms.Padding(4)
        Me.FY_QHL.Name = "FY_QHL"
        Me.FY_QHL.ReadOnly = True
        Me.FY_QHL.Size = New System.Drawing.Size(258, 35)
        Me.FY_QHL.TabIndex = 43
        Me.FY_QHL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FY_copy
        '
        Me.FY_copy.AutoSize = True
        Me.FY_copy.Checked = True
        Me.FY_copy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FY_copy.Location = New System.Drawing.Point(74, 296)
        Me.FY_copy.Margin = New System.Windows.Forms.Padding(6)
        Me.FY_copy.Name = "FY_copy"
        Me.FY_copy.Size = New System.Drawing.Size(618, 28)
        Me.FY_copy.TabIndex = 50
        Me.FY_copy.Text = "复制所有数据"
        Me.FY_copy.UseVisualStyleBackColor = True
        '
        'FY_JZH
        '
        Me.FY_JZH.Location = New System.Drawing.Point(638, 150)
        Me.FY_JZH.Margin = New System.Windows.Forms.Padding(6)
        Me.FY_JZH.Maximum = New Decimal(New Integer() {1070000, 0, 0, 0})
        Me.FY_JZH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FY_JZH.Name = "FY_JZH"
        Me.FY_JZH.Size = New System.Drawing.Size(158, 35)
        Me.FY_JZH.TabIndex = 49
        Me.FY_JZH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FY_JZH.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(70, 162)
        Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(550, 24)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "检测到，附件中没有数据！"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.FY_N2)
        Me.Frame1.Controls.Add(Me.FY_N1)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Location = New System.Drawing.Point(62, 36)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(464, 102)
        Me.Frame1.TabIndex = 35
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "当前："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(386, 48)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(34, 24)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "年"
        '
        'FY_N2
        '
        Me.FY_N2.Location = New System.Drawing.Point(282, 40)
        Me.FY_N2.Margin = New System.Windows.Forms.Padding(6)
        Me.FY_N2.Maximum = New Decimal(New Integer() {1050000, 0, 0, 0})
        Me.FY_N2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FY_N2.Name = "FY_N2"
        Me.FY_N2.Size = New System.Drawing.Size(94, 35)
        Me.FY_N2.TabIndex = 10
        Me.FY_N2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FY_N2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FY_N1
        '
        Me.FY_N1.Location = New System.Drawing.Point(76, 40)
        Me.FY_N1.Margin = New System.Windows.Forms.Padding(6)
        Me.FY_N1.Maximum = New Decimal(New Integer() {1050000, 0, 0, 0})
        Me.FY_N1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FY_N1.Name = "FY_N1"
        Me.FY_N1.Size = New System.Drawing.Size(94, 35)
        Me.FY_N1.TabIndex = 9
        Me.FY_N1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FY_N1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(190, 48)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(82, 24)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "作者："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 50)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(58, 24)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "赞赏："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(70, 236)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(406, 24)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "指定的起始单元格："
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(756, 222)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(40, 44)
        Me.Button11.TabIndex = 44
        Me.Button11.Text = "▲"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'FY_YMSZ
        '
        Me.FY_YMSZ.Location = New System.Drawing.Point(572, 62)
        Me.FY_YMSZ.Margin = New System.Windows.Forms.Padding(4)
        Me.FY_YMSZ.Name = "FY_YMSZ"
        Me.FY_YMSZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FY_YMSZ.Size = New System.Drawing.Size(224, 64)
        Me.FY_YMSZ.TabIndex = 37
        Me.FY_YMSZ.Text = "Y"
        Me.FY_YMSZ.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 380)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1082, 24)
        Me.ProgressBar1.TabIndex = 41
        Me.ProgressBar1.Visible = False
        '
        'FY_Help
        '
        Me.FY_Help.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.FY_Help.Location = New System.Drawing.Point(786, 416)
        Me.FY_Help.Margin = New System.Windows.Forms.Padding(4)
        Me.FY_Help.Name = "FY_Help"
        Me.FY_Help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FY_Help.Size = New System.Drawing.Size(140, 62)
        Me.FY_Help.TabIndex = 39
        Me.FY_Help.Text = "说 明"
        Me.FY_Help.UseVisualStyleBackColor = False
        '
        'FY_DY
        '
        Me.FY_DY.Location = New System.Drawing.Point(42, 416)
        Me.FY_DY.Margin = New System.Windows.Forms.Padding(4)
        Me.FY_DY.Name = "FY_DY"
        Me.FY_DY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FY_DY.Size = New System.Drawing.Size(260, 62)
        Me.FY_DY.TabIndex = 33
        Me.FY_DY.Text = "打 印"
        Me.FY_DY.UseVisualStyleBackColor = False
        '
        'FY_EXIT
        '
        Me.FY_EXIT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.FY_EXIT.Location = New System.Drawing.Point(938, 416)
        Me.FY_EXIT.Margin = New System.Windows.Forms.Padding(4)
        Me.FY_EXIT.Name = "FY_EXIT"
        Me.FY_EXIT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FY_EXIT.Size = New System.Drawing.Size(142, 62)
        Me.FY_EXIT.TabIndex = 34
        Me.FY_EXIT.Text = "退 出"
        Me.FY_EXIT.UseVisualStyleBackColor = False
        '
        'FY_SL
        '
        Me.FY_SL.Location = New System.Drawing.Point(622, 416)
        Me.FY_SL.Margin = New System.Windows.Forms.Padding(6)
        Me.FY_SL.Name = "FY_SL"
        Me.FY_SL.Size = New System.Drawing.Size(154, 62)
        Me.FY_SL.TabIndex = 42
        Me.FY_SL.Text = "刷 新"
        Me.FY_SL.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.ProgressBar2)
        Me.TabPage4.Controls.Add(Me.XT_help)
        Me.TabPage4.Controls.Add(Me.XjButton)
        Me.TabPage4.Controls.Add(Me.XT_Exit)
        Me.TabPage4.Controls.Add(Me.SlButton)
        Me.TabPage4.Location = New System.Drawing.Point(8, 33)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1106, 529)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "其它"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.YsCheckBox)
        Me.GroupBox4.Controls.Add(Me.XT_textQY1)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Qy1Button)
        Me.GroupBox4.Controls.Add(Me.XT_textQY2)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Qy2Button)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Size = New System.Drawing.Size(1082, 360)
        Me.GroupBox4.TabIndex = 53
        Me.GroupBox4.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(70, 113)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(358, 24)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "https://toolbox.example"
        '
        'YsCheckBox
        '
        Me.YsCheckBox.AutoSize = True
        Me.YsCheckBox.Checked = True
        Me.YsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YsCheckBox.Location = New System.Drawing.Point(74, 277)
        Me.YsCheckBox.Margin = New System.Windows.Forms.Padding(6)
        Me.YsCheckBox.Name = "YsCheckBox"
        Me.YsCheckBox.Size = New System.Drawing.Size(258, 28)
        Me.YsCheckBox.TabIndex = 68
        Me.YsCheckBox.Text = "删除其中的颜色"
        Me.YsCheckBox.UseVisualStyleBackColor = True
        '
        'XT_textQY1
        '
        Me.XT_textQY1.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.XT_textQY1.Location = New System.Drawing.Point(486, 56)
        Me.XT_textQY1.Margin = New System.Windows.Forms.Padding(4)
        Me.XT_textQY1.Name = "XT_textQY1"
        Me.XT_textQY1.ReadOnly = True
        Me.XT_textQY1.Size = New System.Drawing.Size(258, 35)
        Me.XT_textQY1.TabIndex = 62
        Me.XT_textQY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(70, 64)
        Me.Label18.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(358, 24)
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "往期答疑："
        '
        'Qy1Button
        '
        Me.Qy1Button.Location = New System.Drawing.Point(752, 54)
        Me.Qy1Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Qy1Button.Name = "Qy1Button"
        Me.Qy1Button.Size = New System.Drawing.Size(40, 44)
        Me.Qy1Button.TabIndex = 63
        Me.Qy1Button.Text = "▲"
        Me.Qy1Button.UseVisualStyleBackColor = True
        '
        'XT_textQY2
        '
        Me.XT_textQY2.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.XT_textQY2.Location = New System.Drawing.Point(486, 174)
        Me.XT_textQY2.Margin = New System.Windows.Forms.Padding(4)
        Me.XT_textQY2.Name = "XT_textQY2"
        Me.XT_textQY2.ReadOnly = True
        Me.XT_textQY2.Size = New System.Drawing.Size(258, 35)
        Me.XT_textQY2.TabIndex = 43
        Me.XT_textQY2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(70, 184)
        Me.Label22.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(358, 24)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "--："
        '
        'Qy2Button
        '
        Me.Qy2Button.Location = New System.Drawing.Point(756, 170)
        Me.Qy2Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Qy2Button.Name = "Qy2Button"
        Me.Qy2Button.Size = New System.Drawing.Size(40, 44)
        Me.Qy2Button.TabIndex = 44
        Me.Qy2Button.Text = "▲"
        Me.Qy2Button.UseVisualStyleBackColor = True
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(8, 380)
        Me.ProgressBar2.Margin = New System.Windows.Forms.Padding(6)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(1082, 24)
        Me.ProgressBar2.TabIndex = 51
        Me.ProgressBar2.Visible = False
        '
        'XT_help
        '
        Me.XT_help.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.XT_help.Location = New System.Drawing.Point(786, 416)
        Me.XT_help.Margin = New System.Windows.Forms.Padding(4)
        Me.XT_help.Name = "XT_help"
        Me.XT_help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XT_help.Size = New System.Drawing.Size(140, 62)
        Me.XT_help.TabIndex = 50
        Me.XT_help.Text = "说 明"
        Me.XT_help.UseVisualStyleBackColor = False
        '
        'XjButton
        '
        Me.XjButton.Location = New System.Drawing.Point(42, 416)
        Me.XjButton.Margin = New System.Windows.Forms.Padding(4)
        Me.XjButton.Name = "XjButton"
        Me.XjButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XjButton.Size = New System.Drawing.Size(260, 62)
        Me.XjButton.TabIndex = 48
        Me.XjButton.Text = "新 建"
        Me.XjButton.UseVisualStyleBackColor = False
        '
        'XT_Exit
        '
        Me.XT_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.XT_Exit.Location = New System.Drawing.Point(938, 418)
        Me.XT_Exit.Margin = New System.Windows.Forms.Padding(4)
        Me.XT_Exit.Name = "XT_Exit"
        Me.XT_Exit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XT_Exit.Size = New System.Drawing.Size(142, 62)
        Me.XT_Exit.TabIndex = 49
        Me.XT_Exit.Text = "退 出"
        Me.XT_Exit.UseVisualStyleBackColor = False
        '
        'SlButton
        '
        Me.SlButton.Location = New System.Drawing.Point(622, 416)
        Me.SlButton.Margin = New System.Windows.Forms.Padding(6)
        Me.SlButton.Name = "SlButton"
        Me.SlButton.Size = New System.Drawing.Size(154, 64)
        Me.SlButton.TabIndex = 52
        Me.SlButton.Text = "刷 新"
        Me.SlButton.UseVisualStyleBackColor = True
        '
        'ExtraToolsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1130, 584)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.Name = "ToolboxForm11"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "附加 - 模式功能"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.FY_JZH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.FY_N2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FY_N1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
