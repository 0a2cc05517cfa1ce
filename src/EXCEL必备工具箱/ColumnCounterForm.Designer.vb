Namespace EXCEL必备工具箱
Partial Class ColumnCounterForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.筛选 = New System.Windows.Forms.Button()
        Me.排序 = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tPZ = New System.Windows.Forms.TextBox()
        Me.buttonPZ = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpTJ1 = New System.Windows.Forms.GroupBox()
        Me.comTJ1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tNR1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cCOL1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nKSH = New System.Windows.Forms.NumericUpDown()
        Me.cHLDXX = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.删除 = New System.Windows.Forms.Button()
        Me.cUseTJ2 = New System.Windows.Forms.CheckBox()
        Me.grpTJ2 = New System.Windows.Forms.GroupBox()
        Me.comTJ2 = New System.Windows.Forms.ComboBox()
        Me.tNR2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cCOL2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.comAndOR2 = New System.Windows.Forms.ComboBox()
        Me.cUseTJ3 = New System.Windows.Forms.CheckBox()
        Me.grpTJ3 = New System.Windows.Forms.GroupBox()
        Me.comTJ3 = New System.Windows.Forms.ComboBox()
        Me.tNR3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cCOL3 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.comAndOR3 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkSCXB = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.grpTJ1.SuspendLayout()
        CType(Me.nKSH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTJ2.SuspendLayout()
        Me.grpTJ3.SuspendLayout()
        Me.SuspendLayout()
        '
        '筛选
        '
        Me.筛选.Location = New System.Drawing.Point(22, 796)
        Me.筛选.Margin = New System.Windows.Forms.Padding(6)
        Me.筛选.Name = "筛选"
        Me.筛选.Size = New System.Drawing.Size(176, 64)
        Me.筛选.TabIndex = 0
        Me.筛选.Text = "标记和挑选"
        Me.筛选.UseVisualStyleBackColor = True
        '
        '排序
        '
        Me.排序.Location = New System.Drawing.Point(482, 796)
        Me.排序.Margin = New System.Windows.Forms.Padding(6)
        Me.排序.Name = "排序"
        Me.排序.Size = New System.Drawing.Size(176, 64)
        Me.排序.TabIndex = 1
        Me.排序.Text = "排序"
        Me.排序.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Location = New System.Drawing.Point(858, 796)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(6)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(176, 64)
        Me.ButtonHelp.TabIndex = 2
        Me.ButtonHelp.Text = "帮助"
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(1046, 796)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(6)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(176, 64)
        Me.ButtonExit.TabIndex = 3
        Me.ButtonExit.Text = "退出"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = ResourceLookup.Bind(ResourceLookup.GrayTextColor)
        Me.Label1.Location = New System.Drawing.Point(2, 614)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(658, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = CStr(GetResourceString(121930))
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tPZ)
        Me.GroupBox1.Controls.Add(Me.buttonPZ)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Size = New System.Drawing.Size(1212, 190)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "匹配判断与逻辑"
        '
        'tPZ
        '
        Me.tPZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tPZ.Location = New System.Drawing.Point(538, 42)
        Me.tPZ.Margin = New System.Windows.Forms.Padding(4)
        Me.tPZ.Name = "tPZ"
        Me.tPZ.ReadOnly = True
        Me.tPZ.Size = New System.Drawing.Size(226, 35)
        Me.tPZ.TabIndex = 8
        Me.tPZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'buttonPZ
        '
        Me.buttonPZ.Location = New System.Drawing.Point(770, 42)
        Me.buttonPZ.Margin = New System.Windows.Forms.Padding(4)
        Me.buttonPZ.Name = "buttonPZ"
        Me.buttonPZ.Size = New System.Drawing.Size(40, 44)
        Me.buttonPZ.TabIndex = 9
        Me.buttonPZ.Text = "自检"
        Me.buttonPZ.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 48)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(514, 24)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = ResourceStrings.StringTable.GetString(122056)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 146)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(946, 24)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = ResourceStrings.StringTable.GetString(122104)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 106)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(946, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = CStr(GetResourceString(122202))
        '
        'grpTJ1
        '
        Me.grpTJ1.Controls.Add(Me.comTJ1)
        Me.grpTJ1.Controls.Add(Me.Label10)
        Me.grpTJ1.Controls.Add(Me.tNR1)
        Me.grpTJ1.Controls.Add(Me.Label6)
        Me.grpTJ1.Controls.Add(Me.cCOL1)
        Me.grpTJ1.Controls.Add(Me.Label2)
        Me.grpTJ1.Location = New System.Drawing.Point(12, 208)
        Me.grpTJ1.Margin = New System.Windows.Forms.Padding(6)
        Me.grpTJ1.Name = "grpTJ1"
        Me.grpTJ1.Padding = New System.Windows.Forms.Padding(6)
        Me.grpTJ1.Size = New System.Drawing.Size(1212, 98)
        Me.grpTJ1.TabIndex = 9
        Me.grpTJ1.TabStop = False
        Me.grpTJ1.Text = "条件1"
        '
        'comTJ1
        '
        Me.comTJ1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comTJ1.FormattingEnabled = True
        Me.comTJ1.Items.AddRange(New Object() {GetResourceString(122316), GetResourceString(122324), ResourceStrings.StringTable.GetString(122332), ResourceStrings.StringTable.GetString(122342), GetResourceString(122352), ResourceStrings.StringTable.GetString(122360), GetResourceString(122372), ResourceStrings.StringTable.GetString(122380), GetResourceString(122392), GetResourceString(122402)})
        Me.comTJ1.Location = New System.Drawing.Point(450, 36)
        Me.comTJ1.Margin = New System.Windows.Forms.Padding(6)
        Me.comTJ1.Name = "comTJ1"
        Me.comTJ1.Size = New System.Drawing.Size(166, 32)
        Me.comTJ1.TabIndex = 38
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(344, 44)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 24)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = ResourceStrings.StringTable.GetString(122428)
        '
        'tNR1
        '
        Me.tNR1.BackColor = SystemColourLookup.Bind(SystemColourLookup.WindowColor)
        Me.tNR1.Location = New System.Drawing.Point(738, 34)
        Me.tNR1.Margin = New System.Windows.Forms.Padding(6)
        Me.tNR1.Name = "tNR1"
        Me.tNR1.Size = New System.Drawing.Size(458, 35)
        Me.tNR1.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(624, 44)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 24)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = ResourceStrings.StringTable.GetString(122452)
        '
        'cCOL1
        '
        Me.cCOL1.Cursor = CursorLookup.Bind(CursorLookup.HandCursor)
        Me.cCOL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cCOL1.FormattingEnabled = True
        Me.cCOL1.Location = New System.Drawing.Point(214, 34)
        Me.cCOL1.Margin = New System.Windows.Forms.Padding(6)
        Me.cCOL1.MaxDropDownItems = 12
        Me.cCOL1.Name = "cCOL1"
        Me.cCOL1.Size = New System.Drawing.Size(114, 32)
        Me.cCOL1.TabIndex = 28
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(202, 24)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = ResourceStrings.StringTable.GetString(122480)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 560)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(358, 24)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = ResourceStrings.StringTable.GetString(122500)
        '
        'nKSH
        '
        Me.nKSH.Location = New System.Drawing.Point(390, 552)
        Me.nKSH.Margin = New System.Windows.Forms.Padding(6)
        Me.nKSH.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nKSH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nKSH.Name = "nKSH"
        Me.nKSH.Size = New System.Drawing.Size(92, 35)
        Me.nKSH.TabIndex = 11
        Me.nKSH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nKSH.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'cHLDXX
        '
        Me.cHLDXX.AutoSize = True
        Me.cHLDXX.Checked = True
        Me.cHLDXX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cHLDXX.Location = New System.Drawing.Point(550, 558)
        Me.cHLDXX.Margin = New System.Windows.Forms.Padding(6)
        Me.cHLDXX.Name = "cHLDXX"
        Me.cHLDXX.Size = New System.Drawing.Size(258, 28)
        Me.cHLDXX.TabIndex = 12
        Me.cHLDXX.Text = "启用条件1"
        Me.cHLDXX.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(78, 704)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(850, 24)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = ResourceStrings.StringTable.GetString(122586)
        '
        '删除
        '
        Me.删除.Location = New System.Drawing.Point(670, 796)
        Me.删除.Margin = New System.Windows.Forms.Padding(6)
        Me.删除.Name = "删除"
        Me.删除.Size = New System.Drawing.Size(176, 64)
        Me.删除.TabIndex = 14
        Me.删除.Text = "删除匹配"
        Me.删除.UseVisualStyleBackColor = True
        '
        'cUseTJ2
        '
        Me.cUseTJ2.AutoSize = True
        Me.cUseTJ2.Location = New System.Drawing.Point(24, 320)
        Me.cUseTJ2.Margin = New System.Windows.Forms.Padding(6)
        Me.cUseTJ2.Name = "cUseTJ2"
        Me.cUseTJ2.Size = New System.Drawing.Size(246, 28)
        Me.cUseTJ2.TabIndex = 15
        Me.cUseTJ2.Text = "启用条件2"
        Me.cUseTJ2.UseVisualStyleBackColor = True
        '
        'grpTJ2
        '
        Me.grpTJ2.Controls.Add(Me.comTJ2)
        Me.grpTJ2.Controls.Add(Me.tNR2)
        Me.grpTJ2.Controls.Add(Me.Label12)
        Me.grpTJ2.Controls.Add(Me.Label11)
        Me.grpTJ2.Controls.Add(Me.cCOL2)
        Me.grpTJ2.Controls.Add(Me.Label9)
        Me.grpTJ2.Controls.Add(Me.comAndOR2)
        Me.grpTJ2.Enabled = False
        Me.grpTJ2.Location = New System.Drawing.Point(12, 322)
        Me.grpTJ2.Margin = New System.Windows.Forms.Padding(6)
        Me.grpTJ2.Name = "grpTJ2"
        Me.grpTJ2.Padding = New System.Windows.Forms.Padding(6)
        Me.grpTJ2.Size = New System.Drawing.Size(1212, 104)
        Me.grpTJ2.TabIndex = 16
        Me.grpTJ2.TabStop = False
        '
        'comTJ2
        '
        Me.comTJ2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comTJ2.FormattingEnabled = True
        Me.comTJ2.Items.AddRange(New Object() {ResourceStrings.StringTable.GetString(122316), GetResourceString(122324), GetResourceString(122332), ResourceStrings.StringTable.GetString(122342), GetResourceString(122352), ResourceStrings.StringTable.GetString(122360), ResourceStrings.StringTable.GetString(122372), GetResourceString(122380), GetResourceString(122392), ResourceStrings.StringTable.GetString(122402)})
        Me.comTJ2.Location = New System.Drawing.Point(450, 44)
        Me.comTJ2.Margin = New System.Windows.Forms.Padding(6)
        Me.comTJ2.Name = "comTJ2"
        Me.comTJ2.Size = New System.Drawing.Size(166, 32)
        Me.comTJ2.TabIndex = 45
        '
        'tNR2
        '
        Me.tNR2.BackColor = SystemColourLookup.Bind(SystemColourLookup.WindowColor)
        Me.tNR2.Location = New System.Drawing.Point(738, 40)
        Me.tNR2.Margin = New System.Windows.Forms.Padding(6)
        Me.tNR2.Name = "tNR2"
        Me.tNR2.Size = New System.Drawing.Size(458, 35)
        Me.tNR2.TabIndex = 44
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(624, 50)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 24)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = ResourceStrings.StringTable.GetString(122452)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(298, 50)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(154, 24)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = ResourceStrings.StringTable.GetString(122764)
        '
        'cCOL2
        '
        Me.cCOL2.Cursor = CursorLookup.Bind(CursorLookup.HandCursor)
        Me.cCOL2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cCOL2.FormattingEnabled = True
        Me.cCOL2.Location = New System.Drawing.Point(186, 44)
        Me.cCOL2.Margin = New System.Windows.Forms.Padding(6)
        Me.cCOL2.MaxDropDownItems = 12
        Me.cCOL2.Name = "cCOL2"
        Me.cCOL2.Size = New System.Drawing.Size(96, 32)
        Me.cCOL2.TabIndex = 41
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(140, 50)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 24)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = CStr(GetResourceString(13256))
        '
        'comAndOR2
        '
        Me.comAndOR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comAndOR2.FormattingEnabled = True
        Me.comAndOR2.Items.AddRange(New Object() {ResourceStrings.StringTable.GetString(122794), GetResourceString(122802)})
        Me.comAndOR2.Location = New System.Drawing.Point(14, 44)
        Me.comAndOR2.Margin = New System.Windows.Forms.Padding(6)
        Me.comAndOR2.Name = "comAndOR2"
        Me.comAndOR2.Size = New System.Drawing.Size(96, 32)
        Me.comAndOR2.TabIndex = 39
        '
        'cUseTJ3
        '
        Me.cUseTJ3.AutoSize = True
        Me.cUseTJ3.Location = New System.Drawing.Point(22, 430)
        Me.cUseTJ3.Margin = New System.Windows.Forms.Padding(6)
        Me.cUseTJ3.Name = "cUseTJ3"
        Me.cUseTJ3.Size = New System.Drawing.Size(246, 28)
        Me.cUseTJ3.TabIndex = 17
        Me.cUseTJ3.Text = "启用条件3"
        Me.cUseTJ3.UseVisualStyleBackColor = True
        '
        'grpTJ3
        '
        Me.grpTJ3.Controls.Add(Me.comTJ3)
        Me.grpTJ3.Controls.Add(Me.tNR3)
        Me.grpTJ3.Controls.Add(Me.Label13)
        Me.grpTJ3.Controls.Add(Me.Label14)
        Me.grpTJ3.Controls.Add(Me.cCOL3)
        Me.grpTJ3.Controls.Add(Me.Label15)
        Me.grpTJ3.Controls.Add(Me.comAndOR3)
        Me.grpTJ3.Enabled = False
        Me.grpTJ3.Location = New System.Drawing.Point(10, 432)
        Me.grpTJ3.Margin = New System.Windows.Forms.Padding(6)
        Me.grpTJ3.Name = "grpTJ3"
        Me.grpTJ3.Padding = New System.Windows.Forms.Padding(6)
        Me.grpTJ3.Size = New System.Drawing.Size(1212, 104)
        Me.grpTJ3.TabIndex = 18
        Me.grpTJ3.TabStop = False
        '
        'comTJ3
        '
        Me.comTJ3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comTJ3.FormattingEnabled = True
        Me.comTJ3.Items.AddRange(New Object() {GetResourceString(122316), ResourceStrings.StringTable.GetString(122324), GetResourceString(122332), ResourceStrings.StringTable.GetString(122342), ResourceStrings.StringTable.GetString(122352), GetResourceString(122360), GetResourceString(122372), GetResourceString(122380), GetResourceString(122392), ResourceStrings.StringTable.GetString(122402)})
        Me.comTJ3.Location = New System.Drawing.Point(452, 40)
        Me.comTJ3.Margin = New System.Windows.Forms.Padding(6)
        Me.comTJ3.Name = "comTJ3"
        Me.comTJ3.Size = New System.Drawing.Size(166, 32)
        Me.comTJ3.TabIndex = 46
        '
        'tNR3
        '
        Me.tNR3.BackColor = SystemColourLookup.Bind(SystemColourLookup.WindowColor)
        Me.tNR3.Location = New System.Drawing.Point(738, 40)
        Me.tNR3.Margin = New System.Windows.Forms.Padding(6)
        Me.tNR3.Name = "tNR3"
        Me.tNR3.Size = New System.Drawing.Size(458, 35)
        Me.tNR3.TabIndex = 44
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(624, 50)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 24)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = CStr(GetResourceString(122452))
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(298, 50)
        Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(154, 24)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = CStr(GetResourceString(122764))
        '
        'cCOL3
        '
        Me.cCOL3.Cursor = CursorLookup.Bind(CursorLookup.HandCursor)
        Me.cCOL3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cCOL3.FormattingEnabled = True
        Me.cCOL3.Location = New System.Drawing.Point(186, 44)
        Me.cCOL3.Margin = New System.Windows.Forms.Padding(6)
        Me.cCOL3.MaxDropDownItems = 12
        Me.cCOL3.Name = "cCOL3"
        Me.cCOL3.Size = New System.Drawing.Size(96, 32)
        Me.cCOL3.TabIndex = 41
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(140, 50)
        Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 24)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = CStr(GetResourceString(13256))
        '
        'comAndOR3
        '
        Me.comAndOR3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comAndOR3.FormattingEnabled = True
        Me.comAndOR3.Items.AddRange(New Object() {ResourceStrings.StringTable.GetString(122794), ResourceStrings.StringTable.GetString(122802)})
        Me.comAndOR3.Location = New System.Drawing.Point(14, 44)
        Me.comAndOR3.Margin = New System.Windows.Forms.Padding(6)
        Me.comAndOR3.Name = "comAndOR3"
        Me.comAndOR3.Size = New System.Drawing.Size(96, 32)
        Me.comAndOR3.TabIndex = 39
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(78, 748)
        Me.Label16.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(1066, 24)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = CStr(GetResourceString(122952))
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.ForeColor = ResourceLookup.Bind(ResourceLookup.GrayTextColor)
        Me.Label17.Location = New System.Drawing.Point(78, 659)
        Me.Label17.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(1111, 24)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = ResourceStrings.StringTable.GetString(123044)
        '
        'chkSCXB
        '
        Me.chkSCXB.AutoSize = True
        Me.chkSCXB.Location = New System.Drawing.Point(207, 815)
        Me.chkSCXB.Name = "chkSCXB"
        Me.chkSCXB.Size = New System.Drawing.Size(234, 28)
        Me.chkSCXB.TabIndex = 21
        Me.chkSCXB.Text = "是否上移"
        Me.chkSCXB.UseVisualStyleBackColor = True
        '
        'ColumnCounterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1234, 876)
        Me.Controls.Add(Me.chkSCXB)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cUseTJ3)
        Me.Controls.Add(Me.grpTJ3)
        Me.Controls.Add(Me.cUseTJ2)
        Me.Controls.Add(Me.grpTJ2)
        Me.Controls.Add(Me.删除)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cHLDXX)
        Me.Controls.Add(Me.nKSH)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.grpTJ1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.排序)
        Me.Controls.Add(Me.筛选)
        Me.Cursor = CursorLookup.Bind(CursorLookup.HandCursor)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColumnCounterForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = CStr(GetResourceString(123190))
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpTJ1.ResumeLayout(False)
        Me.grpTJ1.PerformLayout()
        CType(Me.nKSH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTJ2.ResumeLayout(False)
        Me.grpTJ2.PerformLayout()
        Me.grpTJ3.ResumeLayout(False)
        Me.grpTJ3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 筛选 As Button
    Friend WithEvents 排序 As Button
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents ButtonExit As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tPZ As TextBox
    Friend WithEvents buttonPZ As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents grpTJ1 As GroupBox
    Friend WithEvents comTJ1 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents tNR1 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cCOL1 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents nKSH As NumericUpDown
    Friend WithEvents cHLDXX As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents 删除 As Button
    Friend WithEvents cUseTJ2 As CheckBox
    Friend WithEvents grpTJ2 As GroupBox
    Friend WithEvents comTJ2 As ComboBox
    Friend WithEvents tNR2 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents cCOL2 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents comAndOR2 As ComboBox
    Friend WithEvents cUseTJ3 As CheckBox
    Friend WithEvents grpTJ3 As GroupBox
    Friend WithEvents comTJ3 As ComboBox
    Friend WithEvents tNR3 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents cCOL3 As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents comAndOR3 As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents chkSCXB As CheckBox
End Class
End Namespace
