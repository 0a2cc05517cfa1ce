Namespace EXCEL必备工具箱
    Partial Public Class CustomSortForm
        Inherits System.Windows.Forms.Form

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.CG_tQY = New System.Windows.Forms.TextBox()
            Me.CG_Button4 = New System.Windows.Forms.Button()
            Me.CG_CheckBox2 = New System.Windows.Forms.CheckBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.CG_ComboBox2 = New System.Windows.Forms.ComboBox()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.CG_CQB = New System.Windows.Forms.CheckBox()
            Me.CG_cSW = New System.Windows.Forms.CheckBox()
            Me.CG_ComboBox1 = New System.Windows.Forms.ComboBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.CG_Tseries1 = New System.Windows.Forms.TextBox()
            Me.CG_bQY1 = New System.Windows.Forms.Button()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.CG_RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.CG_RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.CG_Button1 = New System.Windows.Forms.Button()
            Me.CG_Button2 = New System.Windows.Forms.Button()
            Me.CG_Button3 = New System.Windows.Forms.Button()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.GroupBox7 = New System.Windows.Forms.GroupBox()
            Me.CG_ckeyLabel = New System.Windows.Forms.Label()
            Me.CG_Tseries2 = New System.Windows.Forms.TextBox()
            Me.CG_bQY2 = New System.Windows.Forms.Button()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.TabPage2 = New System.Windows.Forms.TabPage()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.SZ_tQY = New System.Windows.Forms.TextBox()
            Me.SZ_Button4 = New System.Windows.Forms.Button()
            Me.SZ_CheckBox2 = New System.Windows.Forms.CheckBox()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.SZ_Button3 = New System.Windows.Forms.Button()
            Me.SZ_Button2 = New System.Windows.Forms.Button()
            Me.GroupBox5 = New System.Windows.Forms.GroupBox()
            Me.SZ_CQB = New System.Windows.Forms.CheckBox()
            Me.SZ_cSW = New System.Windows.Forms.CheckBox()
            Me.SZ_ComboBox1 = New System.Windows.Forms.ComboBox()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.SZ_Button1 = New System.Windows.Forms.Button()
            Me.GroupBox6 = New System.Windows.Forms.GroupBox()
            Me.SZ_RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.SZ_RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.chkTS = New System.Windows.Forms.CheckBox()
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            Me.GroupBox7.SuspendLayout()
            Me.TabPage2.SuspendLayout()
            Me.GroupBox4.SuspendLayout()
            Me.GroupBox5.SuspendLayout()
            Me.GroupBox6.SuspendLayout()
            Me.SuspendLayout()
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(30, 570)
            Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
            Me.Label1.Size = New System.Drawing.Size(838, 24)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = CStr(GetMessageText(181700))
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.Label7)
            Me.GroupBox1.Controls.Add(Me.CG_tQY)
            Me.GroupBox1.Controls.Add(Me.CG_Button4)
            Me.GroupBox1.Controls.Add(Me.CG_CheckBox2)
            Me.GroupBox1.Controls.Add(Me.Label2)
            Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
            Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
            Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox1.Size = New System.Drawing.Size(978, 126)
            Me.GroupBox1.TabIndex = 1
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = ResourceStrings.StringTable.GetString(181776)
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Font = New System.Drawing.Font(CStr(GetMessageText(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label7.ForeColor = System.Drawing.Color.Blue
            Me.Label7.Location = New System.Drawing.Point(550, 36)
            Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label7.Name = CStr(GetMessageText(3380))
            Me.Label7.Size = New System.Drawing.Size(211, 24)
            Me.Label7.TabIndex = 8
            Me.Label7.Text = ResourceStrings.StringTable.GetString(181804)
            '
            'CG_tQY
            '
            Me.CG_tQY.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.CG_tQY.Location = New System.Drawing.Point(270, 28)
            Me.CG_tQY.Margin = New System.Windows.Forms.Padding(4)
            Me.CG_tQY.Name = ResourceStrings.StringTable.GetString(181826)
            Me.CG_tQY.ReadOnly = True
            Me.CG_tQY.Size = New System.Drawing.Size(226, 35)
            Me.CG_tQY.TabIndex = 5
            Me.CG_tQY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'CG_Button4
            '
            Me.CG_Button4.Location = New System.Drawing.Point(500, 26)
            Me.CG_Button4.Margin = New System.Windows.Forms.Padding(4)
            Me.CG_Button4.Name = ResourceStrings.StringTable.GetString(181842)
            Me.CG_Button4.Size = New System.Drawing.Size(40, 44)
            Me.CG_Button4.TabIndex = 6
            Me.CG_Button4.Text = ResourceStrings.StringTable.GetString(39300)
            Me.CG_Button4.UseVisualStyleBackColor = True
            '
            'CG_CheckBox2
            '
            Me.CG_CheckBox2.AutoSize = True
            Me.CG_CheckBox2.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CG_CheckBox2.ForeColor = System.Drawing.Color.Blue
            Me.CG_CheckBox2.Location = New System.Drawing.Point(24, 84)
            Me.CG_CheckBox2.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_CheckBox2.Name = ResourceStrings.StringTable.GetString(181866)
            Me.CG_CheckBox2.Size = New System.Drawing.Size(830, 28)
            Me.CG_CheckBox2.TabIndex = 3
            Me.CG_CheckBox2.Text = CStr(GetMessageText(181894))
            Me.CG_CheckBox2.UseVisualStyleBackColor = True
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(18, 38)
            Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
            Me.Label2.Size = New System.Drawing.Size(250, 24)
            Me.Label2.TabIndex = 1
            Me.Label2.Text = ResourceStrings.StringTable.GetString(181962)
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.Label15)
            Me.GroupBox2.Controls.Add(Me.CG_ComboBox2)
            Me.GroupBox2.Controls.Add(Me.Label12)
            Me.GroupBox2.Controls.Add(Me.CG_CQB)
            Me.GroupBox2.Controls.Add(Me.CG_cSW)
            Me.GroupBox2.Controls.Add(Me.CG_ComboBox1)
            Me.GroupBox2.Controls.Add(Me.Label3)
            Me.GroupBox2.Location = New System.Drawing.Point(12, 150)
            Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox2.Name = ResourceStrings.StringTable.GetString(1942)
            Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox2.Size = New System.Drawing.Size(980, 133)
            Me.GroupBox2.TabIndex = 2
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = ResourceStrings.StringTable.GetString(181986)
            '
            'Label15
            '
            Me.Label15.AutoSize = True
            Me.Label15.Font = New System.Drawing.Font(CStr(GetMessageText(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label15.Location = New System.Drawing.Point(862, 40)
            Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label15.Name = ResourceStrings.StringTable.GetString(11272)
            Me.Label15.Size = New System.Drawing.Size(111, 24)
            Me.Label15.TabIndex = 14
            Me.Label15.Text = ResourceStrings.StringTable.GetString(77252)
            '
            'CG_ComboBox2
            '
            Me.CG_ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.CG_ComboBox2.FormattingEnabled = True
            Me.CG_ComboBox2.Location = New System.Drawing.Point(656, 34)
            Me.CG_ComboBox2.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_ComboBox2.Name = ResourceStrings.StringTable.GetString(182020)
            Me.CG_ComboBox2.Size = New System.Drawing.Size(194, 32)
            Me.CG_ComboBox2.TabIndex = 13
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Location = New System.Drawing.Point(456, 40)
            Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label12.Name = ResourceStrings.StringTable.GetString(4202)
            Me.Label12.Size = New System.Drawing.Size(202, 24)
            Me.Label12.TabIndex = 12
            Me.Label12.Text = ResourceStrings.StringTable.GetString(182048)
            '
            'CG_CQB
            '
            Me.CG_CQB.AutoSize = True
            Me.CG_CQB.Location = New System.Drawing.Point(490, 96)
            Me.CG_CQB.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_CQB.Name = ResourceStrings.StringTable.GetString(182068)
            Me.CG_CQB.Size = New System.Drawing.Size(258, 28)
            Me.CG_CQB.TabIndex = 11
            Me.CG_CQB.Text = CStr(GetMessageText(182084))
            Me.CG_CQB.UseVisualStyleBackColor = True
            '
            'CG_cSW
            '
            Me.CG_cSW.AutoSize = True
            Me.CG_cSW.Checked = True
            Me.CG_cSW.CheckState = System.Windows.Forms.CheckState.Checked
            Me.CG_cSW.Location = New System.Drawing.Point(134, 94)
            Me.CG_cSW.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_cSW.Name = CStr(GetMessageText(182106))
            Me.CG_cSW.Size = New System.Drawing.Size(258, 28)
            Me.CG_cSW.TabIndex = 10
            Me.CG_cSW.Text = CStr(GetMessageText(182122))
            Me.CG_cSW.UseVisualStyleBackColor = True
            '
            'CG_ComboBox1
            '
            Me.CG_ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.CG_ComboBox1.FormattingEnabled = True
            Me.CG_ComboBox1.Location = New System.Drawing.Point(220, 39)
            Me.CG_ComboBox1.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_ComboBox1.Name = ResourceStrings.StringTable.GetString(182144)
            Me.CG_ComboBox1.Size = New System.Drawing.Size(172, 32)
            Me.CG_ComboBox1.TabIndex = 9
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(12, 42)
            Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label3.Name = ResourceStrings.StringTable.GetString(2142)
            Me.Label3.Size = New System.Drawing.Size(202, 24)
            Me.Label3.TabIndex = 2
            Me.Label3.Text = ResourceStrings.StringTable.GetString(182172)
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Font = New System.Drawing.Font(CStr(GetMessageText(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label6.ForeColor = System.Drawing.Color.Blue
            Me.Label6.Location = New System.Drawing.Point(316, 0)
            Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label6.Name = CStr(GetMessageText(3866))
            Me.Label6.Size = New System.Drawing.Size(310, 24)
            Me.Label6.TabIndex = 7
            Me.Label6.Text = CStr(GetMessageText(182192))
            '
            'CG_Tseries1
            '
            Me.CG_Tseries1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.CG_Tseries1.Location = New System.Drawing.Point(192, 48)
            Me.CG_Tseries1.Margin = New System.Windows.Forms.Padding(4)
            Me.CG_Tseries1.Name = CStr(GetMessageText(182224))
            Me.CG_Tseries1.ReadOnly = True
            Me.CG_Tseries1.Size = New System.Drawing.Size(154, 35)
            Me.CG_Tseries1.TabIndex = 7
            Me.CG_Tseries1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'CG_bQY1
            '
            Me.CG_bQY1.Location = New System.Drawing.Point(350, 46)
            Me.CG_bQY1.Margin = New System.Windows.Forms.Padding(4)
            Me.CG_bQY1.Name = ResourceStrings.StringTable.GetString(182250)
            Me.CG_bQY1.Size = New System.Drawing.Size(40, 44)
            Me.CG_bQY1.TabIndex = 8
            Me.CG_bQY1.Text = ResourceStrings.StringTable.GetString(39300)
            Me.CG_bQY1.UseVisualStyleBackColor = True
            '
            'GroupBox3
            '
            Me.GroupBox3.Controls.Add(Me.CG_RadioButton2)
            Me.GroupBox3.Controls.Add(Me.CG_RadioButton1)
            Me.GroupBox3.Controls.Add(Me.Label5)
            Me.GroupBox3.Location = New System.Drawing.Point(12, 468)
            Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox3.Name = CStr(GetMessageText(15588))
            Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox3.Size = New System.Drawing.Size(978, 78)
            Me.GroupBox3.TabIndex = 3
            Me.GroupBox3.TabStop = False
            '
            'CG_RadioButton2
            '
            Me.CG_RadioButton2.AutoSize = True
            Me.CG_RadioButton2.Location = New System.Drawing.Point(692, 28)
            Me.CG_RadioButton2.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_RadioButton2.Name = CStr(GetMessageText(182268))
            Me.CG_RadioButton2.Size = New System.Drawing.Size(89, 28)
            Me.CG_RadioButton2.TabIndex = 6
            Me.CG_RadioButton2.Text = ResourceStrings.StringTable.GetString(182302)
            Me.CG_RadioButton2.UseVisualStyleBackColor = True
            '
            'CG_RadioButton1
            '
            Me.CG_RadioButton1.AutoSize = True
            Me.CG_RadioButton1.Checked = True
            Me.CG_RadioButton1.Location = New System.Drawing.Point(488, 32)
            Me.CG_RadioButton1.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_RadioButton1.Name = ResourceStrings.StringTable.GetString(182310)
            Me.CG_RadioButton1.Size = New System.Drawing.Size(89, 28)
            Me.CG_RadioButton1.TabIndex = 5
            Me.CG_RadioButton1.TabStop = True
            Me.CG_RadioButton1.Text = ResourceStrings.StringTable.GetString(182344)
            Me.CG_RadioButton1.UseVisualStyleBackColor = True
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.Location = New System.Drawing.Point(14, 32)
            Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label5.Name = CStr(GetMessageText(1990))
            Me.Label5.Size = New System.Drawing.Size(358, 24)
            Me.Label5.TabIndex = 4
            Me.Label5.Text = ResourceStrings.StringTable.GetString(182352)
            '
            'CG_Button1
            '
            Me.CG_Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.CG_Button1.Location = New System.Drawing.Point(704, 612)
            Me.CG_Button1.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_Button1.Name = ResourceStrings.StringTable.GetString(182386)
            Me.CG_Button1.Size = New System.Drawing.Size(190, 60)
            Me.CG_Button1.TabIndex = 4
            Me.CG_Button1.Text = CStr(GetMessageText(6566))
            Me.CG_Button1.UseVisualStyleBackColor = True
            '
            'CG_Button2
            '
            Me.CG_Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.CG_Button2.Location = New System.Drawing.Point(478, 612)
            Me.CG_Button2.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_Button2.Name = ResourceStrings.StringTable.GetString(182410)
            Me.CG_Button2.Size = New System.Drawing.Size(190, 60)
            Me.CG_Button2.TabIndex = 5
            Me.CG_Button2.Text = CStr(GetMessageText(5988))
            Me.CG_Button2.UseVisualStyleBackColor = True
            '
            'CG_Button3
            '
            Me.CG_Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.CG_Button3.Location = New System.Drawing.Point(128, 612)
            Me.CG_Button3.Margin = New System.Windows.Forms.Padding(6)
            Me.CG_Button3.Name = ResourceStrings.StringTable.GetString(182434)
            Me.CG_Button3.Size = New System.Drawing.Size(190, 60)
            Me.CG_Button3.TabIndex = 6
            Me.CG_Button3.Text = CStr(GetMessageText(182458))
            Me.CG_Button3.UseVisualStyleBackColor = True
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.TabControl1.Controls.Add(Me.TabPage2)
            Me.TabControl1.ItemSize = New System.Drawing.Size(60, 25)
            Me.TabControl1.Location = New System.Drawing.Point(6, 6)
            Me.TabControl1.Margin = New System.Windows.Forms.Padding(6)
            Me.TabControl1.Name = ResourceStrings.StringTable.GetString(11088)
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(1016, 738)
            Me.TabControl1.TabIndex = 9
            '
            'TabPage1
            '
            Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
            Me.TabPage1.Controls.Add(Me.GroupBox7)
            Me.TabPage1.Controls.Add(Me.GroupBox1)
            Me.TabPage1.Controls.Add(Me.Label1)
            Me.TabPage1.Controls.Add(Me.CG_Button3)
            Me.TabPage1.Controls.Add(Me.CG_Button2)
            Me.TabPage1.Controls.Add(Me.GroupBox2)
            Me.TabPage1.Controls.Add(Me.CG_Button1)
            Me.TabPage1.Controls.Add(Me.GroupBox3)
            Me.TabPage1.Location = New System.Drawing.Point(8, 33)
            Me.TabPage1.Margin = New System.Windows.Forms.Padding(6)
            Me.TabPage1.Name = CStr(GetMessageText(11114))
            Me.TabPage1.Padding = New System.Windows.Forms.Padding(6)
            Me.TabPage1.Size = New System.Drawing.Size(1000, 697)
            Me.TabPage1.TabIndex = 0
            Me.TabPage1.Text = ResourceStrings.StringTable.GetString(182474)
            '
            'GroupBox7
            '
            Me.GroupBox7.Controls.Add(Me.chkTS)
            Me.GroupBox7.Controls.Add(Me.CG_ckeyLabel)
            Me.GroupBox7.Controls.Add(Me.CG_Tseries2)
            Me.GroupBox7.Controls.Add(Me.CG_bQY2)
            Me.GroupBox7.Controls.Add(Me.Label4)
            Me.GroupBox7.Controls.Add(Me.Label6)
            Me.GroupBox7.Controls.Add(Me.CG_Tseries1)
            Me.GroupBox7.Controls.Add(Me.CG_bQY1)
            Me.GroupBox7.Location = New System.Drawing.Point(14, 304)
            Me.GroupBox7.Name = ResourceStrings.StringTable.GetString(127112)
            Me.GroupBox7.Size = New System.Drawing.Size(978, 155)
            Me.GroupBox7.TabIndex = 10
            Me.GroupBox7.TabStop = False
            Me.GroupBox7.Text = CStr(GetMessageText(182486))
            '
            'CG_ckeyLabel
            '
            Me.CG_ckeyLabel.AutoSize = True
            Me.CG_ckeyLabel.Location = New System.Drawing.Point(454, 51)
            Me.CG_ckeyLabel.Name = CStr(GetMessageText(182516))
            Me.CG_ckeyLabel.Size = New System.Drawing.Size(178, 24)
            Me.CG_ckeyLabel.TabIndex = 12
            Me.CG_ckeyLabel.Text = ResourceStrings.StringTable.GetString(182544)
            Me.CG_ckeyLabel.Visible = False
            '
            'CG_Tseries2
            '
            Me.CG_Tseries2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.CG_Tseries2.Location = New System.Drawing.Point(654, 46)
            Me.CG_Tseries2.Margin = New System.Windows.Forms.Padding(4)
            Me.CG_Tseries2.Name = ResourceStrings.StringTable.GetString(182562)
            Me.CG_Tseries2.ReadOnly = True
            Me.CG_Tseries2.Size = New System.Drawing.Size(154, 35)
            Me.CG_Tseries2.TabIndex = 10
            Me.CG_Tseries2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.CG_Tseries2.Visible = False
            '
            'CG_bQY2
            '
            Me.CG_bQY2.Location = New System.Drawing.Point(809, 41)
            Me.CG_bQY2.Margin = New System.Windows.Forms.Padding(4)
            Me.CG_bQY2.Name = CStr(GetMessageText(182588))
            Me.CG_bQY2.Size = New System.Drawing.Size(40, 44)
            Me.CG_bQY2.TabIndex = 11
            Me.CG_bQY2.Text = ResourceStrings.StringTable.GetString(39300)
            Me.CG_bQY2.UseVisualStyleBackColor = True
            Me.CG_bQY2.Visible = False
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(18, 51)
            Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
            Me.Label4.Size = New System.Drawing.Size(178, 24)
            Me.Label4.TabIndex = 9
            Me.Label4.Text = CStr(GetMessageText(182606))
            '
            'TabPage2
            '
            Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
            Me.TabPage2.Controls.Add(Me.Label10)
            Me.TabPage2.Controls.Add(Me.GroupBox4)
            Me.TabPage2.Controls.Add(Me.Label11)
            Me.TabPage2.Controls.Add(Me.SZ_Button3)
            Me.TabPage2.Controls.Add(Me.SZ_Button2)
            Me.TabPage2.Controls.Add(Me.GroupBox5)
            Me.TabPage2.Controls.Add(Me.SZ_Button1)
            Me.TabPage2.Controls.Add(Me.GroupBox6)
            Me.TabPage2.Location = New System.Drawing.Point(8, 33)
            Me.TabPage2.Margin = New System.Windows.Forms.Padding(6)
            Me.TabPage2.Name = CStr(GetMessageText(11150))
            Me.TabPage2.Padding = New System.Windows.Forms.Padding(6)
            Me.TabPage2.Size = New System.Drawing.Size(1000, 641)
            Me.TabPage2.TabIndex = 1
            Me.TabPage2.Text = ResourceStrings.StringTable.GetString(182624)
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label10.Location = New System.Drawing.Point(24, 432)
            Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label10.Name = CStr(GetMessageText(3202))
            Me.Label10.Size = New System.Drawing.Size(910, 24)
            Me.Label10.TabIndex = 17
            Me.Label10.Text = CStr(GetMessageText(182656))
            '
            'GroupBox4
            '
            Me.GroupBox4.Controls.Add(Me.Label8)
            Me.GroupBox4.Controls.Add(Me.SZ_tQY)
            Me.GroupBox4.Controls.Add(Me.SZ_Button4)
            Me.GroupBox4.Controls.Add(Me.SZ_CheckBox2)
            Me.GroupBox4.Controls.Add(Me.Label9)
            Me.GroupBox4.Location = New System.Drawing.Point(12, 12)
            Me.GroupBox4.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox4.Name = ResourceStrings.StringTable.GetString(15682)
            Me.GroupBox4.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox4.Size = New System.Drawing.Size(978, 126)
            Me.GroupBox4.TabIndex = 10
            Me.GroupBox4.TabStop = False
            Me.GroupBox4.Text = CStr(GetMessageText(181776))
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label8.ForeColor = System.Drawing.Color.Blue
            Me.Label8.Location = New System.Drawing.Point(550, 36)
            Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label8.Name = ResourceStrings.StringTable.GetString(3318)
            Me.Label8.Size = New System.Drawing.Size(211, 24)
            Me.Label8.TabIndex = 8
            Me.Label8.Text = ResourceStrings.StringTable.GetString(181804)
            '
            'SZ_tQY
            '
            Me.SZ_tQY.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.SZ_tQY.Location = New System.Drawing.Point(270, 28)
            Me.SZ_tQY.Margin = New System.Windows.Forms.Padding(4)
            Me.SZ_tQY.Name = CStr(GetMessageText(182732))
            Me.SZ_tQY.ReadOnly = True
            Me.SZ_tQY.Size = New System.Drawing.Size(226, 35)
            Me.SZ_tQY.TabIndex = 5
            Me.SZ_tQY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'SZ_Button4
            '
            Me.SZ_Button4.Location = New System.Drawing.Point(500, 26)
            Me.SZ_Button4.Margin = New System.Windows.Forms.Padding(4)
            Me.SZ_Button4.Name = ResourceStrings.StringTable.GetString(182748)
            Me.SZ_Button4.Size = New System.Drawing.Size(40, 44)
            Me.SZ_Button4.TabIndex = 6
            Me.SZ_Button4.Text = CStr(GetMessageText(39300))
            Me.SZ_Button4.UseVisualStyleBackColor = True
            '
            'SZ_CheckBox2
            '
            Me.SZ_CheckBox2.AutoSize = True
            Me.SZ_CheckBox2.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.SZ_CheckBox2.ForeColor = System.Drawing.Color.Blue
            Me.SZ_CheckBox2.Location = New System.Drawing.Point(24, 84)
            Me.SZ_CheckBox2.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_CheckBox2.Name = CStr(GetMessageText(182772))
            Me.SZ_CheckBox2.Size = New System.Drawing.Size(830, 28)
            Me.SZ_CheckBox2.TabIndex = 3
            Me.SZ_CheckBox2.Text = CStr(GetMessageText(181894))
            Me.SZ_CheckBox2.UseVisualStyleBackColor = True
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(18, 38)
            Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label9.Name = ResourceStrings.StringTable.GetString(3236)
            Me.Label9.Size = New System.Drawing.Size(250, 24)
            Me.Label9.TabIndex = 1
            Me.Label9.Text = CStr(GetMessageText(181962))
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.Location = New System.Drawing.Point(24, 480)
            Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label11.Name = ResourceStrings.StringTable.GetString(3172)
            Me.Label11.Size = New System.Drawing.Size(802, 24)
            Me.Label11.TabIndex = 9
            Me.Label11.Text = ResourceStrings.StringTable.GetString(182800)
            '
            'SZ_Button3
            '
            Me.SZ_Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.SZ_Button3.Location = New System.Drawing.Point(130, 542)
            Me.SZ_Button3.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_Button3.Name = ResourceStrings.StringTable.GetString(182898)
            Me.SZ_Button3.Size = New System.Drawing.Size(190, 60)
            Me.SZ_Button3.TabIndex = 16
            Me.SZ_Button3.Text = CStr(GetMessageText(182458))
            Me.SZ_Button3.UseVisualStyleBackColor = True
            '
            'SZ_Button2
            '
            Me.SZ_Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.SZ_Button2.Location = New System.Drawing.Point(480, 542)
            Me.SZ_Button2.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_Button2.Name = CStr(GetMessageText(182922))
            Me.SZ_Button2.Size = New System.Drawing.Size(190, 60)
            Me.SZ_Button2.TabIndex = 15
            Me.SZ_Button2.Text = CStr(GetMessageText(5988))
            Me.SZ_Button2.UseVisualStyleBackColor = True
            '
            'GroupBox5
            '
            Me.GroupBox5.Controls.Add(Me.SZ_CQB)
            Me.GroupBox5.Controls.Add(Me.SZ_cSW)
            Me.GroupBox5.Controls.Add(Me.SZ_ComboBox1)
            Me.GroupBox5.Controls.Add(Me.Label13)
            Me.GroupBox5.Location = New System.Drawing.Point(12, 150)
            Me.GroupBox5.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox5.Name = ResourceStrings.StringTable.GetString(38956)
            Me.GroupBox5.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox5.Size = New System.Drawing.Size(980, 162)
            Me.GroupBox5.TabIndex = 11
            Me.GroupBox5.TabStop = False
            Me.GroupBox5.Text = CStr(GetMessageText(182946))
            '
            'SZ_CQB
            '
            Me.SZ_CQB.AutoSize = True
            Me.SZ_CQB.Location = New System.Drawing.Point(360, 108)
            Me.SZ_CQB.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_CQB.Name = CStr(GetMessageText(182962))
            Me.SZ_CQB.Size = New System.Drawing.Size(258, 28)
            Me.SZ_CQB.TabIndex = 11
            Me.SZ_CQB.Text = CStr(GetMessageText(182084))
            Me.SZ_CQB.UseVisualStyleBackColor = True
            '
            'SZ_cSW
            '
            Me.SZ_cSW.AutoSize = True
            Me.SZ_cSW.Checked = True
            Me.SZ_cSW.CheckState = System.Windows.Forms.CheckState.Checked
            Me.SZ_cSW.Location = New System.Drawing.Point(16, 108)
            Me.SZ_cSW.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_cSW.Name = CStr(GetMessageText(182978))
            Me.SZ_cSW.Size = New System.Drawing.Size(258, 28)
            Me.SZ_cSW.TabIndex = 10
            Me.SZ_cSW.Text = ResourceStrings.StringTable.GetString(182122)
            Me.SZ_cSW.UseVisualStyleBackColor = True
            '
            'SZ_ComboBox1
            '
            Me.SZ_ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.SZ_ComboBox1.FormattingEnabled = True
            Me.SZ_ComboBox1.Location = New System.Drawing.Point(360, 40)
            Me.SZ_ComboBox1.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_ComboBox1.Name = ResourceStrings.StringTable.GetString(182994)
            Me.SZ_ComboBox1.Size = New System.Drawing.Size(266, 32)
            Me.SZ_ComboBox1.TabIndex = 9
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.Location = New System.Drawing.Point(12, 56)
            Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label13.Name = ResourceStrings.StringTable.GetString(11662)
            Me.Label13.Size = New System.Drawing.Size(226, 24)
            Me.Label13.TabIndex = 2
            Me.Label13.Text = ResourceStrings.StringTable.GetString(183022)
            '
            'SZ_Button1
            '
            Me.SZ_Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.SZ_Button1.Location = New System.Drawing.Point(706, 542)
            Me.SZ_Button1.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_Button1.Name = CStr(GetMessageText(183044))
            Me.SZ_Button1.Size = New System.Drawing.Size(190, 60)
            Me.SZ_Button1.TabIndex = 14
            Me.SZ_Button1.Text = CStr(GetMessageText(6566))
            Me.SZ_Button1.UseVisualStyleBackColor = True
            '
            'GroupBox6
            '
            Me.GroupBox6.Controls.Add(Me.SZ_RadioButton2)
            Me.GroupBox6.Controls.Add(Me.SZ_RadioButton1)
            Me.GroupBox6.Controls.Add(Me.Label14)
            Me.GroupBox6.Location = New System.Drawing.Point(14, 324)
            Me.GroupBox6.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox6.Name = ResourceStrings.StringTable.GetString(11418)
            Me.GroupBox6.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox6.Size = New System.Drawing.Size(978, 84)
            Me.GroupBox6.TabIndex = 13
            Me.GroupBox6.TabStop = False
            '
            'SZ_RadioButton2
            '
            Me.SZ_RadioButton2.AutoSize = True
            Me.SZ_RadioButton2.Location = New System.Drawing.Point(562, 34)
            Me.SZ_RadioButton2.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_RadioButton2.Name = ResourceStrings.StringTable.GetString(183068)
            Me.SZ_RadioButton2.Size = New System.Drawing.Size(89, 28)
            Me.SZ_RadioButton2.TabIndex = 6
            Me.SZ_RadioButton2.Text = CStr(GetMessageText(182302))
            Me.SZ_RadioButton2.UseVisualStyleBackColor = True
            '
            'SZ_RadioButton1
            '
            Me.SZ_RadioButton1.AutoSize = True
            Me.SZ_RadioButton1.Checked = True
            Me.SZ_RadioButton1.Location = New System.Drawing.Point(358, 34)
            Me.SZ_RadioButton1.Margin = New System.Windows.Forms.Padding(6)
            Me.SZ_RadioButton1.Name = CStr(GetMessageText(183102))
            Me.SZ_RadioButton1.Size = New System.Drawing.Size(89, 28)
            Me.SZ_RadioButton1.TabIndex = 5
            Me.SZ_RadioButton1.TabStop = True
            Me.SZ_RadioButton1.Text = ResourceStrings.StringTable.GetString(182344)
            Me.SZ_RadioButton1.UseVisualStyleBackColor = True
            '
            'Label14
            '
            Me.Label14.AutoSize = True
            Me.Label14.Location = New System.Drawing.Point(148, 42)
            Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label14.Name = ResourceStrings.StringTable.GetString(11680)
            Me.Label14.Size = New System.Drawing.Size(118, 24)
            Me.Label14.TabIndex = 4
            Me.Label14.Text = CStr(GetMessageText(183136))
            '
            'chkTS
            '
            Me.chkTS.AutoSize = True
            Me.chkTS.Checked = True
            Me.chkTS.CheckState = System.Windows.Forms.CheckState.Checked
            Me.chkTS.Location = New System.Drawing.Point(22, 106)
            Me.chkTS.Name = ResourceStrings.StringTable.GetString(183150)
            Me.chkTS.Size = New System.Drawing.Size(690, 28)
            Me.chkTS.TabIndex = 13
            Me.chkTS.Text = CStr(GetMessageText(183164))
            Me.chkTS.UseVisualStyleBackColor = True
            '
            'CustomSortForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.CG_Button1
            Me.ClientSize = New System.Drawing.Size(1026, 747)
            Me.Controls.Add(Me.TabControl1)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Margin = New System.Windows.Forms.Padding(4)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = ResourceStrings.StringTable.GetString(183222)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = CStr(GetMessageText(183236))
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.GroupBox3.ResumeLayout(False)
            Me.GroupBox3.PerformLayout()
            Me.TabControl1.ResumeLayout(False)
            Me.TabPage1.ResumeLayout(False)
            Me.TabPage1.PerformLayout()
            Me.GroupBox7.ResumeLayout(False)
            Me.GroupBox7.PerformLayout()
            Me.TabPage2.ResumeLayout(False)
            Me.TabPage2.PerformLayout()
            Me.GroupBox4.ResumeLayout(False)
            Me.GroupBox4.PerformLayout()
            Me.GroupBox5.ResumeLayout(False)
            Me.GroupBox5.PerformLayout()
            Me.GroupBox6.ResumeLayout(False)
            Me.GroupBox6.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
