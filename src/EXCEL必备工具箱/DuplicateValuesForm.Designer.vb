Namespace EXCEL必备工具箱
Partial Class DuplicateValuesForm
    Inherits Form

    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        ToolTip1 = New ToolTip(components)
        Button2 = New Button()
        ZY_Button2 = New Button()
        ColorDialog1 = New ColorDialog()
        TabControl1 = New TabControl()
        TabPage1 = New TabPage()
        Button4 = New Button()
        Frame1 = New GroupBox()
        Check6 = New CheckBox()
        Option3 = New RadioButton()
        Check5 = New CheckBox()
        Check4 = New CheckBox()
        Option2 = New RadioButton()
        Command3 = New Button()
        Option1 = New RadioButton()
        StatusLabel = New Label()
        Label1 = New Label()
        Button1 = New Button()
        ProgressBar1 = New ProgressBar()
        Button3 = New Button()
        GroupBox1 = New GroupBox()
        CheckBox1 = New CheckBox()
        Check3 = New CheckBox()
        Check2 = New CheckBox()
        Check1 = New CheckBox()
        TabPage2 = New TabPage()
        ZY_Button4 = New Button()
        ZY_Button1 = New Button()
        ZY_ProgressBar1 = New ProgressBar()
        ZY_Button3 = New Button()
        ZY_GroupBox2 = New GroupBox()
        ZY_CFZclear = New CheckBox()
        CfzBsCheckBox = New CheckBox()
        CfzActionButton = New Button()
        CfzHintLabel = New Label()
        ZY_GroupBox3 = New GroupBox()
        WyzActionButton = New Button()
        WyzCheckBox = New CheckBox()
        WyzHintLabel = New Label()
        ZY_GroupBox4 = New GroupBox()
        ZY_NRDcom = New ComboBox()
        Label6 = New Label()
        NrdCheck = New CheckBox()
        ZY_GroupBox5 = New GroupBox()
        HighlightCheck = New CheckBox()
        DcCfzCheck = New CheckBox()
        DataCheckWyz = New CheckBox()
        HighlightToggle = New CheckBox()
        Label5 = New Label()
        ZY_GroupBox1 = New GroupBox()
        ZY_firstCFZ = New CheckBox()
        ZY_comRowCol = New ComboBox()
        Label3 = New Label()
        Label2 = New Label()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        Frame1.SuspendLayout()
        GroupBox1.SuspendLayout()
        TabPage2.SuspendLayout()
        ZY_GroupBox2.SuspendLayout()
        ZY_GroupBox3.SuspendLayout()
        ZY_GroupBox4.SuspendLayout()
        ZY_GroupBox5.SuspendLayout()
        ZY_GroupBox1.SuspendLayout()
        SuspendLayout()
        ' 
        ' Button2
        ' 
        Button2.BackColor = SystemColors.Control
        Button2.Cursor = Cursors.Default
        Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Button2.ForeColor = SystemColors.ControlText
        Button2.Location = New Point(137, 238)
        Button2.Margin = New Padding(2)
        Button2.Name = ""
        Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button2.Size = New Size(82, 27)
        Button2.TabIndex = 15
        Button2.Text = ""
        ToolTip1.SetToolTip(Button2, "")
        Button2.UseVisualStyleBackColor = False
        ' 
        ' ZY_Button2
        ' 
        ZY_Button2.BackColor = SystemColors.Control
        ZY_Button2.Cursor = Cursors.Default
        ZY_Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ZY_Button2.ForeColor = SystemColors.ControlText
        ZY_Button2.Location = New Point(137, 238)
        ZY_Button2.Margin = New Padding(2)
        ZY_Button2.Name = ""
        ZY_Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        ZY_Button2.Size = New Size(82, 27)
        ZY_Button2.TabIndex = 23
        ZY_Button2.Text = ""
        ToolTip1.SetToolTip(ZY_Button2, "")
        ZY_Button2.UseVisualStyleBackColor = False
        ' 
        ' TabControl1
        ' 
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Location = New Point(5, 3)
        TabControl1.Name = ""
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(466, 300)
        TabControl1.TabIndex = 19
        ' 
        ' TabPage1
        ' 
        TabPage1.BackColor = SystemColors.ButtonFace
        TabPage1.Controls.Add(Button4)
        TabPage1.Controls.Add(Frame1)
        TabPage1.Controls.Add(Label1)
        TabPage1.Controls.Add(Button1)
        TabPage1.Controls.Add(ProgressBar1)
        TabPage1.Controls.Add(Button3)
        TabPage1.Controls.Add(Button2)
        TabPage1.Controls.Add(GroupBox1)
        TabPage1.Location = New Point(4, 22)
        TabPage1.Name = ""
        TabPage1.Padding = New Padding(3)
        TabPage1.Size = New Size(458, 274)
        TabPage1.TabIndex = 0
        TabPage1.Text = ""
        ' 
        ' Button4
        ' 
        Button4.BackColor = SystemColors.Control
        Button4.Cursor = Cursors.Default
        Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Button4.ForeColor = SystemColors.ControlText
        Button4.Location = New Point(248, 238)
        Button4.Margin = New Padding(2)
        Button4.Name = ""
        Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button4.Size = New Size(82, 27)
        Button4.TabIndex = 26
        Button4.Text = ""
        Button4.UseVisualStyleBackColor = False
        ' 
        ' Frame1
        ' 
        Frame1.BackColor = SystemColors.Control
        Frame1.Controls.Add(Check6)
        Frame1.Controls.Add(Option3)
        Frame1.Controls.Add(Check5)
        Frame1.Controls.Add(Check4)
        Frame1.Controls.Add(Option2)
        Frame1.Controls.Add(Command3)
        Frame1.Controls.Add(Option1)
        Frame1.Controls.Add(StatusLabel)
        Frame1.ForeColor = SystemColors.ControlText
        Frame1.Location = New Point(5, 5)
        Frame1.Margin = New Padding(2)
        Frame1.Name = ""
        Frame1.Padding = New Padding(0)
        Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame1.Size = New Size(448, 129)
        Frame1.TabIndex = 12
        Frame1.TabStop = False
        Frame1.Text = ""
        ' 
        ' Check6
        ' 
        Check6.AutoSize = True
        Check6.Location = New Point(319, 105)
        Check6.Margin = New Padding(2)
        Check6.Name = ""
        Check6.Size = New Size(108, 16)
        Check6.TabIndex = 16
        Check6.Text = ""
        Check6.UseVisualStyleBackColor = True
        ' 
        ' Option3
        ' 
        Option3.AutoSize = True
        Option3.BackColor = SystemColors.Control
        Option3.Cursor = Cursors.Default
        Option3.ForeColor = SystemColors.ControlText
        Option3.Location = New Point(13, 75)
        Option3.Margin = New Padding(2)
        Option3.Name = ""
        Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option3.Size = New Size(59, 16)
        Option3.TabIndex = 13
        Option3.Text = ""
        Option3.UseVisualStyleBackColor = False
        ' 
        ' Check5
        ' 
        Check5.AutoSize = True
        Check5.Location = New Point(201, 105)
        Check5.Margin = New Padding(2)
        Check5.Name = ""
        Check5.Size = New Size(108, 16)
        Check5.TabIndex = 15
        Check5.Text = ""
        Check5.UseVisualStyleBackColor = True
        ' 
        ' Check4
        ' 
        Check4.AutoSize = True
        Check4.Cursor = Cursors.Default
        Check4.Location = New Point(13, 105)
        Check4.Margin = New Padding(2)
        Check4.Name = ""
        Check4.Size = New Size(168, 16)
        Check4.TabIndex = 14
        Check4.Text = ""
        Check4.UseVisualStyleBackColor = True
        ' 
        ' Option2
        ' 
        Option2.AutoSize = True
        Option2.BackColor = SystemColors.Control
        Option2.Cursor = Cursors.Default
        Option2.ForeColor = SystemColors.ControlText
        Option2.Location = New Point(13, 49)
        Option2.Margin = New Padding(2)
        Option2.Name = ""
        Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option2.Size = New Size(71, 16)
        Option2.TabIndex = 10
        Option2.TabStop = True
        Option2.Text = ""
        Option2.UseVisualStyleBackColor = False
        ' 
        ' Command3
        ' 
        Command3.BackColor = SystemColors.Control
        Command3.Cursor = Cursors.Default
        Command3.ForeColor = SystemColors.ControlText
        Command3.Location = New Point(90, 14)
        Command3.Margin = New Padding(2)
        Command3.Name = ""
        Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Command3.Size = New Size(128, 31)
        Command3.TabIndex = 11
        Command3.Text = ""
        Command3.UseVisualStyleBackColor = False
        ' 
        ' Option1
        ' 
        Option1.AutoSize = True
        Option1.BackColor = SystemColors.Control
        Option1.Checked = True
        Option1.Cursor = Cursors.Default
        Option1.ForeColor = SystemColors.ControlText
        Option1.Location = New Point(13, 23)
        Option1.Margin = New Padding(2)
        Option1.Name = ""
        Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option1.Size = New Size(71, 16)
        Option1.TabIndex = 9
        Option1.TabStop = True
        Option1.Text = ""
        Option1.UseVisualStyleBackColor = False
        ' 
        ' StatusLabel
        ' 
        StatusLabel.BackColor = SystemColors.Window
        StatusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        StatusLabel.Cursor = Cursors.Hand
        StatusLabel.ForeColor = SystemColors.HotTrack
        StatusLabel.Location = New Point(222, 16)
        StatusLabel.Margin = New Padding(2, 0, 2, 0)
        StatusLabel.Name = ""
        StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        StatusLabel.Size = New Size(213, 25)
        StatusLabel.TabIndex = 12
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
        Label1.Location = New Point(5, 206)
        Label1.Name = ""
        Label1.Size = New Size(0, 12)
        Label1.TabIndex = 18
        Label1.Visible = False
        ' 
        ' Button1
        ' 
        Button1.BackColor = SystemColors.Control
        Button1.Cursor = Cursors.Default
        Button1.ForeColor = SystemColors.ControlText
        Button1.Location = New Point(22, 238)
        Button1.Margin = New Padding(2)
        Button1.Name = ""
        Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button1.Size = New Size(82, 27)
        Button1.TabIndex = 10
        Button1.Text = ""
        Button1.UseVisualStyleBackColor = False
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Location = New Point(3, 225)
        ProgressBar1.Name = ""
        ProgressBar1.Size = New Size(449, 8)
        ProgressBar1.TabIndex = 16
        ProgressBar1.Visible = False
        ' 
        ' Button3
        ' 
        Button3.BackColor = SystemColors.Control
        Button3.Cursor = Cursors.Default
        Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Button3.ForeColor = SystemColors.ControlText
        Button3.Location = New Point(351, 238)
        Button3.Margin = New Padding(2)
        Button3.Name = ""
        Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button3.Size = New Size(82, 27)
        Button3.TabIndex = 11
        Button3.Text = ""
        Button3.UseVisualStyleBackColor = False
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(CheckBox1)
        GroupBox1.Controls.Add(Check3)
        GroupBox1.Controls.Add(Check2)
        GroupBox1.Controls.Add(Check1)
        GroupBox1.Location = New Point(5, 135)
        GroupBox1.Name = ""
        GroupBox1.Size = New Size(447, 66)
        GroupBox1.TabIndex = 17
        GroupBox1.TabStop = False
        ' 
        ' CheckBox1
        ' 
        CheckBox1.AutoSize = True
        CheckBox1.Location = New Point(226, 37)
        CheckBox1.Margin = New Padding(2)
        CheckBox1.Name = ""
        CheckBox1.Size = New Size(156, 16)
        CheckBox1.TabIndex = 16
        CheckBox1.Text = ""
        CheckBox1.UseVisualStyleBackColor = True
        ' 
        ' Check3
        ' 
        Check3.AutoSize = True
        Check3.Location = New Point(31, 37)
        Check3.Name = ""
        Check3.Size = New Size(168, 16)
        Check3.TabIndex = 15
        Check3.Text = ""
        Check3.UseVisualStyleBackColor = True
        ' 
        ' Check2
        ' 
        Check2.AutoSize = True
        Check2.BackColor = SystemColors.Control
        Check2.Checked = True
        Check2.CheckState = CheckState.Checked
        Check2.Cursor = Cursors.Default
        Check2.ForeColor = SystemColors.ControlText
        Check2.Location = New Point(207, 17)
        Check2.Margin = New Padding(2)
        Check2.Name = ""
        Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Check2.Size = New Size(192, 16)
        Check2.TabIndex = 14
        Check2.Text = ""
        Check2.UseVisualStyleBackColor = False
        ' 
        ' Check1
        ' 
        Check1.AutoSize = True
        Check1.BackColor = SystemColors.Control
        Check1.Checked = True
        Check1.CheckState = CheckState.Checked
        Check1.Cursor = Cursors.Default
        Check1.ForeColor = SystemColors.ControlText
        Check1.Location = New Point(11, 16)
        Check1.Margin = New Padding(2)
        Check1.Name = ""
        Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Check1.Size = New Size(192, 16)
        Check1.TabIndex = 13
        Check1.Text = ""
        Check1.UseVisualStyleBackColor = False
        ' 
        ' TabPage2
        ' 
        TabPage2.BackColor = SystemColors.ButtonFace
        TabPage2.Controls.Add(ZY_Button4)
        TabPage2.Controls.Add(ZY_Button1)
        TabPage2.Controls.Add(ZY_ProgressBar1)
        TabPage2.Controls.Add(ZY_Button3)
        TabPage2.Controls.Add(ZY_Button2)
        TabPage2.Controls.Add(ZY_GroupBox2)
        TabPage2.Controls.Add(ZY_GroupBox3)
        TabPage2.Controls.Add(ZY_GroupBox4)
        TabPage2.Controls.Add(ZY_GroupBox5)
        TabPage2.Controls.Add(ZY_GroupBox1)
        TabPage2.Location = New Point(4, 22)
        TabPage2.Name = ""
        TabPage2.Padding = New Padding(3)
        TabPage2.Size = New Size(458, 274)
        TabPage2.TabIndex = 1
        TabPage2.Text = ""
        ' 
        ' ZY_Button4
        ' 
        ZY_Button4.BackColor = SystemColors.Control
        ZY_Button4.Cursor = Cursors.Default
        ZY_Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ZY_Button4.ForeColor = SystemColors.ControlText
        ZY_Button4.Location = New Point(248, 238)
        ZY_Button4.Margin = New Padding(2)
        ZY_Button4.Name = ""
        ZY_Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
        ZY_Button4.Size = New Size(82, 27)
        ZY_Button4.TabIndex = 25
        ZY_Button4.Text = ""
        ZY_Button4.UseVisualStyleBackColor = False
        ' 
        ' ZY_Button1
        ' 
        ZY_Button1.BackColor = SystemColors.Control
        ZY_Button1.Cursor = Cursors.Default
        ZY_Button1.ForeColor = SystemColors.ControlText
        ZY_Button1.Location = New Point(22, 238)
        ZY_Button1.Margin = New Padding(2)
        ZY_Button1.Name = ""
        ZY_Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        ZY_Button1.Size = New Size(82, 27)
        ZY_Button1.TabIndex = 21
        ZY_Button1.Text = ""
        ZY_Button1.UseVisualStyleBackColor = False
        ' 
        ' ZY_ProgressBar1
        ' 
        ZY_ProgressBar1.Location = New Point(3, 225)
        ZY_ProgressBar1.Name = ""
        ZY_ProgressBar1.Size = New Size(449, 8)
        ZY_ProgressBar1.TabIndex = 24
        ZY_ProgressBar1.Visible = False
        ' 
        ' ZY_Button3
        ' 
        ZY_Button3.BackColor = SystemColors.Control
        ZY_Button3.Cursor = Cursors.Default
        ZY_Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ZY_Button3.ForeColor = SystemColors.ControlText
        ZY_Button3.Location = New Point(351, 238)
        ZY_Button3.Margin = New Padding(2)
        ZY_Button3.Name = ""
        ZY_Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        ZY_Button3.Size = New Size(82, 27)
        ZY_Button3.TabIndex = 22
        ZY_Button3.Text = ""
        ZY_Button3.UseVisualStyleBackColor = False
        ' 
        ' ZY_GroupBox2
        ' 
        ZY_GroupBox2.BackColor = SystemColors.Control
        ZY_GroupBox2.Controls.Add(ZY_CFZclear)
        ZY_GroupBox2.Controls.Add(CfzBsCheckBox)
        ZY_GroupBox2.Controls.Add(CfzActionButton)
        ZY_GroupBox2.Controls.Add(CfzHintLabel)
        ZY_GroupBox2.ForeColor = SystemColors.ControlText
        ZY_GroupBox2.Location = New Point(5, 56)
        ZY_GroupBox2.Margin = New Padding(2)
        ZY_GroupBox2.Name = ""
        ZY_GroupBox2.Padding = New Padding(0)
        ZY_GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        ZY_GroupBox2.Size = New Size(447, 45)
        ZY_GroupBox2.TabIndex = 13
        ZY_GroupBox2.TabStop = False
        ZY_GroupBox2.Text = ""
        ' 
        ' ZY_CFZclear
        ' 
        ZY_CFZclear.AutoSize = True
        ZY_CFZclear.Location = New Point(344, 19)
        ZY_CFZclear.Name = ""
        ZY_CFZclear.Size = New Size(72, 16)
        ZY_CFZclear.TabIndex = 20
        ZY_CFZclear.Text = ""
        ZY_CFZclear.UseVisualStyleBackColor = True
        ' 
        ' CfzBsCheckBox
        ' 
        CfzBsCheckBox.AutoSize = True
        CfzBsCheckBox.Checked = True
        CfzBsCheckBox.CheckState = CheckState.Checked
        CfzBsCheckBox.Location = New Point(19, 20)
        CfzBsCheckBox.Name = ""
        CfzBsCheckBox.Size = New Size(72, 16)
        CfzBsCheckBox.TabIndex = 20
        CfzBsCheckBox.Text = ""
        CfzBsCheckBox.UseVisualStyleBackColor = True
        ' 
        ' CfzActionButton
        ' 
        CfzActionButton.BackColor = SystemColors.Control
        CfzActionButton.Cursor = Cursors.Default
        CfzActionButton.ForeColor = SystemColors.ControlText
        CfzActionButton.Location = New Point(106, 13)
        CfzActionButton.Margin = New Padding(2)
        CfzActionButton.Name = ""
        CfzActionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        CfzActionButton.Size = New Size(91, 27)
        CfzActionButton.TabIndex = 11
        CfzActionButton.Text = ""
        CfzActionButton.UseVisualStyleBackColor = False
        ' 
        ' CfzHintLabel
        ' 
        CfzHintLabel.BackColor = Color.Yellow
        CfzHintLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CfzHintLabel.Cursor = Cursors.Hand
        CfzHintLabel.ForeColor = SystemColors.HotTrack
        CfzHintLabel.Location = New Point(210, 17)
        CfzHintLabel.Margin = New Padding(2, 0, 2, 0)
        CfzHintLabel.Name = ""
        CfzHintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        CfzHintLabel.Size = New Size(103, 21)
        CfzHintLabel.TabIndex = 12
        ' 
        ' ZY_GroupBox3
        ' 
        ZY_GroupBox3.Controls.Add(WyzActionButton)
        ZY_GroupBox3.Controls.Add(WyzCheckBox)
        ZY_GroupBox3.Controls.Add(WyzHintLabel)
        ZY_GroupBox3.Location = New Point(5, 97)
        ZY_GroupBox3.Name = ""
        ZY_GroupBox3.Size = New Size(447, 42)
        ZY_GroupBox3.TabIndex = 17
        ZY_GroupBox3.TabStop = False
        ' 
        ' WyzActionButton
        ' 
        WyzActionButton.BackColor = SystemColors.Control
        WyzActionButton.Cursor = Cursors.Default
        WyzActionButton.ForeColor = SystemColors.ControlText
        WyzActionButton.Location = New Point(106, 11)
        WyzActionButton.Margin = New Padding(2)
        WyzActionButton.Name = ""
        WyzActionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        WyzActionButton.Size = New Size(91, 27)
        WyzActionButton.TabIndex = 18
        WyzActionButton.Text = ""
        WyzActionButton.UseVisualStyleBackColor = False
        ' 
        ' WyzCheckBox
        ' 
        WyzCheckBox.AutoSize = True
        WyzCheckBox.Checked = True
        WyzCheckBox.CheckState = CheckState.Checked
        WyzCheckBox.Location = New Point(17, 17)
        WyzCheckBox.Name = ""
        WyzCheckBox.Size = New Size(84, 16)
        WyzCheckBox.TabIndex = 0
        WyzCheckBox.Text = ""
        WyzCheckBox.UseVisualStyleBackColor = True
        ' 
        ' WyzHintLabel
        ' 
        WyzHintLabel.BackColor = Color.Cyan
        WyzHintLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        WyzHintLabel.Cursor = Cursors.Hand
        WyzHintLabel.ForeColor = SystemColors.HotTrack
        WyzHintLabel.Location = New Point(210, 12)
        WyzHintLabel.Margin = New Padding(2, 0, 2, 0)
        WyzHintLabel.Name = ""
        WyzHintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        WyzHintLabel.Size = New Size(103, 21)
        WyzHintLabel.TabIndex = 19
        ' 
        ' ZY_GroupBox4
        ' 
        ZY_GroupBox4.Controls.Add(ZY_NRDcom)
        ZY_GroupBox4.Controls.Add(Label6)
        ZY_GroupBox4.Controls.Add(NrdCheck)
        ZY_GroupBox4.Location = New Point(5, 136)
        ZY_GroupBox4.Name = ""
        ZY_GroupBox4.Size = New Size(447, 44)
        ZY_GroupBox4.TabIndex = 20
        ZY_GroupBox4.TabStop = False
        ' 
        ' ZY_NRDcom
        ' 
        ZY_NRDcom.FormattingEnabled = True
        ZY_NRDcom.Items.AddRange(New Object() {"", "", "", "", "", "", ""})
        ZY_NRDcom.Location = New Point(302, 15)
        ZY_NRDcom.Margin = New Padding(2)
        ZY_NRDcom.Name = ""
        ZY_NRDcom.Size = New Size(72, 20)
        ZY_NRDcom.TabIndex = 20
        ZY_NRDcom.Text = ""
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(208, 18)
        Label6.Name = ""
        Label6.Size = New Size(89, 12)
        Label6.TabIndex = 19
        Label6.Text = ""
        ' 
        ' NrdCheck
        ' 
        NrdCheck.AutoSize = True
        NrdCheck.Checked = True
        NrdCheck.CheckState = CheckState.Checked
        NrdCheck.Location = New Point(18, 17)
        NrdCheck.Margin = New Padding(2)
        NrdCheck.Name = ""
        NrdCheck.Size = New Size(168, 16)
        NrdCheck.TabIndex = 18
        NrdCheck.Text = ""
        NrdCheck.UseVisualStyleBackColor = True
        ' 
        ' ZY_GroupBox5
        ' 
        ZY_GroupBox5.Controls.Add(HighlightCheck)
        ZY_GroupBox5.Controls.Add(DcCfzCheck)
        ZY_GroupBox5.Controls.Add(DataCheckWyz)
        ZY_GroupBox5.Controls.Add(HighlightToggle)
        ZY_GroupBox5.Controls.Add(Label5)
        ZY_GroupBox5.Location = New Point(5, 180)
        ZY_GroupBox5.Name = ""
        ZY_GroupBox5.Size = New Size(447, 40)
        ZY_GroupBox5.TabIndex = 19
        ZY_GroupBox5.TabStop = False
        ' 
        ' HighlightCheck
        ' 
        HighlightCheck.AutoSize = True
        HighlightCheck.Location = New Point(45, 17)
        HighlightCheck.Margin = New Padding(2)
        HighlightCheck.Name = ""
        HighlightCheck.Size = New Size(108, 16)
        HighlightCheck.TabIndex = 16
        HighlightCheck.Text = ""
        HighlightCheck.UseVisualStyleBackColor = True
        ' 
        ' DcCfzCheck
        ' 
        DcCfzCheck.AutoSize = True
        DcCfzCheck.Location = New Point(344, 17)
        DcCfzCheck.Margin = New Padding(2)
        DcCfzCheck.Name = ""
        DcCfzCheck.Size = New Size(84, 16)
        DcCfzCheck.TabIndex = 20
        DcCfzCheck.Text = ""
        DcCfzCheck.UseVisualStyleBackColor = True
        ' 
        ' DataCheckWyz
        ' 
        DataCheckWyz.AutoSize = True
        DataCheckWyz.Location = New Point(253, 17)
        DataCheckWyz.Margin = New Padding(2)
        DataCheckWyz.Name = ""
        DataCheckWyz.Size = New Size(84, 16)
        DataCheckWyz.TabIndex = 19
        DataCheckWyz.Text = ""
        DataCheckWyz.UseVisualStyleBackColor = True
        ' 
        ' HighlightToggle
        ' 
        HighlightToggle.AutoSize = True
        HighlightToggle.Location = New Point(156, 17)
        HighlightToggle.Margin = New Padding(2)
        HighlightToggle.Name = ""
        HighlightToggle.Size = New Size(96, 16)
        HighlightToggle.TabIndex = 18
        HighlightToggle.Text = ""
        HighlightToggle.UseVisualStyleBackColor = True
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(6, 18)
        Label5.Name = ""
        Label5.Size = New Size(41, 12)
        Label5.TabIndex = 17
        Label5.Text = ""
        ' 
        ' ZY_GroupBox1
        ' 
        ZY_GroupBox1.Controls.Add(ZY_firstCFZ)
        ZY_GroupBox1.Controls.Add(ZY_comRowCol)
        ZY_GroupBox1.Controls.Add(Label3)
        ZY_GroupBox1.Controls.Add(Label2)
        ZY_GroupBox1.Location = New Point(5, 5)
        ZY_GroupBox1.Name = ""
        ZY_GroupBox1.Size = New Size(447, 43)
        ZY_GroupBox1.TabIndex = 14
        ZY_GroupBox1.TabStop = False
        ZY_GroupBox1.Text = ""
        ' 
        ' ZY_firstCFZ
        ' 
        ZY_firstCFZ.AutoSize = True
        ZY_firstCFZ.Cursor = Cursors.Default
        ZY_firstCFZ.Location = New Point(238, 16)
        ZY_firstCFZ.Margin = New Padding(2)
        ZY_firstCFZ.Name = ""
        ZY_firstCFZ.Size = New Size(204, 16)
        ZY_firstCFZ.TabIndex = 23
        ZY_firstCFZ.Text = ""
        ZY_firstCFZ.UseVisualStyleBackColor = True
        ' 
        ' ZY_comRowCol
        ' 
        ZY_comRowCol.DropDownStyle = ComboBoxStyle.DropDownList
        ZY_comRowCol.FormattingEnabled = True
        ZY_comRowCol.Items.AddRange(New Object() {"", ""})
        ZY_comRowCol.Location = New Point(46, 14)
        ZY_comRowCol.Name = ""
        ZY_comRowCol.Size = New Size(39, 20)
        ZY_comRowCol.TabIndex = 20
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(91, 17)
        Label3.Name = ""
        Label3.Size = New Size(137, 12)
        Label3.TabIndex = 22
        Label3.Text = ""
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(13, 17)
        Label2.Name = ""
        Label2.Size = New Size(29, 12)
        Label2.TabIndex = 21
        Label2.Text = ""
        ' 
        ' DuplicateValuesForm
        ' 
        AutoScaleDimensions = New SizeF(6.0!, 12.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        CancelButton = Button3
        ClientSize = New Size(471, 302)
        Controls.Add(TabControl1)
        Cursor = Cursors.Default
        MaximizeBox = False
        MinimizeBox = False
        Name = ""
        StartPosition = FormStartPosition.CenterScreen
        Text = ""
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage1.PerformLayout()
        Frame1.ResumeLayout(False)
        Frame1.PerformLayout()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        TabPage2.ResumeLayout(False)
        ZY_GroupBox2.ResumeLayout(False)
        ZY_GroupBox2.PerformLayout()
        ZY_GroupBox3.ResumeLayout(False)
        ZY_GroupBox3.PerformLayout()
        ZY_GroupBox4.ResumeLayout(False)
        ZY_GroupBox4.PerformLayout()
        ZY_GroupBox5.ResumeLayout(False)
        ZY_GroupBox5.PerformLayout()
        ZY_GroupBox1.ResumeLayout(False)
        ZY_GroupBox1.PerformLayout()
        ResumeLayout(False)
    End Sub
End Class
End Namespace
