Namespace EXCEL必备工具箱
Partial Class TableMergeForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.ExtraOptionsCheck = New System.Windows.Forms.CheckBox
        Me.Check4 = New System.Windows.Forms.CheckBox
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CG_LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.CG_Combo1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Option4 = New System.Windows.Forms.RadioButton
        Me.Option3 = New System.Windows.Forms.RadioButton
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.CG_Option1 = New System.Windows.Forms.RadioButton
        Me.CG_Option2 = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CG_Frame1 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CgWjjsmLink = New System.Windows.Forms.LinkLabel
        Me.CgCzmlCheck = New System.Windows.Forms.CheckBox
        Me.CgWjjCheck = New System.Windows.Forms.CheckBox
        Me.ConfirmButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.CG_Frame2 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.SecondNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.FirstNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CG_Exit = New System.Windows.Forms.Button
        Me.CG_Help = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Check5 = New System.Windows.Forms.CheckBox
        Me.CG_ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.KZ_frame3 = New System.Windows.Forms.GroupBox
        Me.KZ_chkKH = New System.Windows.Forms.CheckBox
        Me.KzChkWjjBox = New System.Windows.Forms.CheckBox
        Me.KZ_ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.KZ_Exit = New System.Windows.Forms.Button
        Me.KzSlButton = New System.Windows.Forms.Button
        Me.KzQdButton = New System.Windows.Forms.Button
        Me.KZ_Help = New System.Windows.Forms.Button
        Me.KZ_frame2 = New System.Windows.Forms.GroupBox
        Me.KZ_LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label15 = New System.Windows.Forms.Label
        Me.KzNumberTwo = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.KZ_Combo1 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.KzNumberOne = New System.Windows.Forms.NumericUpDown
        Me.KZ_frame1 = New System.Windows.Forms.GroupBox
        Me.KZ_GroupBox3 = New System.Windows.Forms.GroupBox
        Me.KzWjjsmLink = New System.Windows.Forms.LinkLabel
        Me.KzCzmlCheck = New System.Windows.Forms.CheckBox
        Me.KzWjjCheck = New System.Windows.Forms.CheckBox
        Me.KZ_Option1 = New System.Windows.Forms.RadioButton
        Me.KZ_Option2 = New System.Windows.Forms.RadioButton
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.CG_Frame1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.CG_Frame2.SuspendLayout()
        CType(Me.SecondNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.KZ_frame3.SuspendLayout()
        Me.KZ_frame2.SuspendLayout()
        CType(Me.KzNumberTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KzNumberOne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KZ_frame1.SuspendLayout()
        Me.KZ_GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Check4
        '
        Me.Check4.AutoSize = True
        Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check4.Location = New System.Drawing.Point(22, 80)
        Me.Check4.Margin = New System.Windows.Forms.Padding(4)
        Me.Check4.Name = CStr(GetLocalizedText(243426))
        Me.Check4.Size = New System.Drawing.Size(450, 28)
        Me.Check4.TabIndex = 38
        Me.Check4.Text = ResourceStrings.StringTable.GetString(243442)
        Me.Check4.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(20, 34)
        Me.Check1.Margin = New System.Windows.Forms.Padding(4)
        Me.Check1.Name = ResourceStrings.StringTable.GetString(132350)
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(474, 28)
        Me.Check1.TabIndex = 37
        Me.Check1.Text = ResourceStrings.StringTable.GetString(243480)
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.LinkLabel2)
        Me.Frame4.Controls.Add(Me.ExtraOptionsCheck)
        Me.Frame4.Controls.Add(Me.Check2)
        Me.Frame4.Controls.Add(Me.Check3)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(256, 326)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = ResourceStrings.StringTable.GetString(243520)
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(734, 124)
        Me.Frame4.TabIndex = 36
        Me.Frame4.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(426, 24)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = ResourceStrings.StringTable.GetString(1136)
        Me.LinkLabel2.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel2.TabIndex = 21
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = CStr(GetLocalizedText(380))
        '
        'ExtraOptionsCheck
        '
        Me.ExtraOptionsCheck.AutoSize = True
        Me.ExtraOptionsCheck.BackColor = System.Drawing.SystemColors.Control
        Me.ExtraOptionsCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraOptionsCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtraOptionsCheck.Location = New System.Drawing.Point(194, 28)
        Me.ExtraOptionsCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.ExtraOptionsCheck.Name = CStr(GetLocalizedText(243536))
        Me.ExtraOptionsCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraOptionsCheck.Size = New System.Drawing.Size(138, 28)
        Me.ExtraOptionsCheck.TabIndex = 20
        Me.ExtraOptionsCheck.Text = CStr(GetLocalizedText(142646))
        Me.ExtraOptionsCheck.UseVisualStyleBackColor = False
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Checked = True
        Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(24, 74)
        Me.Check2.Margin = New System.Windows.Forms.Padding(4)
        Me.Check2.Name = ResourceStrings.StringTable.GetString(243550)
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(138, 28)
        Me.Check2.TabIndex = 19
        Me.Check2.Text = ResourceStrings.StringTable.GetString(142606)
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.BackColor = System.Drawing.SystemColors.Control
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(24, 28)
        Me.Check3.Margin = New System.Windows.Forms.Padding(4)
        Me.Check3.Name = CStr(GetLocalizedText(243566))
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(138, 28)
        Me.Check3.TabIndex = 18
        Me.Check3.Text = CStr(GetLocalizedText(243582))
        Me.Check3.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font(CStr(GetLocalizedText(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(20, 110)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = ResourceStrings.StringTable.GetString(2142)
        Me.Label3.Size = New System.Drawing.Size(586, 24)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = ResourceStrings.StringTable.GetString(243594)
        '
        'CG_LinkLabel1
        '
        Me.CG_LinkLabel1.AutoSize = True
        Me.CG_LinkLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CG_LinkLabel1.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CG_LinkLabel1.Location = New System.Drawing.Point(672, 106)
        Me.CG_LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CG_LinkLabel1.Name = ResourceStrings.StringTable.GetString(243648)
        Me.CG_LinkLabel1.Size = New System.Drawing.Size(214, 24)
        Me.CG_LinkLabel1.TabIndex = 22
        Me.CG_LinkLabel1.TabStop = True
        Me.CG_LinkLabel1.Text = ResourceStrings.StringTable.GetString(243678)
        '
        'CG_Combo1
        '
        Me.CG_Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.CG_Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CG_Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CG_Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CG_Combo1.Items.AddRange(New Object() {GetLocalizedText(243700), ResourceStrings.StringTable.GetString(243708)})
        Me.CG_Combo1.Location = New System.Drawing.Point(424, 46)
        Me.CG_Combo1.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_Combo1.Name = ResourceStrings.StringTable.GetString(243716)
        Me.CG_Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CG_Combo1.Size = New System.Drawing.Size(98, 32)
        Me.CG_Combo1.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 54)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(154, 24)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = ResourceStrings.StringTable.GetString(243738)
        '
        'Option4
        '
        Me.Option4.AutoSize = True
        Me.Option4.BackColor = System.Drawing.SystemColors.Control
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(18, 74)
        Me.Option4.Margin = New System.Windows.Forms.Padding(4)
        Me.Option4.Name = ResourceStrings.StringTable.GetString(10948)
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(137, 28)
        Me.Option4.TabIndex = 18
        Me.Option4.TabStop = True
        Me.Option4.Text = ResourceStrings.StringTable.GetString(243754)
        Me.Option4.UseVisualStyleBackColor = False
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Checked = True
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(18, 24)
        Me.Option3.Margin = New System.Windows.Forms.Padding(4)
        Me.Option3.Name = CStr(GetLocalizedText(10930))
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(137, 28)
        Me.Option3.TabIndex = 17
        Me.Option3.TabStop = True
        Me.Option3.Text = CStr(GetLocalizedText(243766))
        Me.Option3.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Option4)
        Me.Frame3.Controls.Add(Me.Option3)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(14, 326)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = ResourceStrings.StringTable.GetString(11062)
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(236, 124)
        Me.Frame3.TabIndex = 35
        Me.Frame3.TabStop = False
        '
        'CG_Option1
        '
        Me.CG_Option1.AutoSize = True
        Me.CG_Option1.BackColor = System.Drawing.SystemColors.Control
        Me.CG_Option1.Checked = True
        Me.CG_Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CG_Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CG_Option1.Location = New System.Drawing.Point(24, 34)
        Me.CG_Option1.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_Option1.Name = ResourceStrings.StringTable.GetString(243778)
        Me.CG_Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CG_Option1.Size = New System.Drawing.Size(233, 28)
        Me.CG_Option1.TabIndex = 14
        Me.CG_Option1.TabStop = True
        Me.CG_Option1.Text = ResourceStrings.StringTable.GetString(11566)
        Me.CG_Option1.UseVisualStyleBackColor = False
        '
        'CG_Option2
        '
        Me.CG_Option2.AutoSize = True
        Me.CG_Option2.BackColor = System.Drawing.SystemColors.Control
        Me.CG_Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CG_Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CG_Option2.Location = New System.Drawing.Point(24, 90)
        Me.CG_Option2.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_Option2.Name = CStr(GetLocalizedText(243802))
        Me.CG_Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CG_Option2.Size = New System.Drawing.Size(209, 28)
        Me.CG_Option2.TabIndex = 13
        Me.CG_Option2.TabStop = True
        Me.CG_Option2.Text = ResourceStrings.StringTable.GetString(11610)
        Me.CG_Option2.UseVisualStyleBackColor = False
        '
        'CG_Frame1
        '
        Me.CG_Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.CG_Frame1.Controls.Add(Me.GroupBox6)
        Me.CG_Frame1.Controls.Add(Me.CG_Option1)
        Me.CG_Frame1.Controls.Add(Me.CG_Option2)
        Me.CG_Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CG_Frame1.Location = New System.Drawing.Point(10, 10)
        Me.CG_Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_Frame1.Name = ResourceStrings.StringTable.GetString(243826)
        Me.CG_Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.CG_Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CG_Frame1.Size = New System.Drawing.Size(980, 144)
        Me.CG_Frame1.TabIndex = 32
        Me.CG_Frame1.TabStop = False
        Me.CG_Frame1.Text = ResourceStrings.StringTable.GetString(11404)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CgWjjsmLink)
        Me.GroupBox6.Controls.Add(Me.CgCzmlCheck)
        Me.GroupBox6.Controls.Add(Me.CgWjjCheck)
        Me.GroupBox6.Location = New System.Drawing.Point(272, 56)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Name = CStr(GetLocalizedText(11418))
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Size = New System.Drawing.Size(682, 80)
        Me.GroupBox6.TabIndex = 18
        Me.GroupBox6.TabStop = False
        '
        'CgWjjsmLink
        '
        Me.CgWjjsmLink.AutoSize = True
        Me.CgWjjsmLink.Enabled = False
        Me.CgWjjsmLink.Location = New System.Drawing.Point(612, 38)
        Me.CgWjjsmLink.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.CgWjjsmLink.Name = CStr(GetLocalizedText(11440))
        Me.CgWjjsmLink.Size = New System.Drawing.Size(58, 24)
        Me.CgWjjsmLink.TabIndex = 3
        Me.CgWjjsmLink.TabStop = True
        Me.CgWjjsmLink.Text = ResourceStrings.StringTable.GetString(11460)
        '
        'CgCzmlCheck
        '
        Me.CgCzmlCheck.AutoSize = True
        Me.CgCzmlCheck.Enabled = False
        Me.CgCzmlCheck.Location = New System.Drawing.Point(404, 34)
        Me.CgCzmlCheck.Margin = New System.Windows.Forms.Padding(6)
        Me.CgCzmlCheck.Name = ResourceStrings.StringTable.GetString(243848)
        Me.CgCzmlCheck.Size = New System.Drawing.Size(162, 28)
        Me.CgCzmlCheck.TabIndex = 1
        Me.CgCzmlCheck.Text = ResourceStrings.StringTable.GetString(11486)
        Me.CgCzmlCheck.UseVisualStyleBackColor = True
        '
        'CgWjjCheck
        '
        Me.CgWjjCheck.AutoSize = True
        Me.CgWjjCheck.Location = New System.Drawing.Point(50, 34)
        Me.CgWjjCheck.Margin = New System.Windows.Forms.Padding(6)
        Me.CgWjjCheck.Name = ResourceStrings.StringTable.GetString(243866)
        Me.CgWjjCheck.Size = New System.Drawing.Size(282, 28)
        Me.CgWjjCheck.TabIndex = 0
        Me.CgWjjCheck.Text = ResourceStrings.StringTable.GetString(11518)
        Me.CgWjjCheck.UseVisualStyleBackColor = True
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(84, 694)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ConfirmButton.Name = ResourceStrings.StringTable.GetString(243884)
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(136, 58)
        Me.ConfirmButton.TabIndex = 30
        Me.ConfirmButton.Text = ResourceStrings.StringTable.GetString(8620)
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.SystemColors.Control
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Location = New System.Drawing.Point(332, 696)
        Me.ApplyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyButton.Name = CStr(GetLocalizedText(243898))
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(136, 58)
        Me.ApplyButton.TabIndex = 34
        Me.ApplyButton.Text = ResourceStrings.StringTable.GetString(243912)
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'CG_Frame2
        '
        Me.CG_Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.CG_Frame2.Controls.Add(Me.Label10)
        Me.CG_Frame2.Controls.Add(Me.SecondNumericUpDown)
        Me.CG_Frame2.Controls.Add(Me.FirstNumericUpDown)
        Me.CG_Frame2.Controls.Add(Me.CG_Combo1)
        Me.CG_Frame2.Controls.Add(Me.Label5)
        Me.CG_Frame2.Controls.Add(Me.Label4)
        Me.CG_Frame2.Controls.Add(Me.Label3)
        Me.CG_Frame2.Controls.Add(Me.CG_LinkLabel1)
        Me.CG_Frame2.Controls.Add(Me.Label2)
        Me.CG_Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CG_Frame2.Location = New System.Drawing.Point(10, 170)
        Me.CG_Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_Frame2.Name = ResourceStrings.StringTable.GetString(243928)
        Me.CG_Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.CG_Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CG_Frame2.Size = New System.Drawing.Size(980, 154)
        Me.CG_Frame2.TabIndex = 33
        Me.CG_Frame2.TabStop = False
        Me.CG_Frame2.Text = ResourceStrings.StringTable.GetString(243950)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(284, 52)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = ResourceStrings.StringTable.GetString(3202)
        Me.Label10.Size = New System.Drawing.Size(130, 24)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = ResourceStrings.StringTable.GetString(243970)
        '
        'SecondNumericUpDown
        '
        Me.SecondNumericUpDown.Location = New System.Drawing.Point(576, 44)
        Me.SecondNumericUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.SecondNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SecondNumericUpDown.Name = CStr(GetLocalizedText(243984))
        Me.SecondNumericUpDown.Size = New System.Drawing.Size(94, 35)
        Me.SecondNumericUpDown.TabIndex = 27
        Me.SecondNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SecondNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FirstNumericUpDown
        '
        Me.FirstNumericUpDown.Location = New System.Drawing.Point(180, 44)
        Me.FirstNumericUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.FirstNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.FirstNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FirstNumericUpDown.Name = ResourceStrings.StringTable.GetString(243998)
        Me.FirstNumericUpDown.Size = New System.Drawing.Size(94, 35)
        Me.FirstNumericUpDown.TabIndex = 26
        Me.FirstNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FirstNumericUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(684, 52)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = ResourceStrings.StringTable.GetString(1990)
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(34, 24)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = CStr(GetLocalizedText(17328))
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(534, 52)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(34, 24)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = ResourceStrings.StringTable.GetString(13256)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CG_Exit
        '
        Me.CG_Exit.BackColor = System.Drawing.SystemColors.Control
        Me.CG_Exit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CG_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CG_Exit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CG_Exit.Location = New System.Drawing.Point(782, 696)
        Me.CG_Exit.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_Exit.Name = CStr(GetLocalizedText(244012))
        Me.CG_Exit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CG_Exit.Size = New System.Drawing.Size(136, 58)
        Me.CG_Exit.TabIndex = 31
        Me.CG_Exit.Text = ResourceStrings.StringTable.GetString(6566)
        Me.CG_Exit.UseVisualStyleBackColor = False
        '
        'CG_Help
        '
        Me.CG_Help.BackColor = System.Drawing.SystemColors.Control
        Me.CG_Help.Cursor = System.Windows.Forms.Cursors.Default
        Me.CG_Help.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CG_Help.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CG_Help.Location = New System.Drawing.Point(524, 696)
        Me.CG_Help.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_Help.Name = CStr(GetLocalizedText(244030))
        Me.CG_Help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CG_Help.Size = New System.Drawing.Size(136, 58)
        Me.CG_Help.TabIndex = 39
        Me.CG_Help.Text = CStr(GetLocalizedText(5988))
        Me.CG_Help.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.Location = New System.Drawing.Point(34, 630)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = ResourceStrings.StringTable.GetString(8696)
        Me.CheckBox1.Size = New System.Drawing.Size(666, 28)
        Me.CheckBox1.TabIndex = 40
        Me.CheckBox1.Text = ResourceStrings.StringTable.GetString(244048)
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Check5
        '
        Me.Check5.AutoSize = True
        Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check5.Location = New System.Drawing.Point(22, 126)
        Me.Check5.Margin = New System.Windows.Forms.Padding(4)
        Me.Check5.Name = CStr(GetLocalizedText(244106))
        Me.Check5.Size = New System.Drawing.Size(534, 28)
        Me.Check5.TabIndex = 41
        Me.Check5.Text = ResourceStrings.StringTable.GetString(244122)
        Me.Check5.UseVisualStyleBackColor = True
        '
        'CG_ProgressBar1
        '
        Me.CG_ProgressBar1.Location = New System.Drawing.Point(10, 670)
        Me.CG_ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_ProgressBar1.Name = ResourceStrings.StringTable.GetString(244170)
        Me.CG_ProgressBar1.Size = New System.Drawing.Size(972, 16)
        Me.CG_ProgressBar1.TabIndex = 42
        Me.CG_ProgressBar1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Check5)
        Me.GroupBox1.Controls.Add(Me.Check4)
        Me.GroupBox1.Controls.Add(Me.Check1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 446)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Name = CStr(GetLocalizedText(1812))
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Size = New System.Drawing.Size(974, 172)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 25)
        Me.TabControl1.Location = New System.Drawing.Point(8, 12)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabControl1.Name = ResourceStrings.StringTable.GetString(11088)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1016, 838)
        Me.TabControl1.TabIndex = 44
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.CG_Frame1)
        Me.TabPage1.Controls.Add(Me.CG_ProgressBar1)
        Me.TabPage1.Controls.Add(Me.CG_Exit)
        Me.TabPage1.Controls.Add(Me.Frame4)
        Me.TabPage1.Controls.Add(Me.CG_Frame2)
        Me.TabPage1.Controls.Add(Me.Frame3)
        Me.TabPage1.Controls.Add(Me.ApplyButton)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.ConfirmButton)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.CG_Help)
        Me.TabPage1.Location = New System.Drawing.Point(8, 33)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage1.Name = ResourceStrings.StringTable.GetString(11114)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage1.Size = New System.Drawing.Size(1000, 797)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = CStr(GetLocalizedText(126474))
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(722, 630)
        Me.LinkLabel1.Name = ResourceStrings.StringTable.GetString(1188)
        Me.LinkLabel1.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel1.TabIndex = 42
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = CStr(GetLocalizedText(380))
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage2.Controls.Add(Me.KZ_frame3)
        Me.TabPage2.Controls.Add(Me.KZ_ProgressBar1)
        Me.TabPage2.Controls.Add(Me.KZ_Exit)
        Me.TabPage2.Controls.Add(Me.KzSlButton)
        Me.TabPage2.Controls.Add(Me.KzQdButton)
        Me.TabPage2.Controls.Add(Me.KZ_Help)
        Me.TabPage2.Controls.Add(Me.KZ_frame2)
        Me.TabPage2.Controls.Add(Me.KZ_frame1)
        Me.TabPage2.Location = New System.Drawing.Point(8, 33)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage2.Name = ResourceStrings.StringTable.GetString(11150)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage2.Size = New System.Drawing.Size(1000, 797)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = CStr(GetLocalizedText(244204))
        '
        'KZ_frame3
        '
        Me.KZ_frame3.Controls.Add(Me.KZ_chkKH)
        Me.KZ_frame3.Controls.Add(Me.KzChkWjjBox)
        Me.KZ_frame3.Location = New System.Drawing.Point(12, 510)
        Me.KZ_frame3.Margin = New System.Windows.Forms.Padding(6)
        Me.KZ_frame3.Name = CStr(GetLocalizedText(244238))
        Me.KZ_frame3.Padding = New System.Windows.Forms.Padding(6)
        Me.KZ_frame3.Size = New System.Drawing.Size(974, 148)
        Me.KZ_frame3.TabIndex = 48
        Me.KZ_frame3.TabStop = False
        Me.KZ_frame3.Text = CStr(GetLocalizedText(244260))
        '
        'KZ_chkKH
        '
        Me.KZ_chkKH.AutoSize = True
        Me.KZ_chkKH.Checked = True
        Me.KZ_chkKH.CheckState = System.Windows.Forms.CheckState.Checked
        Me.KZ_chkKH.Location = New System.Drawing.Point(50, 94)
        Me.KZ_chkKH.Margin = New System.Windows.Forms.Padding(6)
        Me.KZ_chkKH.Name = ResourceStrings.StringTable.GetString(244284)
        Me.KZ_chkKH.Size = New System.Drawing.Size(402, 28)
        Me.KZ_chkKH.TabIndex = 2
        Me.KZ_chkKH.Text = CStr(GetLocalizedText(244304))
        Me.KZ_chkKH.UseVisualStyleBackColor = True
        '
        'KzChkWjjBox
        '
        Me.KzChkWjjBox.AutoSize = True
        Me.KzChkWjjBox.Location = New System.Drawing.Point(50, 44)
        Me.KzChkWjjBox.Margin = New System.Windows.Forms.Padding(6)
        Me.KzChkWjjBox.Name = ResourceStrings.StringTable.GetString(244338)
        Me.KzChkWjjBox.Size = New System.Drawing.Size(546, 28)
        Me.KzChkWjjBox.TabIndex = 1
        Me.KzChkWjjBox.Text = ResourceStrings.StringTable.GetString(244360)
        Me.KzChkWjjBox.UseVisualStyleBackColor = True
        '
        'KZ_ProgressBar1
        '
        Me.KZ_ProgressBar1.Location = New System.Drawing.Point(14, 670)
        Me.KZ_ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.KZ_ProgressBar1.Name = ResourceStrings.StringTable.GetString(244406)
        Me.KZ_ProgressBar1.Size = New System.Drawing.Size(972, 16)
        Me.KZ_ProgressBar1.TabIndex = 47
        Me.KZ_ProgressBar1.Visible = False
        '
        'KZ_Exit
        '
        Me.KZ_Exit.BackColor = System.Drawing.SystemColors.Control
        Me.KZ_Exit.Cursor = System.Windows.Forms.Cursors.Default
        Me.KZ_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.KZ_Exit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KZ_Exit.Location = New System.Drawing.Point(782, 696)
        Me.KZ_Exit.Margin = New System.Windows.Forms.Padding(4)
        Me.KZ_Exit.Name = ResourceStrings.StringTable.GetString(244440)
        Me.KZ_Exit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KZ_Exit.Size = New System.Drawing.Size(136, 58)
        Me.KZ_Exit.TabIndex = 44
        Me.KZ_Exit.Text = ResourceStrings.StringTable.GetString(6566)
        Me.KZ_Exit.UseVisualStyleBackColor = False
        '
        'KzSlButton
        '
        Me.KzSlButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.KzSlButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.KzSlButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KzSlButton.Location = New System.Drawing.Point(332, 694)
        Me.KzSlButton.Margin = New System.Windows.Forms.Padding(4)
        Me.KzSlButton.Name = ResourceStrings.StringTable.GetString(244458)
        Me.KzSlButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KzSlButton.Size = New System.Drawing.Size(136, 58)
        Me.KzSlButton.TabIndex = 45
        Me.KzSlButton.Text = CStr(GetLocalizedText(21082))
        Me.KzSlButton.UseVisualStyleBackColor = False
        '
        'KzQdButton
        '
        Me.KzQdButton.BackColor = System.Drawing.SystemColors.Control
        Me.KzQdButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.KzQdButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KzQdButton.Location = New System.Drawing.Point(84, 694)
        Me.KzQdButton.Margin = New System.Windows.Forms.Padding(4)
        Me.KzQdButton.Name = ResourceStrings.StringTable.GetString(244472)
        Me.KzQdButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KzQdButton.Size = New System.Drawing.Size(136, 58)
        Me.KzQdButton.TabIndex = 43
        Me.KzQdButton.Text = ResourceStrings.StringTable.GetString(8620)
        Me.KzQdButton.UseVisualStyleBackColor = False
        '
        'KZ_Help
        '
        Me.KZ_Help.BackColor = System.Drawing.SystemColors.Control
        Me.KZ_Help.Cursor = System.Windows.Forms.Cursors.Default
        Me.KZ_Help.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.KZ_Help.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KZ_Help.Location = New System.Drawing.Point(524, 696)
        Me.KZ_Help.Margin = New System.Windows.Forms.Padding(4)
        Me.KZ_Help.Name = ResourceStrings.StringTable.GetString(244486)
        Me.KZ_Help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KZ_Help.Size = New System.Drawing.Size(136, 58)
        Me.KZ_Help.TabIndex = 46
        Me.KZ_Help.Text = ResourceStrings.StringTable.GetString(5988)
        Me.KZ_Help.UseVisualStyleBackColor = False
        '
        'KZ_frame2
        '
        Me.KZ_frame2.BackColor = System.Drawing.SystemColors.Control
        Me.KZ_frame2.Controls.Add(Me.KZ_LinkLabel1)
        Me.KZ_frame2.Controls.Add(Me.Label15)
        Me.KZ_frame2.Controls.Add(Me.KzNumberTwo)
        Me.KZ_frame2.Controls.Add(Me.Label14)
        Me.KZ_frame2.Controls.Add(Me.KZ_Combo1)
        Me.KZ_frame2.Controls.Add(Me.Label12)
        Me.KZ_frame2.Controls.Add(Me.Label1)
        Me.KZ_frame2.Controls.Add(Me.Label11)
        Me.KZ_frame2.Controls.Add(Me.Label7)
        Me.KZ_frame2.Controls.Add(Me.Label6)
        Me.KZ_frame2.Controls.Add(Me.Label13)
        Me.KZ_frame2.Controls.Add(Me.KzNumberOne)
        Me.KZ_frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KZ_frame2.Location = New System.Drawing.Point(10, 170)
        Me.KZ_frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.KZ_frame2.Name = ResourceStrings.StringTable.GetString(244504)
        Me.KZ_frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.KZ_frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KZ_frame2.Size = New System.Drawing.Size(980, 330)
        Me.KZ_frame2.TabIndex = 34
        Me.KZ_frame2.TabStop = False
        Me.KZ_frame2.Text = ResourceStrings.StringTable.GetString(243950)
        '
        'KZ_LinkLabel1
        '
        Me.KZ_LinkLabel1.AutoSize = True
        Me.KZ_LinkLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.KZ_LinkLabel1.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.KZ_LinkLabel1.Location = New System.Drawing.Point(724, 118)
        Me.KZ_LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.KZ_LinkLabel1.Name = ResourceStrings.StringTable.GetString(244526)
        Me.KZ_LinkLabel1.Size = New System.Drawing.Size(214, 24)
        Me.KZ_LinkLabel1.TabIndex = 32
        Me.KZ_LinkLabel1.TabStop = True
        Me.KZ_LinkLabel1.Text = CStr(GetLocalizedText(243678))
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(28, 168)
        Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label15.Name = CStr(GetLocalizedText(11272))
        Me.Label15.Size = New System.Drawing.Size(899, 24)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = ResourceStrings.StringTable.GetString(244556)
        '
        'KzNumberTwo
        '
        Me.KzNumberTwo.Location = New System.Drawing.Point(796, 48)
        Me.KzNumberTwo.Margin = New System.Windows.Forms.Padding(4)
        Me.KzNumberTwo.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.KzNumberTwo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.KzNumberTwo.Name = ResourceStrings.StringTable.GetString(244634)
        Me.KzNumberTwo.Size = New System.Drawing.Size(94, 35)
        Me.KzNumberTwo.TabIndex = 27
        Me.KzNumberTwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.KzNumberTwo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(442, 58)
        Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label14.Name = ResourceStrings.StringTable.GetString(11680)
        Me.Label14.Size = New System.Drawing.Size(178, 24)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = CStr(GetLocalizedText(244648))
        '
        'KZ_Combo1
        '
        Me.KZ_Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.KZ_Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.KZ_Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KZ_Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.KZ_Combo1.Items.AddRange(New Object() {ResourceStrings.StringTable.GetString(243700), ResourceStrings.StringTable.GetString(243708)})
        Me.KZ_Combo1.Location = New System.Drawing.Point(644, 50)
        Me.KZ_Combo1.Margin = New System.Windows.Forms.Padding(4)
        Me.KZ_Combo1.Name = ResourceStrings.StringTable.GetString(244666)
        Me.KZ_Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KZ_Combo1.Size = New System.Drawing.Size(98, 32)
        Me.KZ_Combo1.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font(CStr(GetLocalizedText(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(28, 282)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = CStr(GetLocalizedText(4202))
        Me.Label12.Size = New System.Drawing.Size(735, 24)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = CStr(GetLocalizedText(244688))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(904, 56)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(34, 24)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = ResourceStrings.StringTable.GetString(17328)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font(CStr(GetLocalizedText(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(28, 222)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = CStr(GetLocalizedText(3172))
        Me.Label11.Size = New System.Drawing.Size(658, 24)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = ResourceStrings.StringTable.GetString(244750)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(28, 118)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = ResourceStrings.StringTable.GetString(3380)
        Me.Label7.Size = New System.Drawing.Size(661, 24)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = ResourceStrings.StringTable.GetString(244808)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(754, 56)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = CStr(GetLocalizedText(3866))
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(34, 24)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = ResourceStrings.StringTable.GetString(13256)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 58)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = CStr(GetLocalizedText(11662))
        Me.Label13.Size = New System.Drawing.Size(298, 24)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = ResourceStrings.StringTable.GetString(244866)
        '
        'KzNumberOne
        '
        Me.KzNumberOne.Location = New System.Drawing.Point(336, 50)
        Me.KzNumberOne.Margin = New System.Windows.Forms.Padding(4)
        Me.KzNumberOne.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.KzNumberOne.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.KzNumberOne.Name = CStr(GetLocalizedText(244896))
        Me.KzNumberOne.Size = New System.Drawing.Size(94, 35)
        Me.KzNumberOne.TabIndex = 26
        Me.KzNumberOne.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.KzNumberOne.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'KZ_frame1
        '
        Me.KZ_frame1.BackColor = System.Drawing.SystemColors.Control
        Me.KZ_frame1.Controls.Add(Me.KZ_GroupBox3)
        Me.KZ_frame1.Controls.Add(Me.KZ_Option1)
        Me.KZ_frame1.Controls.Add(Me.KZ_Option2)
        Me.KZ_frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KZ_frame1.Location = New System.Drawing.Point(10, 10)
        Me.KZ_frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.KZ_frame1.Name = ResourceStrings.StringTable.GetString(244910)
        Me.KZ_frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.KZ_frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KZ_frame1.Size = New System.Drawing.Size(980, 144)
        Me.KZ_frame1.TabIndex = 33
        Me.KZ_frame1.TabStop = False
        Me.KZ_frame1.Text = ResourceStrings.StringTable.GetString(11404)
        '
        'KZ_GroupBox3
        '
        Me.KZ_GroupBox3.Controls.Add(Me.KzWjjsmLink)
        Me.KZ_GroupBox3.Controls.Add(Me.KzCzmlCheck)
        Me.KZ_GroupBox3.Controls.Add(Me.KzWjjCheck)
        Me.KZ_GroupBox3.Location = New System.Drawing.Point(272, 56)
        Me.KZ_GroupBox3.Margin = New System.Windows.Forms.Padding(6)
        Me.KZ_GroupBox3.Name = CStr(GetLocalizedText(244932))
        Me.KZ_GroupBox3.Padding = New System.Windows.Forms.Padding(6)
        Me.KZ_GroupBox3.Size = New System.Drawing.Size(682, 80)
        Me.KZ_GroupBox3.TabIndex = 18
        Me.KZ_GroupBox3.TabStop = False
        '
        'KzWjjsmLink
        '
        Me.KzWjjsmLink.AutoSize = True
        Me.KzWjjsmLink.Location = New System.Drawing.Point(612, 38)
        Me.KzWjjsmLink.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.KzWjjsmLink.Name = ResourceStrings.StringTable.GetString(244960)
        Me.KzWjjsmLink.Size = New System.Drawing.Size(58, 24)
        Me.KzWjjsmLink.TabIndex = 3
        Me.KzWjjsmLink.TabStop = True
        Me.KzWjjsmLink.Text = ResourceStrings.StringTable.GetString(11460)
        '
        'KzCzmlCheck
        '
        Me.KzCzmlCheck.AutoSize = True
        Me.KzCzmlCheck.Enabled = False
        Me.KzCzmlCheck.Location = New System.Drawing.Point(404, 34)
        Me.KzCzmlCheck.Margin = New System.Windows.Forms.Padding(6)
        Me.KzCzmlCheck.Name = ResourceStrings.StringTable.GetString(244980)
        Me.KzCzmlCheck.Size = New System.Drawing.Size(162, 28)
        Me.KzCzmlCheck.TabIndex = 1
        Me.KzCzmlCheck.Text = ResourceStrings.StringTable.GetString(11486)
        Me.KzCzmlCheck.UseVisualStyleBackColor = True
        '
        'KzWjjCheck
        '
        Me.KzWjjCheck.AutoSize = True
        Me.KzWjjCheck.Location = New System.Drawing.Point(50, 34)
        Me.KzWjjCheck.Margin = New System.Windows.Forms.Padding(6)
        Me.KzWjjCheck.Name = CStr(GetLocalizedText(244998))
        Me.KzWjjCheck.Size = New System.Drawing.Size(282, 28)
        Me.KzWjjCheck.TabIndex = 0
        Me.KzWjjCheck.Text = CStr(GetLocalizedText(11518))
        Me.KzWjjCheck.UseVisualStyleBackColor = True
        '
        'KZ_Option1
        '
        Me.KZ_Option1.AutoSize = True
        Me.KZ_Option1.BackColor = System.Drawing.SystemColors.Control
        Me.KZ_Option1.Checked = True
        Me.KZ_Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.KZ_Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KZ_Option1.Location = New System.Drawing.Point(24, 34)
        Me.KZ_Option1.Margin = New System.Windows.Forms.Padding(4)
        Me.KZ_Option1.Name = ResourceStrings.StringTable.GetString(245016)
        Me.KZ_Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KZ_Option1.Size = New System.Drawing.Size(233, 28)
        Me.KZ_Option1.TabIndex = 14
        Me.KZ_Option1.TabStop = True
        Me.KZ_Option1.Text = ResourceStrings.StringTable.GetString(11566)
        Me.KZ_Option1.UseVisualStyleBackColor = False
        '
        'KZ_Option2
        '
        Me.KZ_Option2.AutoSize = True
        Me.KZ_Option2.BackColor = System.Drawing.SystemColors.Control
        Me.KZ_Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.KZ_Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KZ_Option2.Location = New System.Drawing.Point(24, 90)
        Me.KZ_Option2.Margin = New System.Windows.Forms.Padding(4)
        Me.KZ_Option2.Name = CStr(GetLocalizedText(245040))
        Me.KZ_Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KZ_Option2.Size = New System.Drawing.Size(209, 28)
        Me.KZ_Option2.TabIndex = 13
        Me.KZ_Option2.TabStop = True
        Me.KZ_Option2.Text = ResourceStrings.StringTable.GetString(11610)
        Me.KZ_Option2.UseVisualStyleBackColor = False
        '
        'TableMergeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 855)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.StringTable.GetString(245064)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = CStr(GetLocalizedText(245076))
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.CG_Frame1.ResumeLayout(False)
        Me.CG_Frame1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.CG_Frame2.ResumeLayout(False)
        Me.CG_Frame2.PerformLayout()
        CType(Me.SecondNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.KZ_frame3.ResumeLayout(False)
        Me.KZ_frame3.PerformLayout()
        Me.KZ_frame2.ResumeLayout(False)
        Me.KZ_frame2.PerformLayout()
        CType(Me.KzNumberTwo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KzNumberOne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KZ_frame1.ResumeLayout(False)
        Me.KZ_frame1.PerformLayout()
        Me.KZ_GroupBox3.ResumeLayout(False)
        Me.KZ_GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
