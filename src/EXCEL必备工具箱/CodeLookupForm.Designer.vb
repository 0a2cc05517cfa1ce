Namespace EXCEL必备工具箱
    Partial Public Class CodeLookupForm
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.Button5 = New System.Windows.Forms.Button()
            Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Text3 = New System.Windows.Forms.TextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Text2 = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Text1 = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Command1 = New System.Windows.Forms.Button()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Command2 = New System.Windows.Forms.Button()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.TabPage2 = New System.Windows.Forms.TabPage()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
            Me.GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.BatchFetchButton = New System.Windows.Forms.Button()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.MC_HQDM = New System.Windows.Forms.Button()
            Me.MC_DGHQ = New System.Windows.Forms.Button()
            Me.CompanyNameTextBox = New System.Windows.Forms.TextBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.CodeTextBox = New System.Windows.Forms.TextBox()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.MC_help = New System.Windows.Forms.Button()
            Me.MC_Exit = New System.Windows.Forms.Button()
            Me.GroupBox2.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            Me.TabPage2.SuspendLayout()
            Me.GroupBox4.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.SuspendLayout()
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Location = New System.Drawing.Point(29, 552)
            Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label6.Name = ResourceStrings.StringTable.GetString(3866)
            Me.Label6.Size = New System.Drawing.Size(934, 24)
            Me.Label6.TabIndex = 46
            Me.Label6.Text = ResourceStrings.StringTable.GetString(95236)
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.Label5)
            Me.GroupBox2.Controls.Add(Me.RadioButton2)
            Me.GroupBox2.Controls.Add(Me.RadioButton1)
            Me.GroupBox2.Controls.Add(Me.Button5)
            Me.GroupBox2.Location = New System.Drawing.Point(11, 276)
            Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox2.Name = ResourceStrings.StringTable.GetString(1942)
            Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox2.Size = New System.Drawing.Size(970, 174)
            Me.GroupBox2.TabIndex = 44
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = ResourceStrings.StringTable.GetString(95322)
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label5.Location = New System.Drawing.Point(34, 120)
            Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label5.Name = CStr(LookupString(1990))
            Me.Label5.Size = New System.Drawing.Size(748, 24)
            Me.Label5.TabIndex = 27
            Me.Label5.Text = ResourceStrings.StringTable.GetString(95336)
            '
            'RadioButton2
            '
            Me.RadioButton2.AutoSize = True
            Me.RadioButton2.Checked = True
            Me.RadioButton2.Location = New System.Drawing.Point(308, 56)
            Me.RadioButton2.Margin = New System.Windows.Forms.Padding(6)
            Me.RadioButton2.Name = ResourceStrings.StringTable.GetString(1852)
            Me.RadioButton2.Size = New System.Drawing.Size(233, 28)
            Me.RadioButton2.TabIndex = 23
            Me.RadioButton2.TabStop = True
            Me.RadioButton2.Text = ResourceStrings.StringTable.GetString(95400)
            Me.RadioButton2.UseVisualStyleBackColor = True
            '
            'RadioButton1
            '
            Me.RadioButton1.AutoSize = True
            Me.RadioButton1.Location = New System.Drawing.Point(38, 56)
            Me.RadioButton1.Margin = New System.Windows.Forms.Padding(6)
            Me.RadioButton1.Name = ResourceStrings.StringTable.GetString(1898)
            Me.RadioButton1.Size = New System.Drawing.Size(185, 28)
            Me.RadioButton1.TabIndex = 22
            Me.RadioButton1.Text = ResourceStrings.StringTable.GetString(95420)
            Me.RadioButton1.UseVisualStyleBackColor = True
            '
            'Button5
            '
            Me.Button5.AutoSize = True
            Me.Button5.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Button5.Cursor = CursorLookup.GetValue(CursorLookup.HandCursor)
            Me.Button5.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Button5.Location = New System.Drawing.Point(644, 38)
            Me.Button5.Margin = New System.Windows.Forms.Padding(4)
            Me.Button5.Name = CStr(LookupString(15634))
            Me.Button5.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Button5.Size = New System.Drawing.Size(304, 68)
            Me.Button5.TabIndex = 21
            Me.Button5.Text = ResourceStrings.StringTable.GetString(95436)
            Me.Button5.UseVisualStyleBackColor = False
            '
            'ProgressBar1
            '
            Me.ProgressBar1.Location = New System.Drawing.Point(11, 458)
            Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
            Me.ProgressBar1.Name = ResourceStrings.StringTable.GetString(10042)
            Me.ProgressBar1.Size = New System.Drawing.Size(970, 28)
            Me.ProgressBar1.TabIndex = 45
            Me.ProgressBar1.Visible = False
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.Button2)
            Me.GroupBox1.Controls.Add(Me.Text3)
            Me.GroupBox1.Controls.Add(Me.Label4)
            Me.GroupBox1.Controls.Add(Me.Text2)
            Me.GroupBox1.Controls.Add(Me.Label3)
            Me.GroupBox1.Controls.Add(Me.Text1)
            Me.GroupBox1.Controls.Add(Me.Label2)
            Me.GroupBox1.Controls.Add(Me.Command1)
            Me.GroupBox1.Location = New System.Drawing.Point(7, 20)
            Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
            Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox1.Size = New System.Drawing.Size(974, 244)
            Me.GroupBox1.TabIndex = 42
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = CStr(LookupString(95456))
            '
            'Button2
            '
            Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Button2.Location = New System.Drawing.Point(808, 40)
            Me.Button2.Margin = New System.Windows.Forms.Padding(6)
            Me.Button2.Name = CStr(LookupString(1744))
            Me.Button2.Size = New System.Drawing.Size(150, 58)
            Me.Button2.TabIndex = 28
            Me.Button2.Text = ResourceStrings.StringTable.GetString(95470)
            Me.Button2.UseVisualStyleBackColor = True
            '
            'Text3
            '
            Me.Text3.AllowDrop = True
            Me.Text3.BackColor = ColourTable.GetValue(ColourTable.WindowColor)
            Me.Text3.Cursor = CursorLookup.GetValue(CursorLookup.IBeamCursor)
            Me.Text3.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Text3.ForeColor = ColourTable.GetValue(ColourTable.WindowTextColor)
            Me.Text3.Location = New System.Drawing.Point(258, 182)
            Me.Text3.Margin = New System.Windows.Forms.Padding(4)
            Me.Text3.MaxLength = 0
            Me.Text3.Name = CStr(LookupString(95486))
            Me.Text3.ReadOnly = True
            Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Text3.Size = New System.Drawing.Size(520, 35)
            Me.Text3.TabIndex = 27
            Me.Text3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Label4.Cursor = CursorLookup.GetValue(CursorLookup.DefaultCursor)
            Me.Label4.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Label4.Location = New System.Drawing.Point(38, 190)
            Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
            Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label4.Size = New System.Drawing.Size(178, 24)
            Me.Label4.TabIndex = 26
            Me.Label4.Text = CStr(LookupString(95500))
            '
            'Text2
            '
            Me.Text2.AllowDrop = True
            Me.Text2.BackColor = ColourTable.GetValue(ColourTable.WindowColor)
            Me.Text2.Cursor = CursorLookup.GetValue(CursorLookup.IBeamCursor)
            Me.Text2.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Text2.ForeColor = ColourTable.GetValue(ColourTable.WindowTextColor)
            Me.Text2.Location = New System.Drawing.Point(258, 120)
            Me.Text2.Margin = New System.Windows.Forms.Padding(4)
            Me.Text2.MaxLength = 0
            Me.Text2.Name = ResourceStrings.StringTable.GetString(95518)
            Me.Text2.ReadOnly = True
            Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Text2.Size = New System.Drawing.Size(520, 35)
            Me.Text2.TabIndex = 25
            Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Label3.Cursor = CursorLookup.GetValue(CursorLookup.DefaultCursor)
            Me.Label3.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Label3.Location = New System.Drawing.Point(38, 128)
            Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label3.Name = ResourceStrings.StringTable.GetString(2142)
            Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label3.Size = New System.Drawing.Size(130, 24)
            Me.Label3.TabIndex = 24
            Me.Label3.Text = ResourceStrings.StringTable.GetString(95532)
            '
            'Text1
            '
            Me.Text1.AllowDrop = True
            Me.Text1.BackColor = SystemColourLookup.GetValue(SystemColourLookup.WindowColor)
            Me.Text1.Cursor = CursorLookup.GetValue(CursorLookup.IBeamCursor)
            Me.Text1.ForeColor = ColourTable.GetValue(ColourTable.WindowTextColor)
            Me.Text1.Location = New System.Drawing.Point(258, 48)
            Me.Text1.Margin = New System.Windows.Forms.Padding(4)
            Me.Text1.MaxLength = 0
            Me.Text1.Name = ResourceStrings.StringTable.GetString(95546)
            Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Text1.Size = New System.Drawing.Size(520, 35)
            Me.Text1.TabIndex = 23
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Label2.Cursor = CursorLookup.GetValue(CursorLookup.DefaultCursor)
            Me.Label2.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Label2.Location = New System.Drawing.Point(38, 58)
            Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
            Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label2.Size = New System.Drawing.Size(226, 24)
            Me.Label2.TabIndex = 22
            Me.Label2.Text = ResourceStrings.StringTable.GetString(95560)
            '
            'Command1
            '
            Me.Command1.AutoSize = True
            Me.Command1.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Command1.Cursor = CursorLookup.GetValue(CursorLookup.HandCursor)
            Me.Command1.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Command1.Location = New System.Drawing.Point(808, 120)
            Me.Command1.Margin = New System.Windows.Forms.Padding(4)
            Me.Command1.Name = CStr(LookupString(87080))
            Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command1.Size = New System.Drawing.Size(148, 68)
            Me.Command1.TabIndex = 21
            Me.Command1.Text = ResourceStrings.StringTable.GetString(95582)
            Me.Command1.UseVisualStyleBackColor = False
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Font = New System.Drawing.Font(CStr(LookupString(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label1.Location = New System.Drawing.Point(15, 500)
            Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
            Me.Label1.Size = New System.Drawing.Size(610, 24)
            Me.Label1.TabIndex = 43
            Me.Label1.Text = ResourceStrings.StringTable.GetString(95598)
            '
            'Button1
            '
            Me.Button1.AutoSize = True
            Me.Button1.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Button1.Cursor = CursorLookup.GetValue(CursorLookup.HandCursor)
            Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Button1.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Button1.Location = New System.Drawing.Point(443, 604)
            Me.Button1.Margin = New System.Windows.Forms.Padding(4)
            Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
            Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Button1.Size = New System.Drawing.Size(146, 58)
            Me.Button1.TabIndex = 41
            Me.Button1.Text = ResourceStrings.StringTable.GetString(5988)
            Me.Button1.UseVisualStyleBackColor = False
            '
            'Command2
            '
            Me.Command2.AutoSize = True
            Me.Command2.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Command2.Cursor = CursorLookup.GetValue(CursorLookup.HandCursor)
            Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Command2.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Command2.Location = New System.Drawing.Point(721, 604)
            Me.Command2.Margin = New System.Windows.Forms.Padding(4)
            Me.Command2.Name = CStr(LookupString(87060))
            Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command2.Size = New System.Drawing.Size(146, 58)
            Me.Command2.TabIndex = 40
            Me.Command2.Text = ResourceStrings.StringTable.GetString(6566)
            Me.Command2.UseVisualStyleBackColor = False
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.TabControl1.Controls.Add(Me.TabPage2)
            Me.TabControl1.Location = New System.Drawing.Point(3, 12)
            Me.TabControl1.Name = CStr(LookupString(11088))
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(1010, 725)
            Me.TabControl1.TabIndex = 47
            '
            'TabPage1
            '
            Me.TabPage1.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.TabPage1.Controls.Add(Me.Button1)
            Me.TabPage1.Controls.Add(Me.Label6)
            Me.TabPage1.Controls.Add(Me.Command2)
            Me.TabPage1.Controls.Add(Me.GroupBox2)
            Me.TabPage1.Controls.Add(Me.Label1)
            Me.TabPage1.Controls.Add(Me.ProgressBar1)
            Me.TabPage1.Controls.Add(Me.GroupBox1)
            Me.TabPage1.Location = New System.Drawing.Point(8, 39)
            Me.TabPage1.Name = ResourceStrings.StringTable.GetString(11114)
            Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
            Me.TabPage1.Size = New System.Drawing.Size(994, 678)
            Me.TabPage1.TabIndex = 0
            Me.TabPage1.Text = ResourceStrings.StringTable.GetString(95650)
            '
            'TabPage2
            '
            Me.TabPage2.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.TabPage2.Controls.Add(Me.Label10)
            Me.TabPage2.Controls.Add(Me.Label11)
            Me.TabPage2.Controls.Add(Me.ProgressBar2)
            Me.TabPage2.Controls.Add(Me.GroupBox4)
            Me.TabPage2.Controls.Add(Me.GroupBox3)
            Me.TabPage2.Controls.Add(Me.MC_help)
            Me.TabPage2.Controls.Add(Me.MC_Exit)
            Me.TabPage2.Location = New System.Drawing.Point(8, 39)
            Me.TabPage2.Name = ResourceStrings.StringTable.GetString(11150)
            Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
            Me.TabPage2.Size = New System.Drawing.Size(994, 678)
            Me.TabPage2.TabIndex = 1
            Me.TabPage2.Text = CStr(LookupString(95666))
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.Location = New System.Drawing.Point(29, 551)
            Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label10.Name = ResourceStrings.StringTable.GetString(3202)
            Me.Label10.Size = New System.Drawing.Size(934, 24)
            Me.Label10.TabIndex = 49
            Me.Label10.Text = ResourceStrings.StringTable.GetString(95236)
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label11.Location = New System.Drawing.Point(15, 499)
            Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label11.Name = CStr(LookupString(3172))
            Me.Label11.Size = New System.Drawing.Size(610, 24)
            Me.Label11.TabIndex = 47
            Me.Label11.Text = ResourceStrings.StringTable.GetString(95598)
            '
            'ProgressBar2
            '
            Me.ProgressBar2.Location = New System.Drawing.Point(11, 457)
            Me.ProgressBar2.Margin = New System.Windows.Forms.Padding(6)
            Me.ProgressBar2.Name = ResourceStrings.StringTable.GetString(95692)
            Me.ProgressBar2.Size = New System.Drawing.Size(970, 28)
            Me.ProgressBar2.TabIndex = 48
            Me.ProgressBar2.Visible = False
            '
            'GroupBox4
            '
            Me.GroupBox4.Controls.Add(Me.Label12)
            Me.GroupBox4.Controls.Add(Me.Label8)
            Me.GroupBox4.Controls.Add(Me.BatchFetchButton)
            Me.GroupBox4.Location = New System.Drawing.Point(4, 244)
            Me.GroupBox4.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox4.Name = CStr(LookupString(15682))
            Me.GroupBox4.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox4.Size = New System.Drawing.Size(970, 201)
            Me.GroupBox4.TabIndex = 45
            Me.GroupBox4.TabStop = False
            Me.GroupBox4.Text = ResourceStrings.StringTable.GetString(95720)
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label12.Location = New System.Drawing.Point(40, 123)
            Me.Label12.Name = CStr(LookupString(4202))
            Me.Label12.Size = New System.Drawing.Size(635, 24)
            Me.Label12.TabIndex = 50
            Me.Label12.Text = ResourceStrings.StringTable.GetString(95734)
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Font = New System.Drawing.Font(CStr(LookupString(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label8.Location = New System.Drawing.Point(28, 53)
            Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label8.Name = ResourceStrings.StringTable.GetString(3318)
            Me.Label8.Size = New System.Drawing.Size(923, 24)
            Me.Label8.TabIndex = 27
            Me.Label8.Text = ResourceStrings.StringTable.GetString(95788)
            '
            'BatchFetchButton
            '
            Me.BatchFetchButton.AutoSize = True
            Me.BatchFetchButton.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.BatchFetchButton.Cursor = CursorLookup.GetValue(CursorLookup.HandCursor)
            Me.BatchFetchButton.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.BatchFetchButton.Location = New System.Drawing.Point(711, 101)
            Me.BatchFetchButton.Margin = New System.Windows.Forms.Padding(4)
            Me.BatchFetchButton.Name = ResourceStrings.StringTable.GetString(95866)
            Me.BatchFetchButton.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.BatchFetchButton.Size = New System.Drawing.Size(220, 68)
            Me.BatchFetchButton.TabIndex = 21
            Me.BatchFetchButton.Text = CStr(LookupString(95436))
            Me.BatchFetchButton.UseVisualStyleBackColor = False
            '
            'GroupBox3
            '
            Me.GroupBox3.Controls.Add(Me.MC_HQDM)
            Me.GroupBox3.Controls.Add(Me.MC_DGHQ)
            Me.GroupBox3.Controls.Add(Me.CompanyNameTextBox)
            Me.GroupBox3.Controls.Add(Me.Label7)
            Me.GroupBox3.Controls.Add(Me.CodeTextBox)
            Me.GroupBox3.Controls.Add(Me.Label9)
            Me.GroupBox3.Location = New System.Drawing.Point(9, 9)
            Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox3.Name = CStr(LookupString(15588))
            Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox3.Size = New System.Drawing.Size(974, 193)
            Me.GroupBox3.TabIndex = 44
            Me.GroupBox3.TabStop = False
            Me.GroupBox3.Text = CStr(LookupString(95884))
            '
            'MC_HQDM
            '
            Me.MC_HQDM.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.MC_HQDM.Location = New System.Drawing.Point(725, 107)
            Me.MC_HQDM.Margin = New System.Windows.Forms.Padding(6)
            Me.MC_HQDM.Name = CStr(LookupString(95898))
            Me.MC_HQDM.Size = New System.Drawing.Size(242, 58)
            Me.MC_HQDM.TabIndex = 29
            Me.MC_HQDM.Text = CStr(LookupString(95916))
            Me.MC_HQDM.UseVisualStyleBackColor = True
            '
            'MC_DGHQ
            '
            Me.MC_DGHQ.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.MC_DGHQ.Location = New System.Drawing.Point(725, 28)
            Me.MC_DGHQ.Margin = New System.Windows.Forms.Padding(6)
            Me.MC_DGHQ.Name = CStr(LookupString(95940))
            Me.MC_DGHQ.Size = New System.Drawing.Size(242, 58)
            Me.MC_DGHQ.TabIndex = 28
            Me.MC_DGHQ.Text = CStr(LookupString(95958))
            Me.MC_DGHQ.UseVisualStyleBackColor = True
            '
            'CompanyNameTextBox
            '
            Me.CompanyNameTextBox.AllowDrop = True
            Me.CompanyNameTextBox.BackColor = ColourTable.GetValue(ColourTable.WindowColor)
            Me.CompanyNameTextBox.Cursor = CursorLookup.GetValue(CursorLookup.IBeamCursor)
            Me.CompanyNameTextBox.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CompanyNameTextBox.ForeColor = ColourTable.GetValue(ColourTable.WindowTextColor)
            Me.CompanyNameTextBox.Location = New System.Drawing.Point(204, 38)
            Me.CompanyNameTextBox.Margin = New System.Windows.Forms.Padding(4)
            Me.CompanyNameTextBox.MaxLength = 0
            Me.CompanyNameTextBox.Name = CStr(LookupString(95982))
            Me.CompanyNameTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.CompanyNameTextBox.Size = New System.Drawing.Size(511, 35)
            Me.CompanyNameTextBox.TabIndex = 27
            Me.CompanyNameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Label7.Cursor = CursorLookup.GetValue(CursorLookup.DefaultCursor)
            Me.Label7.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Label7.Location = New System.Drawing.Point(35, 46)
            Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label7.Name = ResourceStrings.StringTable.GetString(3380)
            Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label7.Size = New System.Drawing.Size(178, 24)
            Me.Label7.TabIndex = 26
            Me.Label7.Text = ResourceStrings.StringTable.GetString(95500)
            '
            'CodeTextBox
            '
            Me.CodeTextBox.AllowDrop = True
            Me.CodeTextBox.BackColor = SystemColourLookup.GetValue(SystemColourLookup.WindowColor)
            Me.CodeTextBox.Cursor = CursorLookup.GetValue(CursorLookup.IBeamCursor)
            Me.CodeTextBox.ForeColor = ColourTable.GetValue(ColourTable.WindowTextColor)
            Me.CodeTextBox.Location = New System.Drawing.Point(255, 121)
            Me.CodeTextBox.Margin = New System.Windows.Forms.Padding(4)
            Me.CodeTextBox.MaxLength = 0
            Me.CodeTextBox.Name = CStr(LookupString(95996))
            Me.CodeTextBox.ReadOnly = True
            Me.CodeTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.CodeTextBox.Size = New System.Drawing.Size(460, 35)
            Me.CodeTextBox.TabIndex = 23
            Me.CodeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.Label9.Cursor = CursorLookup.GetValue(CursorLookup.DefaultCursor)
            Me.Label9.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.Label9.Location = New System.Drawing.Point(35, 124)
            Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label9.Name = CStr(LookupString(3236))
            Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label9.Size = New System.Drawing.Size(226, 24)
            Me.Label9.TabIndex = 22
            Me.Label9.Text = ResourceStrings.StringTable.GetString(95560)
            '
            'MC_help
            '
            Me.MC_help.AutoSize = True
            Me.MC_help.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.MC_help.Cursor = CursorLookup.GetValue(CursorLookup.HandCursor)
            Me.MC_help.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.MC_help.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.MC_help.Location = New System.Drawing.Point(443, 604)
            Me.MC_help.Margin = New System.Windows.Forms.Padding(4)
            Me.MC_help.Name = CStr(LookupString(96010))
            Me.MC_help.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.MC_help.Size = New System.Drawing.Size(146, 58)
            Me.MC_help.TabIndex = 43
            Me.MC_help.Text = CStr(LookupString(5988))
            Me.MC_help.UseVisualStyleBackColor = False
            '
            'MC_Exit
            '
            Me.MC_Exit.AutoSize = True
            Me.MC_Exit.BackColor = ColourTable.GetValue(ColourTable.ControlColor)
            Me.MC_Exit.Cursor = CursorLookup.GetValue(CursorLookup.HandCursor)
            Me.MC_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.MC_Exit.ForeColor = ColourTable.GetValue(ColourTable.ControlTextColor)
            Me.MC_Exit.Location = New System.Drawing.Point(721, 604)
            Me.MC_Exit.Margin = New System.Windows.Forms.Padding(4)
            Me.MC_Exit.Name = ResourceStrings.StringTable.GetString(96028)
            Me.MC_Exit.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.MC_Exit.Size = New System.Drawing.Size(146, 58)
            Me.MC_Exit.TabIndex = 42
            Me.MC_Exit.Text = ResourceStrings.StringTable.GetString(6566)
            Me.MC_Exit.UseVisualStyleBackColor = False
            '
            'CodeLookupForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1017, 742)
            Me.Controls.Add(Me.TabControl1)
            Me.Cursor = CursorLookup.GetValue(CursorLookup.HandCursor)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.Margin = New System.Windows.Forms.Padding(6)
            Me.MaximizeBox = False
            Me.Name = ResourceStrings.StringTable.GetString(96046)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = ResourceStrings.StringTable.GetString(96062)
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.TabControl1.ResumeLayout(False)
            Me.TabPage1.ResumeLayout(False)
            Me.TabPage1.PerformLayout()
            Me.TabPage2.ResumeLayout(False)
            Me.TabPage2.PerformLayout()
            Me.GroupBox4.ResumeLayout(False)
            Me.GroupBox4.PerformLayout()
            Me.GroupBox3.ResumeLayout(False)
            Me.GroupBox3.PerformLayout()
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
