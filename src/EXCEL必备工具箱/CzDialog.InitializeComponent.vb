Namespace EXCEL必备工具箱
Partial Public Class CzDialog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.FirstTab = New System.Windows.Forms.TabPage()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.WjmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SecondTab = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ChkChange = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.T5 = New System.Windows.Forms.TabPage()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.StartupCheckBox = New System.Windows.Forms.CheckBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.YC_RadioFold = New System.Windows.Forms.RadioButton()
        Me.YC_Radiofiles = New System.Windows.Forms.RadioButton()
        Me.YC_Czml = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.YC_R2 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.YC_R1 = New System.Windows.Forms.RadioButton()
        Me.YC_R3 = New System.Windows.Forms.RadioButton()
        Me.YC_text = New System.Windows.Forms.TextBox()
        Me.T4 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.RadioFold = New System.Windows.Forms.RadioButton()
        Me.Radiofiles = New System.Windows.Forms.RadioButton()
        Me.Czml = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.SC_R2 = New System.Windows.Forms.RadioButton()
        Me.SC_TS = New System.Windows.Forms.Label()
        Me.SC_R3 = New System.Windows.Forms.RadioButton()
        Me.SC_R1 = New System.Windows.Forms.RadioButton()
        Me.SC_text = New System.Windows.Forms.TextBox()
        Me.ThirdTab = New System.Windows.Forms.TabPage()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cWDdisplay = New System.Windows.Forms.CheckBox()
        Me.cClearFormula = New System.Windows.Forms.CheckBox()
        Me.cClearFormat = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.WD_dwd = New System.Windows.Forms.RadioButton()
        Me.WD_wjj = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabControl1.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.T5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.T4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ThirdTab.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.FirstTab)
        Me.TabControl1.Controls.Add(Me.SecondTab)
        Me.TabControl1.Controls.Add(Me.T5)
        Me.TabControl1.Controls.Add(Me.T4)
        Me.TabControl1.Controls.Add(Me.ThirdTab)
        Me.TabControl1.ItemSize = New System.Drawing.Size(84, 28)
        Me.TabControl1.Location = New System.Drawing.Point(6, 2)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabControl1.Name = ResourceStrings.StringTable.GetString(11088)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1136, 450)
        Me.TabControl1.TabIndex = 0
        '
        'FirstTab
        '
        Me.FirstTab.BackColor = System.Drawing.SystemColors.Control
        Me.FirstTab.Controls.Add(Me.Button7)
        Me.FirstTab.Controls.Add(Me.Button6)
        Me.FirstTab.Controls.Add(Me.Button4)
        Me.FirstTab.Controls.Add(Me.WjmCheckBox)
        Me.FirstTab.Controls.Add(Me.Label3)
        Me.FirstTab.Controls.Add(Me.Button10)
        Me.FirstTab.Controls.Add(Me.GroupBox1)
        Me.FirstTab.Controls.Add(Me.Button9)
        Me.FirstTab.Controls.Add(Me.Button5)
        Me.FirstTab.Controls.Add(Me.ListBox1)
        Me.FirstTab.Controls.Add(Me.Label2)
        Me.FirstTab.Controls.Add(Me.Label1)
        Me.FirstTab.Location = New System.Drawing.Point(8, 36)
        Me.FirstTab.Margin = New System.Windows.Forms.Padding(6)
        Me.FirstTab.Name = ResourceStrings.StringTable.GetString(132342)
        Me.FirstTab.Padding = New System.Windows.Forms.Padding(6)
        Me.FirstTab.Size = New System.Drawing.Size(1120, 406)
        Me.FirstTab.TabIndex = 0
        Me.FirstTab.Text = ResourceStrings.StringTable.GetString(140388)
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(926, 204)
        Me.Button7.Margin = New System.Windows.Forms.Padding(6)
        Me.Button7.Name = ResourceStrings.StringTable.GetString(116886)
        Me.Button7.Size = New System.Drawing.Size(146, 48)
        Me.Button7.TabIndex = 34
        Me.Button7.Text = ResourceStrings.StringTable.GetString(140408)
        Me.ToolTip1.SetToolTip(Me.Button7, ResourceStrings.StringTable.GetString(140424))
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(926, 150)
        Me.Button6.Margin = New System.Windows.Forms.Padding(6)
        Me.Button6.Name = ResourceStrings.StringTable.GetString(116762)
        Me.Button6.Size = New System.Drawing.Size(146, 48)
        Me.Button6.TabIndex = 33
        Me.Button6.Text = ResourceStrings.StringTable.GetString(140494)
        Me.ToolTip1.SetToolTip(Me.Button6, ResourceStrings.StringTable.GetString(140510))
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(926, 100)
        Me.Button4.Margin = New System.Windows.Forms.Padding(6)
        Me.Button4.Name = ResourceStrings.StringTable.GetString(15302)
        Me.Button4.Size = New System.Drawing.Size(146, 48)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = ResourceStrings.StringTable.GetString(140568)
        Me.ToolTip1.SetToolTip(Me.Button4, ResourceStrings.StringTable.GetString(140584))
        Me.Button4.UseVisualStyleBackColor = True
        '
        'WjmCheckBox
        '
        Me.WjmCheckBox.AutoSize = True
        Me.WjmCheckBox.Location = New System.Drawing.Point(268, 270)
        Me.WjmCheckBox.Margin = New System.Windows.Forms.Padding(6)
        Me.WjmCheckBox.Name = ResourceStrings.StringTable.GetString(140612)
        Me.WjmCheckBox.Size = New System.Drawing.Size(474, 28)
        Me.WjmCheckBox.TabIndex = 31
        Me.WjmCheckBox.Text = ResourceStrings.StringTable.GetString(140628)
        Me.WjmCheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 60)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = ResourceStrings.StringTable.GetString(2142)
        Me.Label3.Size = New System.Drawing.Size(1114, 24)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = ResourceStrings.StringTable.GetString(140668)
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(768, 204)
        Me.Button10.Margin = New System.Windows.Forms.Padding(6)
        Me.Button10.Name = ResourceStrings.StringTable.GetString(140768)
        Me.Button10.Size = New System.Drawing.Size(146, 48)
        Me.Button10.TabIndex = 29
        Me.Button10.Text = ResourceStrings.StringTable.GetString(140788)
        Me.ToolTip1.SetToolTip(Me.Button10, ResourceStrings.StringTable.GetString(140804))
        Me.Button10.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 298)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Size = New System.Drawing.Size(1082, 80)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 34)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
        Me.Label4.Size = New System.Drawing.Size(202, 24)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = ResourceStrings.StringTable.GetString(140834)
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton4.Location = New System.Drawing.Point(478, 30)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioButton4.Name = ResourceStrings.StringTable.GetString(47842)
        Me.RadioButton4.Size = New System.Drawing.Size(377, 28)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = ResourceStrings.StringTable.GetString(110010)
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton3.Location = New System.Drawing.Point(248, 30)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioButton3.Name = ResourceStrings.StringTable.GetString(47884)
        Me.RadioButton3.Size = New System.Drawing.Size(149, 28)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = ResourceStrings.StringTable.GetString(110082)
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(768, 154)
        Me.Button9.Margin = New System.Windows.Forms.Padding(6)
        Me.Button9.Name = ResourceStrings.StringTable.GetString(140854)
        Me.Button9.Size = New System.Drawing.Size(146, 48)
        Me.Button9.TabIndex = 28
        Me.Button9.Text = ResourceStrings.StringTable.GetString(122664)
        Me.ToolTip1.SetToolTip(Me.Button9, ResourceStrings.StringTable.GetString(140872))
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(768, 102)
        Me.Button5.Margin = New System.Windows.Forms.Padding(6)
        Me.Button5.Name = ResourceStrings.StringTable.GetString(15634)
        Me.Button5.Size = New System.Drawing.Size(146, 48)
        Me.Button5.TabIndex = 27
        Me.Button5.Text = ResourceStrings.StringTable.GetString(140906)
        Me.ToolTip1.SetToolTip(Me.Button5, ResourceStrings.StringTable.GetString(140922))
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 24
        Me.ListBox1.Location = New System.Drawing.Point(244, 104)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.ListBox1.Name = ResourceStrings.StringTable.GetString(1168)
        Me.ListBox1.Size = New System.Drawing.Size(506, 148)
        Me.ListBox1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(108, 126)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
        Me.Label2.Size = New System.Drawing.Size(118, 98)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = ResourceStrings.StringTable.GetString(140958)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
        Me.Label1.Size = New System.Drawing.Size(970, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ResourceStrings.StringTable.GetString(140986)
        '
        'SecondTab
        '
        Me.SecondTab.BackColor = System.Drawing.SystemColors.Control
        Me.SecondTab.Controls.Add(Me.GroupBox3)
        Me.SecondTab.Controls.Add(Me.Label7)
        Me.SecondTab.Controls.Add(Me.Label5)
        Me.SecondTab.Controls.Add(Me.GroupBox2)
        Me.SecondTab.Controls.Add(Me.Label6)
        Me.SecondTab.Location = New System.Drawing.Point(8, 36)
        Me.SecondTab.Margin = New System.Windows.Forms.Padding(6)
        Me.SecondTab.Name = ResourceStrings.StringTable.GetString(132324)
        Me.SecondTab.Size = New System.Drawing.Size(1120, 406)
        Me.SecondTab.TabIndex = 3
        Me.SecondTab.Text = ResourceStrings.StringTable.GetString(141072)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ChkChange)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Location = New System.Drawing.Point(32, 250)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Name = ResourceStrings.StringTable.GetString(15588)
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Size = New System.Drawing.Size(1006, 120)
        Me.GroupBox3.TabIndex = 35
        Me.GroupBox3.TabStop = False
        '
        'ChkChange
        '
        Me.ChkChange.AutoSize = True
        Me.ChkChange.Checked = True
        Me.ChkChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkChange.Location = New System.Drawing.Point(14, 74)
        Me.ChkChange.Margin = New System.Windows.Forms.Padding(6)
        Me.ChkChange.Name = ResourceStrings.StringTable.GetString(141090)
        Me.ChkChange.Size = New System.Drawing.Size(750, 28)
        Me.ChkChange.TabIndex = 37
        Me.ChkChange.Text = ResourceStrings.StringTable.GetString(141112)
        Me.ChkChange.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 32)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = ResourceStrings.StringTable.GetString(3236)
        Me.Label9.Size = New System.Drawing.Size(862, 24)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = ResourceStrings.StringTable.GetString(141188)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label7.Location = New System.Drawing.Point(28, 98)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = ResourceStrings.StringTable.GetString(3380)
        Me.Label7.Size = New System.Drawing.Size(934, 48)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = ResourceStrings.StringTable.GetString(141270)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 54)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = ResourceStrings.StringTable.GetString(1990)
        Me.Label5.Size = New System.Drawing.Size(694, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = ResourceStrings.StringTable.GetString(141388)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Location = New System.Drawing.Point(30, 160)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Name = ResourceStrings.StringTable.GetString(1942)
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(1006, 86)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 40)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = ResourceStrings.StringTable.GetString(3318)
        Me.Label8.Size = New System.Drawing.Size(298, 24)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = ResourceStrings.StringTable.GetString(141454)
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton2.Location = New System.Drawing.Point(666, 36)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioButton2.Name = ResourceStrings.StringTable.GetString(1852)
        Me.RadioButton2.Size = New System.Drawing.Size(281, 28)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = ResourceStrings.StringTable.GetString(141482)
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton1.Location = New System.Drawing.Point(322, 36)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioButton1.Name = ResourceStrings.StringTable.GetString(1898)
        Me.RadioButton1.Size = New System.Drawing.Size(281, 28)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.Text = ResourceStrings.StringTable.GetString(141506)
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 22)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = ResourceStrings.StringTable.GetString(3866)
        Me.Label6.Size = New System.Drawing.Size(946, 24)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = ResourceStrings.StringTable.GetString(141530)
        '
        'T5
        '
        Me.T5.BackColor = System.Drawing.SystemColors.Control
        Me.T5.Controls.Add(Me.LinkLabel3)
        Me.T5.Controls.Add(Me.StartupCheckBox)
        Me.T5.Controls.Add(Me.LinkLabel2)
        Me.T5.Controls.Add(Me.Label14)
        Me.T5.Controls.Add(Me.GroupBox9)
        Me.T5.Controls.Add(Me.GroupBox10)
        Me.T5.Location = New System.Drawing.Point(8, 36)
        Me.T5.Name = ResourceStrings.StringTable.GetString(141618)
        Me.T5.Size = New System.Drawing.Size(1120, 406)
        Me.T5.TabIndex = 5
        Me.T5.Text = ResourceStrings.StringTable.GetString(141626)
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(940, 24)
        Me.LinkLabel3.Name = ResourceStrings.StringTable.GetString(1100)
        Me.LinkLabel3.Size = New System.Drawing.Size(82, 24)
        Me.LinkLabel3.TabIndex = 45
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = ResourceStrings.StringTable.GetString(141644)
        '
        'StartupCheckBox
        '
        Me.StartupCheckBox.AutoSize = True
        Me.StartupCheckBox.Location = New System.Drawing.Point(796, 24)
        Me.StartupCheckBox.Name = ResourceStrings.StringTable.GetString(141656)
        Me.StartupCheckBox.Size = New System.Drawing.Size(138, 28)
        Me.StartupCheckBox.TabIndex = 44
        Me.StartupCheckBox.Text = ResourceStrings.StringTable.GetString(141676)
        Me.StartupCheckBox.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(493, 25)
        Me.LinkLabel2.Name = ResourceStrings.StringTable.GetString(1136)
        Me.LinkLabel2.Size = New System.Drawing.Size(274, 24)
        Me.LinkLabel2.TabIndex = 43
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = ResourceStrings.StringTable.GetString(141688)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(24, 28)
        Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label14.Name = ResourceStrings.StringTable.GetString(11680)
        Me.Label14.Size = New System.Drawing.Size(460, 24)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = ResourceStrings.StringTable.GetString(141714)
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Controls.Add(Me.YC_RadioFold)
        Me.GroupBox9.Controls.Add(Me.YC_Radiofiles)
        Me.GroupBox9.Controls.Add(Me.YC_Czml)
        Me.GroupBox9.Location = New System.Drawing.Point(20, 58)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox9.Name = ResourceStrings.StringTable.GetString(141758)
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox9.Size = New System.Drawing.Size(1090, 88)
        Me.GroupBox9.TabIndex = 42
        Me.GroupBox9.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 40)
        Me.Label19.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label19.Name = ResourceStrings.StringTable.GetString(116398)
        Me.Label19.Size = New System.Drawing.Size(178, 24)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = ResourceStrings.StringTable.GetString(93398)
        '
        'YC_RadioFold
        '
        Me.YC_RadioFold.AutoSize = True
        Me.YC_RadioFold.Location = New System.Drawing.Point(494, 36)
        Me.YC_RadioFold.Margin = New System.Windows.Forms.Padding(6)
        Me.YC_RadioFold.Name = ResourceStrings.StringTable.GetString(141780)
        Me.YC_RadioFold.Size = New System.Drawing.Size(161, 28)
        Me.YC_RadioFold.TabIndex = 3
        Me.YC_RadioFold.Text = ResourceStrings.StringTable.GetString(22986)
        Me.YC_RadioFold.UseVisualStyleBackColor = True
        '
        'YC_Radiofiles
        '
        Me.YC_Radiofiles.AutoSize = True
        Me.YC_Radiofiles.Checked = True
        Me.YC_Radiofiles.Location = New System.Drawing.Point(220, 36)
        Me.YC_Radiofiles.Margin = New System.Windows.Forms.Padding(6)
        Me.YC_Radiofiles.Name = ResourceStrings.StringTable.GetString(141808)
        Me.YC_Radiofiles.Size = New System.Drawing.Size(185, 28)
        Me.YC_Radiofiles.TabIndex = 2
        Me.YC_Radiofiles.TabStop = True
        Me.YC_Radiofiles.Text = ResourceStrings.StringTable.GetString(39082)
        Me.YC_Radiofiles.UseVisualStyleBackColor = True
        '
        'YC_Czml
        '
        Me.YC_Czml.AutoSize = True
        Me.YC_Czml.Enabled = False
        Me.YC_Czml.Location = New System.Drawing.Point(776, 38)
        Me.YC_Czml.Margin = New System.Windows.Forms.Padding(6)
        Me.YC_Czml.Name = ResourceStrings.StringTable.GetString(141838)
        Me.YC_Czml.Size = New System.Drawing.Size(162, 28)
        Me.YC_Czml.TabIndex = 1
        Me.YC_Czml.Text = ResourceStrings.StringTable.GetString(11486)
        Me.YC_Czml.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.YC_R2)
        Me.GroupBox10.Controls.Add(Me.Label20)
        Me.GroupBox10.Controls.Add(Me.YC_R3)
        Me.GroupBox10.Controls.Add(Me.YC_R1)
        Me.GroupBox10.Controls.Add(Me.YC_text)
        Me.GroupBox10.Location = New System.Drawing.Point(20, 156)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox10.Name = ResourceStrings.StringTable.GetString(141856)
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox10.Size = New System.Drawing.Size(1090, 222)
        Me.GroupBox10.TabIndex = 41
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = ResourceStrings.StringTable.GetString(141880)
        '
        'YC_R2
        '
        Me.YC_R2.AutoSize = True
        Me.YC_R2.Location = New System.Drawing.Point(294, 38)
        Me.YC_R2.Margin = New System.Windows.Forms.Padding(6)
        Me.YC_R2.Name = ResourceStrings.StringTable.GetString(141904)
        Me.YC_R2.Size = New System.Drawing.Size(401, 28)
        Me.YC_R2.TabIndex = 41
        Me.YC_R2.Text = ResourceStrings.StringTable.GetString(141918)
        Me.YC_R2.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(28, 186)
        Me.Label20.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label20.Name = ResourceStrings.StringTable.GetString(136686)
        Me.Label20.Size = New System.Drawing.Size(778, 24)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = ResourceStrings.StringTable.GetString(109878)
        '
        'YC_R3
        '
        Me.YC_R3.AutoSize = True
        Me.YC_R3.Location = New System.Drawing.Point(724, 38)
        Me.YC_R3.Margin = New System.Windows.Forms.Padding(6)
        Me.YC_R3.Name = ResourceStrings.StringTable.GetString(141952)
        Me.YC_R3.Size = New System.Drawing.Size(353, 28)
        Me.YC_R3.TabIndex = 39
        Me.YC_R3.Text = ResourceStrings.StringTable.GetString(141966)
        Me.YC_R3.UseVisualStyleBackColor = True
        '
        'YC_R1
        '
        Me.YC_R1.AutoSize = True
        Me.YC_R1.Checked = True
        Me.YC_R1.Location = New System.Drawing.Point(17, 38)
        Me.YC_R1.Margin = New System.Windows.Forms.Padding(6)
        Me.YC_R1.Name = ResourceStrings.StringTable.GetString(141996)
        Me.YC_R1.Size = New System.Drawing.Size(257, 28)
        Me.YC_R1.TabIndex = 38
        Me.YC_R1.TabStop = True
        Me.YC_R1.Text = ResourceStrings.StringTable.GetString(142010)
        Me.YC_R1.UseVisualStyleBackColor = True
        '
        'YC_text
        '
        Me.YC_text.BackColor = System.Drawing.SystemColors.Window
        Me.YC_text.Location = New System.Drawing.Point(20, 82)
        Me.YC_text.Margin = New System.Windows.Forms.Padding(6)
        Me.YC_text.Multiline = True
        Me.YC_text.Name = ResourceStrings.StringTable.GetString(142032)
        Me.YC_text.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.YC_text.Size = New System.Drawing.Size(1054, 84)
        Me.YC_text.TabIndex = 37
        '
        'T4
        '
        Me.T4.BackColor = System.Drawing.SystemColors.Control
        Me.T4.Controls.Add(Me.Label16)
        Me.T4.Controls.Add(Me.GroupBox6)
        Me.T4.Controls.Add(Me.GroupBox5)
        Me.T4.Location = New System.Drawing.Point(8, 36)
        Me.T4.Margin = New System.Windows.Forms.Padding(6)
        Me.T4.Name = ResourceStrings.StringTable.GetString(142050)
        Me.T4.Size = New System.Drawing.Size(1120, 406)
        Me.T4.TabIndex = 4
        Me.T4.Text = ResourceStrings.StringTable.GetString(142058)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(24, 28)
        Me.Label16.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label16.Name = ResourceStrings.StringTable.GetString(11782)
        Me.Label16.Size = New System.Drawing.Size(1010, 24)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = ResourceStrings.StringTable.GetString(142076)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.RadioFold)
        Me.GroupBox6.Controls.Add(Me.Radiofiles)
        Me.GroupBox6.Controls.Add(Me.Czml)
        Me.GroupBox6.Location = New System.Drawing.Point(20, 58)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Name = ResourceStrings.StringTable.GetString(11418)
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Size = New System.Drawing.Size(1090, 88)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 40)
        Me.Label17.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label17.Name = ResourceStrings.StringTable.GetString(101846)
        Me.Label17.Size = New System.Drawing.Size(178, 24)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = ResourceStrings.StringTable.GetString(93398)
        '
        'RadioFold
        '
        Me.RadioFold.AutoSize = True
        Me.RadioFold.Location = New System.Drawing.Point(494, 36)
        Me.RadioFold.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioFold.Name = ResourceStrings.StringTable.GetString(39036)
        Me.RadioFold.Size = New System.Drawing.Size(161, 28)
        Me.RadioFold.TabIndex = 3
        Me.RadioFold.Text = ResourceStrings.StringTable.GetString(22986)
        Me.RadioFold.UseVisualStyleBackColor = True
        '
        'Radiofiles
        '
        Me.Radiofiles.AutoSize = True
        Me.Radiofiles.Checked = True
        Me.Radiofiles.Location = New System.Drawing.Point(220, 36)
        Me.Radiofiles.Margin = New System.Windows.Forms.Padding(6)
        Me.Radiofiles.Name = ResourceStrings.StringTable.GetString(39058)
        Me.Radiofiles.Size = New System.Drawing.Size(185, 28)
        Me.Radiofiles.TabIndex = 2
        Me.Radiofiles.TabStop = True
        Me.Radiofiles.Text = ResourceStrings.StringTable.GetString(39082)
        Me.Radiofiles.UseVisualStyleBackColor = True
        '
        'Czml
        '
        Me.Czml.AutoSize = True
        Me.Czml.Enabled = False
        Me.Czml.Location = New System.Drawing.Point(776, 38)
        Me.Czml.Margin = New System.Windows.Forms.Padding(6)
        Me.Czml.Name = ResourceStrings.StringTable.GetString(23046)
        Me.Czml.Size = New System.Drawing.Size(162, 28)
        Me.Czml.TabIndex = 1
        Me.Czml.Text = ResourceStrings.StringTable.GetString(11486)
        Me.Czml.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.SC_R2)
        Me.GroupBox5.Controls.Add(Me.SC_TS)
        Me.GroupBox5.Controls.Add(Me.SC_R3)
        Me.GroupBox5.Controls.Add(Me.SC_R1)
        Me.GroupBox5.Controls.Add(Me.SC_text)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 156)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox5.Name = ResourceStrings.StringTable.GetString(38956)
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox5.Size = New System.Drawing.Size(1090, 222)
        Me.GroupBox5.TabIndex = 38
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = ResourceStrings.StringTable.GetString(141880)
        '
        'SC_R2
        '
        Me.SC_R2.AutoSize = True
        Me.SC_R2.Location = New System.Drawing.Point(294, 38)
        Me.SC_R2.Margin = New System.Windows.Forms.Padding(6)
        Me.SC_R2.Name = ResourceStrings.StringTable.GetString(142164)
        Me.SC_R2.Size = New System.Drawing.Size(401, 28)
        Me.SC_R2.TabIndex = 41
        Me.SC_R2.Text = ResourceStrings.StringTable.GetString(142178)
        Me.SC_R2.UseVisualStyleBackColor = True
        '
        'SC_TS
        '
        Me.SC_TS.AutoSize = True
        Me.SC_TS.ForeColor = System.Drawing.Color.Red
        Me.SC_TS.Location = New System.Drawing.Point(28, 186)
        Me.SC_TS.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.SC_TS.Name = ResourceStrings.StringTable.GetString(142212)
        Me.SC_TS.Size = New System.Drawing.Size(778, 24)
        Me.SC_TS.TabIndex = 40
        Me.SC_TS.Text = ResourceStrings.StringTable.GetString(109878)
        '
        'SC_R3
        '
        Me.SC_R3.AutoSize = True
        Me.SC_R3.Location = New System.Drawing.Point(724, 38)
        Me.SC_R3.Margin = New System.Windows.Forms.Padding(6)
        Me.SC_R3.Name = ResourceStrings.StringTable.GetString(142226)
        Me.SC_R3.Size = New System.Drawing.Size(353, 28)
        Me.SC_R3.TabIndex = 39
        Me.SC_R3.Text = ResourceStrings.StringTable.GetString(142240)
        Me.SC_R3.UseVisualStyleBackColor = True
        '
        'SC_R1
        '
        Me.SC_R1.AutoSize = True
        Me.SC_R1.Checked = True
        Me.SC_R1.Location = New System.Drawing.Point(17, 38)
        Me.SC_R1.Margin = New System.Windows.Forms.Padding(6)
        Me.SC_R1.Name = ResourceStrings.StringTable.GetString(142270)
        Me.SC_R1.Size = New System.Drawing.Size(257, 28)
        Me.SC_R1.TabIndex = 38
        Me.SC_R1.TabStop = True
        Me.SC_R1.Text = ResourceStrings.StringTable.GetString(142284)
        Me.SC_R1.UseVisualStyleBackColor = True
        '
        'SC_text
        '
        Me.SC_text.BackColor = System.Drawing.SystemColors.Window
        Me.SC_text.Location = New System.Drawing.Point(20, 82)
        Me.SC_text.Margin = New System.Windows.Forms.Padding(6)
        Me.SC_text.Multiline = True
        Me.SC_text.Name = ResourceStrings.StringTable.GetString(142306)
        Me.SC_text.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SC_text.Size = New System.Drawing.Size(1054, 84)
        Me.SC_text.TabIndex = 37
        '
        'ThirdTab
        '
        Me.ThirdTab.BackColor = System.Drawing.SystemColors.Control
        Me.ThirdTab.Controls.Add(Me.LinkLabel1)
        Me.ThirdTab.Controls.Add(Me.Label11)
        Me.ThirdTab.Controls.Add(Me.GroupBox7)
        Me.ThirdTab.Controls.Add(Me.GroupBox8)
        Me.ThirdTab.Controls.Add(Me.GroupBox4)
        Me.ThirdTab.Controls.Add(Me.Label15)
        Me.ThirdTab.Controls.Add(Me.Label10)
        Me.ThirdTab.Location = New System.Drawing.Point(8, 36)
        Me.ThirdTab.Margin = New System.Windows.Forms.Padding(6)
        Me.ThirdTab.Name = ResourceStrings.StringTable.GetString(142324)
        Me.ThirdTab.Size = New System.Drawing.Size(1120, 406)
        Me.ThirdTab.TabIndex = 2
        Me.ThirdTab.Text = ResourceStrings.StringTable.GetString(142332)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(766, 106)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel1.Name = ResourceStrings.StringTable.GetString(1188)
        Me.LinkLabel1.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel1.TabIndex = 34
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = ResourceStrings.StringTable.GetString(142350)
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, ResourceStrings.StringTable.GetString(142350))
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 102)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = ResourceStrings.StringTable.GetString(3172)
        Me.Label11.Size = New System.Drawing.Size(658, 48)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = ResourceStrings.StringTable.GetString(142374)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cWDdisplay)
        Me.GroupBox7.Controls.Add(Me.cClearFormula)
        Me.GroupBox7.Controls.Add(Me.cClearFormat)
        Me.GroupBox7.Location = New System.Drawing.Point(20, 146)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox7.Name = ResourceStrings.StringTable.GetString(127112)
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox7.Size = New System.Drawing.Size(1082, 76)
        Me.GroupBox7.TabIndex = 40
        Me.GroupBox7.TabStop = False
        '
        'cWDdisplay
        '
        Me.cWDdisplay.AutoSize = True
        Me.cWDdisplay.Checked = True
        Me.cWDdisplay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cWDdisplay.Location = New System.Drawing.Point(24, 32)
        Me.cWDdisplay.Margin = New System.Windows.Forms.Padding(6)
        Me.cWDdisplay.Name = ResourceStrings.StringTable.GetString(142520)
        Me.cWDdisplay.Size = New System.Drawing.Size(378, 28)
        Me.cWDdisplay.TabIndex = 37
        Me.cWDdisplay.Text = ResourceStrings.StringTable.GetString(142544)
        Me.cWDdisplay.UseVisualStyleBackColor = True
        '
        'cClearFormula
        '
        Me.cClearFormula.AutoSize = True
        Me.cClearFormula.Checked = True
        Me.cClearFormula.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cClearFormula.Location = New System.Drawing.Point(424, 32)
        Me.cClearFormula.Margin = New System.Windows.Forms.Padding(6)
        Me.cClearFormula.Name = ResourceStrings.StringTable.GetString(142576)
        Me.cClearFormula.Size = New System.Drawing.Size(138, 28)
        Me.cClearFormula.TabIndex = 38
        Me.cClearFormula.Text = ResourceStrings.StringTable.GetString(142606)
        Me.cClearFormula.UseVisualStyleBackColor = True
        '
        'cClearFormat
        '
        Me.cClearFormat.AutoSize = True
        Me.cClearFormat.Location = New System.Drawing.Point(630, 32)
        Me.cClearFormat.Margin = New System.Windows.Forms.Padding(6)
        Me.cClearFormat.Name = ResourceStrings.StringTable.GetString(142618)
        Me.cClearFormat.Size = New System.Drawing.Size(138, 28)
        Me.cClearFormat.TabIndex = 39
        Me.cClearFormat.Text = ResourceStrings.StringTable.GetString(142646)
        Me.cClearFormat.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.WD_dwd)
        Me.GroupBox8.Controls.Add(Me.WD_wjj)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Location = New System.Drawing.Point(20, 218)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox8.Name = ResourceStrings.StringTable.GetString(126564)
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox8.Size = New System.Drawing.Size(1082, 72)
        Me.GroupBox8.TabIndex = 41
        Me.GroupBox8.TabStop = False
        '
        'WD_dwd
        '
        Me.WD_dwd.AutoSize = True
        Me.WD_dwd.Location = New System.Drawing.Point(424, 30)
        Me.WD_dwd.Margin = New System.Windows.Forms.Padding(6)
        Me.WD_dwd.Name = ResourceStrings.StringTable.GetString(142658)
        Me.WD_dwd.Size = New System.Drawing.Size(185, 28)
        Me.WD_dwd.TabIndex = 39
        Me.WD_dwd.TabStop = True
        Me.WD_dwd.Text = ResourceStrings.StringTable.GetString(39082)
        Me.WD_dwd.UseVisualStyleBackColor = True
        '
        'WD_wjj
        '
        Me.WD_wjj.AutoSize = True
        Me.WD_wjj.Checked = True
        Me.WD_wjj.Location = New System.Drawing.Point(230, 28)
        Me.WD_wjj.Margin = New System.Windows.Forms.Padding(6)
        Me.WD_wjj.Name = ResourceStrings.StringTable.GetString(142674)
        Me.WD_wjj.Size = New System.Drawing.Size(161, 28)
        Me.WD_wjj.TabIndex = 38
        Me.WD_wjj.TabStop = True
        Me.WD_wjj.Text = ResourceStrings.StringTable.GetString(22986)
        Me.WD_wjj.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 32)
        Me.Label18.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label18.Name = ResourceStrings.StringTable.GetString(102288)
        Me.Label18.Size = New System.Drawing.Size(202, 24)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = ResourceStrings.StringTable.GetString(142690)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label13.Location = New System.Drawing.Point(626, 34)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = ResourceStrings.StringTable.GetString(11662)
        Me.Label13.Size = New System.Drawing.Size(418, 24)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = ResourceStrings.StringTable.GetString(142710)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.RadioButton6)
        Me.GroupBox4.Controls.Add(Me.RadioButton5)
        Me.GroupBox4.Location = New System.Drawing.Point(20, 286)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Name = ResourceStrings.StringTable.GetString(15682)
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Size = New System.Drawing.Size(1082, 78)
        Me.GroupBox4.TabIndex = 35
        Me.GroupBox4.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(28, 34)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = ResourceStrings.StringTable.GetString(4202)
        Me.Label12.Size = New System.Drawing.Size(202, 24)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = ResourceStrings.StringTable.GetString(140834)
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton6.Location = New System.Drawing.Point(630, 30)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioButton6.Name = ResourceStrings.StringTable.GetString(126446)
        Me.RadioButton6.Size = New System.Drawing.Size(377, 28)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.Text = ResourceStrings.StringTable.GetString(110010)
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton5.Location = New System.Drawing.Point(254, 30)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioButton5.Name = ResourceStrings.StringTable.GetString(142748)
        Me.RadioButton5.Size = New System.Drawing.Size(149, 28)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = ResourceStrings.StringTable.GetString(110082)
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 60)
        Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label15.Name = ResourceStrings.StringTable.GetString(11272)
        Me.Label15.Size = New System.Drawing.Size(898, 24)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = ResourceStrings.StringTable.GetString(142776)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 18)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = ResourceStrings.StringTable.GetString(3202)
        Me.Label10.Size = New System.Drawing.Size(778, 24)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = ResourceStrings.StringTable.GetString(142854)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(524, 484)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6)
        Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
        Me.Button1.Size = New System.Drawing.Size(166, 56)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = ResourceStrings.StringTable.GetString(142922)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(742, 484)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6)
        Me.Button2.Name = ResourceStrings.StringTable.GetString(1744)
        Me.Button2.Size = New System.Drawing.Size(150, 56)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = ResourceStrings.StringTable.GetString(5988)
        Me.ToolTip1.SetToolTip(Me.Button2, ResourceStrings.StringTable.GetString(132482))
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(946, 484)
        Me.Button3.Margin = New System.Windows.Forms.Padding(6)
        Me.Button3.Name = ResourceStrings.StringTable.GetString(1778)
        Me.Button3.Size = New System.Drawing.Size(150, 56)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = ResourceStrings.StringTable.GetString(6566)
        Me.ToolTip1.SetToolTip(Me.Button3, ResourceStrings.StringTable.GetString(142942))
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = ResourceStrings.StringTable.GetString(380)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 454)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.ProgressBar1.Name = ResourceStrings.StringTable.GetString(10042)
        Me.ProgressBar1.Size = New System.Drawing.Size(1132, 20)
        Me.ProgressBar1.TabIndex = 6
        Me.ProgressBar1.Visible = False
        '
        'CzDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(1148, 550)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.Name = ResourceStrings.StringTable.GetString(142950)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(142964)
        Me.TabControl1.ResumeLayout(False)
        Me.FirstTab.ResumeLayout(False)
        Me.FirstTab.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SecondTab.ResumeLayout(False)
        Me.SecondTab.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.T5.ResumeLayout(False)
        Me.T5.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.T4.ResumeLayout(False)
        Me.T4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ThirdTab.ResumeLayout(False)
        Me.ThirdTab.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
