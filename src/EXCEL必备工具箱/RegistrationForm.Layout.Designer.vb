Namespace EXCEL必备工具箱
Partial Class RegistrationForm
    Inherits System.Windows.Forms.Form

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrationForm))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.与电脑绑定注册方式 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.与U盘绑定注册方式 = New System.Windows.Forms.TabPage()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Udriver = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.RegistrationCodeBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Ydriver = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.KeyTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.与电脑绑定注册方式.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.与U盘绑定注册方式.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(584, 494)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button2.Name = StringResources.StringResources.GetString(1744)
        Me.Button2.Size = New System.Drawing.Size(93, 27)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = StringResources.StringResources.GetString(6566)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox10)
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox2.Name = StringResources.StringResources.GetString(1942)
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(681, 185)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = CStr(GetResourceString(507450))
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label14)
        Me.GroupBox10.Controls.Add(Me.Label13)
        Me.GroupBox10.Controls.Add(Me.Label12)
        Me.GroupBox10.Controls.Add(Me.Label11)
        Me.GroupBox10.Controls.Add(Me.Label10)
        Me.GroupBox10.Location = New System.Drawing.Point(539, 20)
        Me.GroupBox10.Name = StringResources.StringResources.GetString(141856)
        Me.GroupBox10.Size = New System.Drawing.Size(137, 154)
        Me.GroupBox10.TabIndex = 8
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = StringResources.StringResources.GetString(507474)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = ColourTable.Lookup(ColourTable.Entry3)
        Me.Label14.Location = New System.Drawing.Point(19, 129)
        Me.Label14.Name = StringResources.StringResources.GetString(11680)
        Me.Label14.Size = New System.Drawing.Size(101, 12)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = StringResources.StringResources.GetString(507488)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 102)
        Me.Label13.Name = CStr(GetResourceString(11662))
        Me.Label13.Size = New System.Drawing.Size(125, 12)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = CStr(GetResourceString(507508))
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 77)
        Me.Label12.Name = CStr(GetResourceString(4202))
        Me.Label12.Size = New System.Drawing.Size(119, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = StringResources.StringResources.GetString(507532)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 51)
        Me.Label11.Name = StringResources.StringResources.GetString(3172)
        Me.Label11.Size = New System.Drawing.Size(107, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = StringResources.StringResources.GetString(507556)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 25)
        Me.Label10.Name = CStr(GetResourceString(3202))
        Me.Label10.Size = New System.Drawing.Size(125, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = StringResources.StringResources.GetString(507578)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PictureBox2)
        Me.GroupBox7.Controls.Add(Me.TextBox18)
        Me.GroupBox7.Controls.Add(Me.TextBox20)
        Me.GroupBox7.Location = New System.Drawing.Point(273, 20)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox7.Name = StringResources.StringResources.GetString(127112)
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox7.Size = New System.Drawing.Size(261, 162)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = StringResources.StringResources.GetString(507614)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject(StringResources.StringResources.GetString(77756)), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(79, 7)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PictureBox2.Name = StringResources.StringResources.GetString(77794)
        Me.PictureBox2.Size = New System.Drawing.Size(172, 147)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox18.Location = New System.Drawing.Point(15, 62)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox18.Multiline = True
        Me.TextBox18.Name = CStr(GetResourceString(507630))
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(98, 18)
        Me.TextBox18.TabIndex = 1
        Me.TextBox18.Text = CStr(GetResourceString(226222))
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox20.Location = New System.Drawing.Point(15, 30)
        Me.TextBox20.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox20.Multiline = True
        Me.TextBox20.Name = StringResources.StringResources.GetString(507652)
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(89, 14)
        Me.TextBox20.TabIndex = 0
        Me.TextBox20.Text = CStr(GetResourceString(507674))
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.TextBox3)
        Me.GroupBox5.Controls.Add(Me.TextBox14)
        Me.GroupBox5.Controls.Add(Me.TextBox2)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 13)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox5.Name = StringResources.StringResources.GetString(38956)
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox5.Size = New System.Drawing.Size(266, 169)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = CStr(GetResourceString(507686))
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject(StringResources.StringResources.GetString(6472)), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(97, 13)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PictureBox1.Name = StringResources.StringResources.GetString(6510)
        Me.PictureBox1.Size = New System.Drawing.Size(158, 151)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(10, 37)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = StringResources.StringResources.GetString(131458)
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(151, 14)
        Me.TextBox3.TabIndex = 0
        Me.TextBox3.Text = StringResources.StringResources.GetString(507704)
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox14.Location = New System.Drawing.Point(6, 18)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox14.Multiline = True
        Me.TextBox14.Name = CStr(GetResourceString(507720))
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(124, 14)
        Me.TextBox14.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(6, 66)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = CStr(GetResourceString(9802))
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(155, 14)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = StringResources.StringResources.GetString(507742)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.与电脑绑定注册方式)
        Me.TabControl1.Controls.Add(Me.与U盘绑定注册方式)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        CursorSetter.Bind(Me.TabControl1, CursorLookup.Lookup(CursorLookup.HandCursor), CursorSetter.Cursor)
        Me.TabControl1.Location = New System.Drawing.Point(2, 190)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabControl1.Name = CStr(GetResourceString(11088))
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(685, 274)
        Me.TabControl1.TabIndex = 6
        '
        '与电脑绑定注册方式
        '
        Me.与电脑绑定注册方式.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.与电脑绑定注册方式.Controls.Add(Me.GroupBox3)
        Me.与电脑绑定注册方式.Controls.Add(Me.TextBox1)
        Me.与电脑绑定注册方式.Controls.Add(Me.GroupBox1)
        Me.与电脑绑定注册方式.Controls.Add(Me.TextBox11)
        Me.与电脑绑定注册方式.Location = New System.Drawing.Point(4, 22)
        Me.与电脑绑定注册方式.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.与电脑绑定注册方式.Name = StringResources.StringResources.GetString(507774)
        Me.与电脑绑定注册方式.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.与电脑绑定注册方式.Size = New System.Drawing.Size(677, 248)
        Me.与电脑绑定注册方式.TabIndex = 0
        Me.与电脑绑定注册方式.Text = CStr(GetResourceString(507774))
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox13)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Controls.Add(Me.TextBox12)
        Me.GroupBox3.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 28)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox3.Name = StringResources.StringResources.GetString(15588)
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(672, 109)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = StringResources.StringResources.GetString(507796)
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = ColourTable.Lookup(ColourTable.ControlColor)
        Me.TextBox13.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.TextBox13.Location = New System.Drawing.Point(254, 18)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox13.Name = StringResources.StringResources.GetString(507818)
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(181, 21)
        Me.TextBox13.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = ColourTable.Lookup(ColourTable.WindowTextColor)
        Me.Label1.Location = New System.Drawing.Point(139, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = StringResources.StringResources.GetString(4030)
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = StringResources.StringResources.GetString(507840)
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox8.Location = New System.Drawing.Point(8, 83)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = CStr(GetResourceString(250246))
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(660, 17)
        Me.TextBox8.TabIndex = 0
        Me.TextBox8.Text = StringResources.StringResources.GetString(507862)
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox12.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.TextBox12.Location = New System.Drawing.Point(4, 46)
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = StringResources.StringResources.GetString(507998)
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(655, 30)
        Me.TextBox12.TabIndex = 2
        Me.TextBox12.Text = StringResources.StringResources.GetString(508020)
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.ForeColor = ColourTable.Lookup(ColourTable.WindowTextColor)
        Me.TextBox1.Location = New System.Drawing.Point(41, 7)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = CStr(GetResourceString(2202))
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(619, 18)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Text = StringResources.StringResources.GetString(508156)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 149)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox1.Name = CStr(GetResourceString(1812))
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(674, 66)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = CStr(GetResourceString(508252))
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = ColourTable.Lookup(ColourTable.Entry3)
        Me.Label7.Location = New System.Drawing.Point(427, 43)
        Me.Label7.Name = CStr(GetResourceString(3380))
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = StringResources.StringResources.GetString(508274)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = SystemColourLookup.Lookup(SystemColourLookup.ControlTextColor)
        Me.Label6.Location = New System.Drawing.Point(25, 43)
        Me.Label6.Name = CStr(GetResourceString(3866))
        Me.Label6.Size = New System.Drawing.Size(317, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = StringResources.StringResources.GetString(508288)
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.TextBox6.Location = New System.Drawing.Point(27, 20)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = CStr(GetResourceString(250106))
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(463, 21)
        Me.TextBox6.TabIndex = 3
        Me.TextBox6.Text = StringResources.StringResources.GetString(508340)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(496, 35)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = StringResources.StringResources.GetString(1710)
        Me.Button1.Size = New System.Drawing.Size(164, 27)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = StringResources.StringResources.GetString(508388)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox11.Location = New System.Drawing.Point(5, 226)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox11.Multiline = True
        Me.TextBox11.Name = StringResources.StringResources.GetString(508418)
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(665, 20)
        Me.TextBox11.TabIndex = 10
        Me.TextBox11.Text = CStr(GetResourceString(508440))
        '
        '与U盘绑定注册方式
        '
        Me.与U盘绑定注册方式.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.与U盘绑定注册方式.Controls.Add(Me.TextBox17)
        Me.与U盘绑定注册方式.Controls.Add(Me.GroupBox8)
        Me.与U盘绑定注册方式.Controls.Add(Me.GroupBox9)
        Me.与U盘绑定注册方式.Controls.Add(Me.TextBox29)
        Me.与U盘绑定注册方式.Location = New System.Drawing.Point(4, 22)
        Me.与U盘绑定注册方式.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.与U盘绑定注册方式.Name = StringResources.StringResources.GetString(508544)
        Me.与U盘绑定注册方式.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.与U盘绑定注册方式.Size = New System.Drawing.Size(677, 248)
        Me.与U盘绑定注册方式.TabIndex = 1
        Me.与U盘绑定注册方式.Text = StringResources.StringResources.GetString(508544)
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox17.Location = New System.Drawing.Point(6, 218)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox17.Multiline = True
        Me.TextBox17.Name = StringResources.StringResources.GetString(508566)
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(665, 20)
        Me.TextBox17.TabIndex = 11
        Me.TextBox17.Text = CStr(GetResourceString(508588))
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.LinkLabel1)
        Me.GroupBox8.Controls.Add(Me.TextBox16)
        Me.GroupBox8.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 133)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox8.Name = CStr(GetResourceString(126564))
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox8.Size = New System.Drawing.Size(673, 70)
        Me.GroupBox8.TabIndex = 13
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = StringResources.StringResources.GetString(508252)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ForeColor = SystemColourLookup.Lookup(SystemColourLookup.ControlTextColor)
        Me.Label8.Location = New System.Drawing.Point(26, 41)
        Me.Label8.Name = StringResources.StringResources.GetString(3318)
        Me.Label8.Size = New System.Drawing.Size(317, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = StringResources.StringResources.GetString(508288)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(398, 41)
        Me.LinkLabel1.Name = CStr(GetResourceString(1188))
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = StringResources.StringResources.GetString(508678)
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox16.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.TextBox16.Location = New System.Drawing.Point(28, 18)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox16.Multiline = True
        Me.TextBox16.Name = StringResources.StringResources.GetString(508690)
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(494, 17)
        Me.TextBox16.TabIndex = 4
        Me.TextBox16.Text = CStr(GetResourceString(508712))
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TextBox9)
        Me.GroupBox9.Controls.Add(Me.TextBox15)
        Me.GroupBox9.Controls.Add(Me.Udriver)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.Button4)
        Me.GroupBox9.Controls.Add(Me.RegistrationCodeBox)
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.GroupBox9.Location = New System.Drawing.Point(2, 24)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox9.Name = CStr(GetResourceString(141758))
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox9.Size = New System.Drawing.Size(671, 100)
        Me.GroupBox9.TabIndex = 12
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = StringResources.StringResources.GetString(507796)
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox9.Location = New System.Drawing.Point(-4, 77)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = CStr(GetResourceString(508786))
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(660, 17)
        Me.TextBox9.TabIndex = 9
        Me.TextBox9.Text = CStr(GetResourceString(508806))
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox15.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.TextBox15.Location = New System.Drawing.Point(-1, 43)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox15.Multiline = True
        Me.TextBox15.Name = StringResources.StringResources.GetString(508946)
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(655, 30)
        Me.TextBox15.TabIndex = 10
        Me.TextBox15.Text = StringResources.StringResources.GetString(508968)
        '
        'Udriver
        '
        Me.Udriver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Udriver.FormattingEnabled = True
        Me.Udriver.Location = New System.Drawing.Point(246, 14)
        Me.Udriver.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Udriver.Name = StringResources.StringResources.GetString(509116)
        Me.Udriver.Size = New System.Drawing.Size(69, 20)
        Me.Udriver.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(168, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = CStr(GetResourceString(2142))
        Me.Label3.Size = New System.Drawing.Size(83, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = StringResources.StringResources.GetString(509134)
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(26, 16)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button4.Name = StringResources.StringResources.GetString(15302)
        Me.Button4.Size = New System.Drawing.Size(100, 22)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = CStr(GetResourceString(509152))
        Me.Button4.UseVisualStyleBackColor = True
        '
        'RegistrationCodeBox
        '
        Me.RegistrationCodeBox.BackColor = ColourTable.Lookup(ColourTable.ControlColor)
        Me.RegistrationCodeBox.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.RegistrationCodeBox.Location = New System.Drawing.Point(431, 14)
        Me.RegistrationCodeBox.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.RegistrationCodeBox.Name = CStr(GetResourceString(509176))
        Me.RegistrationCodeBox.ReadOnly = True
        Me.RegistrationCodeBox.Size = New System.Drawing.Size(171, 21)
        Me.RegistrationCodeBox.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = ColourTable.Lookup(ColourTable.WindowTextColor)
        Me.Label2.Location = New System.Drawing.Point(345, 17)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = CStr(GetResourceString(2176))
        Me.Label2.Size = New System.Drawing.Size(83, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = CStr(GetResourceString(509188))
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox29.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox29.ForeColor = ColourTable.Lookup(ColourTable.WindowTextColor)
        Me.TextBox29.Location = New System.Drawing.Point(6, 5)
        Me.TextBox29.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox29.Multiline = True
        Me.TextBox29.Name = StringResources.StringResources.GetString(509206)
        Me.TextBox29.ReadOnly = True
        Me.TextBox29.Size = New System.Drawing.Size(667, 18)
        Me.TextBox29.TabIndex = 11
        Me.TextBox29.Text = CStr(GetResourceString(509228))
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TabPage1.Controls.Add(Me.TextBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.TextBox30)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = StringResources.StringResources.GetString(11114)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(677, 248)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = StringResources.StringResources.GetString(509334)
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox7.Location = New System.Drawing.Point(8, 220)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = CStr(GetResourceString(250226))
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(665, 20)
        Me.TextBox7.TabIndex = 14
        Me.TextBox7.Text = StringResources.StringResources.GetString(509360)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.LinkLabel2)
        Me.GroupBox4.Controls.Add(Me.TextBox24)
        Me.GroupBox4.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 135)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox4.Name = StringResources.StringResources.GetString(15682)
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(673, 70)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = StringResources.StringResources.GetString(508252)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = SystemColourLookup.Lookup(SystemColourLookup.ControlTextColor)
        Me.Label9.Location = New System.Drawing.Point(26, 46)
        Me.Label9.Name = CStr(GetResourceString(3236))
        Me.Label9.Size = New System.Drawing.Size(317, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = StringResources.StringResources.GetString(508288)
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(412, 46)
        Me.LinkLabel2.Name = StringResources.StringResources.GetString(1136)
        Me.LinkLabel2.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel2.TabIndex = 5
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = StringResources.StringResources.GetString(508678)
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox24.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.TextBox24.Location = New System.Drawing.Point(28, 18)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox24.Multiline = True
        Me.TextBox24.Name = CStr(GetResourceString(509458))
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(494, 17)
        Me.TextBox24.TabIndex = 4
        Me.TextBox24.Text = StringResources.StringResources.GetString(509480)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ComboBox1)
        Me.GroupBox6.Controls.Add(Me.TextBox26)
        Me.GroupBox6.Controls.Add(Me.TextBox27)
        Me.GroupBox6.Controls.Add(Me.Ydriver)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Controls.Add(Me.KeyTextBox)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 25)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox6.Name = CStr(GetResourceString(11418))
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox6.Size = New System.Drawing.Size(671, 100)
        Me.GroupBox6.TabIndex = 16
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = StringResources.StringResources.GetString(507796)
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {GetResourceString(509558), GetResourceString(509570), GetResourceString(509582)})
        Me.ComboBox1.Location = New System.Drawing.Point(4, 16)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ComboBox1.Name = CStr(GetResourceString(10722))
        Me.ComboBox1.Size = New System.Drawing.Size(76, 20)
        Me.ComboBox1.TabIndex = 11
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox26.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox26.Location = New System.Drawing.Point(3, 77)
        Me.TextBox26.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox26.Multiline = True
        Me.TextBox26.Name = StringResources.StringResources.GetString(509594)
        Me.TextBox26.ReadOnly = True
        Me.TextBox26.Size = New System.Drawing.Size(660, 17)
        Me.TextBox26.TabIndex = 9
        Me.TextBox26.Text = StringResources.StringResources.GetString(509616)
        '
        'TextBox27
        '
        Me.TextBox27.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox27.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox27.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.TextBox27.Location = New System.Drawing.Point(-1, 43)
        Me.TextBox27.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox27.Multiline = True
        Me.TextBox27.Name = StringResources.StringResources.GetString(509746)
        Me.TextBox27.ReadOnly = True
        Me.TextBox27.Size = New System.Drawing.Size(655, 30)
        Me.TextBox27.TabIndex = 10
        Me.TextBox27.Text = StringResources.StringResources.GetString(509768)
        '
        'Ydriver
        '
        Me.Ydriver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ydriver.FormattingEnabled = True
        Me.Ydriver.Location = New System.Drawing.Point(343, 16)
        Me.Ydriver.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Ydriver.Name = StringResources.StringResources.GetString(509920)
        Me.Ydriver.Size = New System.Drawing.Size(47, 20)
        Me.Ydriver.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(257, 19)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = CStr(GetResourceString(2106))
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = StringResources.StringResources.GetString(509938)
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(111, 14)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button3.Name = StringResources.StringResources.GetString(1778)
        Me.Button3.Size = New System.Drawing.Size(133, 22)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = StringResources.StringResources.GetString(509956)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'KeyTextBox
        '
        Me.KeyTextBox.BackColor = ColourTable.Lookup(ColourTable.ControlColor)
        Me.KeyTextBox.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.KeyTextBox.Location = New System.Drawing.Point(492, 13)
        Me.KeyTextBox.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.KeyTextBox.Name = StringResources.StringResources.GetString(509980)
        Me.KeyTextBox.ReadOnly = True
        Me.KeyTextBox.Size = New System.Drawing.Size(171, 21)
        Me.KeyTextBox.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = ColourTable.Lookup(ColourTable.WindowTextColor)
        Me.Label5.Location = New System.Drawing.Point(410, 19)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = CStr(GetResourceString(1990))
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = StringResources.StringResources.GetString(509992)
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox30.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox30.ForeColor = ColourTable.Lookup(ColourTable.WindowTextColor)
        Me.TextBox30.Location = New System.Drawing.Point(8, 7)
        Me.TextBox30.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox30.Multiline = True
        Me.TextBox30.Name = CStr(GetResourceString(510010))
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(663, 18)
        Me.TextBox30.TabIndex = 15
        Me.TextBox30.Text = CStr(GetResourceString(510032))
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox19.Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox19.ForeColor = SystemColourLookup.Lookup(SystemColourLookup.WindowTextColor)
        Me.TextBox19.Location = New System.Drawing.Point(9, 472)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox19.Multiline = True
        Me.TextBox19.Name = StringResources.StringResources.GetString(510148)
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(663, 18)
        Me.TextBox19.TabIndex = 12
        Me.TextBox19.Text = StringResources.StringResources.GetString(510170)
        '
        'TextBox31
        '
        Me.TextBox31.BackColor = ColourTable.Lookup(ColourTable.Entry1)
        Me.TextBox31.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox31.ForeColor = ColourTable.Lookup(ColourTable.Entry2)
        Me.TextBox31.Location = New System.Drawing.Point(9, 496)
        Me.TextBox31.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBox31.Multiline = True
        Me.TextBox31.Name = StringResources.StringResources.GetString(510260)
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(454, 18)
        Me.TextBox31.TabIndex = 13
        Me.TextBox31.Text = CStr(GetResourceString(510282))
        '
        'Button5
        '
        Me.Button5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button5.Location = New System.Drawing.Point(487, 494)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button5.Name = StringResources.StringResources.GetString(15634)
        Me.Button5.Size = New System.Drawing.Size(82, 27)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = StringResources.StringResources.GetString(5988)
        Me.Button5.UseVisualStyleBackColor = True
        '
        'RegistrationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(692, 527)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TextBox31)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        CursorSetter.Bind(Me, CursorLookup.Lookup(CursorLookup.HandCursor), CursorSetter.Cursor)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResources.StringResources.GetString(510360)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = CStr(GetResourceString(510368))
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.与电脑绑定注册方式.ResumeLayout(False)
        Me.与电脑绑定注册方式.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.与U盘绑定注册方式.ResumeLayout(False)
        Me.与U盘绑定注册方式.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
