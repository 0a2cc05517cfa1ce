Namespace EXCEL必备工具箱
Partial Public Class CellLocatorForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ModeCombo = New System.Windows.Forms.ComboBox()
        Me.ExtendCheck = New System.Windows.Forms.CheckBox()
        Me.TJ_GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UnitCheck = New System.Windows.Forms.CheckBox()
        Me.SecondModeRadio = New System.Windows.Forms.RadioButton()
        Me.FirstModeRadio = New System.Windows.Forms.RadioButton()
        Me.QyCombo = New System.Windows.Forms.ComboBox()
        Me.StatisticsCombo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ColorCheck = New System.Windows.Forms.CheckBox()
        Me.YsBjsRadio = New System.Windows.Forms.RadioButton()
        Me.YsQjsRadio = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ColorHelpButton = New System.Windows.Forms.Button()
        Me.YScom = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ZZ_TestTool = New System.Windows.Forms.LinkLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LimitUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.StartUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ReverseCheck = New System.Windows.Forms.CheckBox()
        Me.StepLink = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.OffsetTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chk_PLnotClosing = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TJ_GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.LimitUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.Button2.Location = New System.Drawing.Point(668, 24)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(52, 46)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "操作列表"
        Me.ToolTip1.SetToolTip(Me.Button2, GetText(365286))
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Button3.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Button3.Location = New System.Drawing.Point(440, 408)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(170, 66)
        Me.Button3.TabIndex = 14
        Me.Button3.Text = "开始排序"
        Me.ToolTip1.SetToolTip(Me.Button3, StringResources.StringResources.GetString(132482))
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Command3.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.Command3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command3.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Command3.Location = New System.Drawing.Point(668, 408)
        Me.Command3.Margin = New System.Windows.Forms.Padding(4)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(178, 66)
        Me.Command3.TabIndex = 12
        Me.Command3.Text = "帮助"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Command1.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.Command1.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Command1.Location = New System.Drawing.Point(242, 408)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(164, 66)
        Me.Command1.TabIndex = 10
        Me.Command1.Text = "开始处理"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("仿宋", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(72, 25)
        Me.TabControl1.Location = New System.Drawing.Point(4, 4)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(858, 396)
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.TabPage1.Controls.Add(Me.ModeCombo)
        Me.TabPage1.Controls.Add(Me.ExtendCheck)
        Me.TabPage1.Controls.Add(Me.TJ_GroupBox1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.QyCombo)
        Me.TabPage1.Controls.Add(Me.StatisticsCombo)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Command2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Text1)
        Me.TabPage1.Location = New System.Drawing.Point(8, 33)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(842, 355)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "合并文件名"
        '
        'TJ_comBo1
        '
        Me.ModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ModeCombo.FormattingEnabled = True
        Me.ModeCombo.Items.AddRange(New Object() {StringResources.StringResources.GetString(536972), GetText(536982)})
        Me.ModeCombo.Location = New System.Drawing.Point(336, 156)
        Me.ModeCombo.Margin = New System.Windows.Forms.Padding(6)
        Me.ModeCombo.Name = "TJ_comBo1"
        Me.ModeCombo.Size = New System.Drawing.Size(124, 32)
        Me.ModeCombo.TabIndex = 15
        '
        'TJ_IsKZ
        '
        Me.ExtendCheck.AutoSize = True
        Me.ExtendCheck.Location = New System.Drawing.Point(50, 160)
        Me.ExtendCheck.Margin = New System.Windows.Forms.Padding(6)
        Me.ExtendCheck.Name = "TJ_IsKZ"
        Me.ExtendCheck.Size = New System.Drawing.Size(282, 28)
        Me.ExtendCheck.TabIndex = 14
        Me.ExtendCheck.Text = "包含前缀是否包含空格"
        Me.ExtendCheck.UseVisualStyleBackColor = True
        '
        'TJ_GroupBox1
        '
        Me.TJ_GroupBox1.Controls.Add(Me.UnitCheck)
        Me.TJ_GroupBox1.Controls.Add(Me.SecondModeRadio)
        Me.TJ_GroupBox1.Controls.Add(Me.FirstModeRadio)
        Me.TJ_GroupBox1.Enabled = False
        Me.TJ_GroupBox1.Location = New System.Drawing.Point(72, 196)
        Me.TJ_GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.TJ_GroupBox1.Name = "TJ_GroupBox1"
        Me.TJ_GroupBox1.Padding = New System.Windows.Forms.Padding(6)
        Me.TJ_GroupBox1.Size = New System.Drawing.Size(754, 114)
        Me.TJ_GroupBox1.TabIndex = 13
        Me.TJ_GroupBox1.TabStop = False
        '
        'TJ_BLDW
        '
        Me.UnitCheck.AutoSize = True
        Me.UnitCheck.Checked = True
        Me.UnitCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UnitCheck.Enabled = False
        Me.UnitCheck.Location = New System.Drawing.Point(340, 74)
        Me.UnitCheck.Margin = New System.Windows.Forms.Padding(6)
        Me.UnitCheck.Name = "TJ_BLDW"
        Me.UnitCheck.Size = New System.Drawing.Size(378, 28)
        Me.UnitCheck.TabIndex = 2
        Me.UnitCheck.Text = "包含内容前缀(用于处理单位名称时设置)"
        Me.UnitCheck.UseVisualStyleBackColor = True
        '
        'TJ_XZ2
        '
        Me.SecondModeRadio.AutoSize = True
        Me.SecondModeRadio.Location = New System.Drawing.Point(18, 72)
        Me.SecondModeRadio.Margin = New System.Windows.Forms.Padding(6)
        Me.SecondModeRadio.Name = "TJ_XZ2"
        Me.SecondModeRadio.Size = New System.Drawing.Size(257, 28)
        Me.SecondModeRadio.TabIndex = 1
        Me.SecondModeRadio.Text = "将所有文件名称替换"
        Me.SecondModeRadio.UseVisualStyleBackColor = True
        '
        'TJ_XZ1
        '
        Me.FirstModeRadio.AutoSize = True
        Me.FirstModeRadio.Checked = True
        Me.FirstModeRadio.Location = New System.Drawing.Point(18, 26)
        Me.FirstModeRadio.Margin = New System.Windows.Forms.Padding(6)
        Me.FirstModeRadio.Name = "TJ_XZ1"
        Me.FirstModeRadio.Size = New System.Drawing.Size(161, 28)
        Me.FirstModeRadio.TabIndex = 0
        Me.FirstModeRadio.TabStop = True
        Me.FirstModeRadio.Text = "将文件夹名称"
        Me.FirstModeRadio.UseVisualStyleBackColor = True
        '
        'QY
        '
        Me.QyCombo.BackColor = ColourTable.InvokeSlot(ColourTable.WindowColor)
        Me.QyCombo.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.QyCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QyCombo.ForeColor = ColourTable.InvokeSlot(ColourTable.WindowTextColor)
        Me.QyCombo.Items.AddRange(New Object() {StringResources.StringResources.GetString(16058), GetText(537202), StringResources.StringResources.GetString(537214)})
        Me.QyCombo.Location = New System.Drawing.Point(204, 94)
        Me.QyCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.QyCombo.Name = "QY"
        Me.QyCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.QyCombo.Size = New System.Drawing.Size(348, 32)
        Me.QyCombo.TabIndex = 5
        '
        'TJ
        '
        Me.StatisticsCombo.BackColor = ColourTable.InvokeSlot(ColourTable.WindowColor)
        Me.StatisticsCombo.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.StatisticsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatisticsCombo.ForeColor = ColourTable.InvokeSlot(ColourTable.WindowTextColor)
        Me.StatisticsCombo.Items.AddRange(New Object() {StringResources.StringResources.GetString(26838), StringResources.StringResources.GetString(26832), StringResources.StringResources.GetString(43628), StringResources.StringResources.GetString(376960), GetText(376968), StringResources.StringResources.GetString(537236), StringResources.StringResources.GetString(122316)})
        Me.StatisticsCombo.Location = New System.Drawing.Point(176, 24)
        Me.StatisticsCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.StatisticsCombo.Name = "TJ"
        Me.StatisticsCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatisticsCombo.Size = New System.Drawing.Size(144, 32)
        Me.StatisticsCombo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Label2.Cursor = CursorLookup.InvokeSlot(CursorLookup.DefaultCursor)
        Me.Label2.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Label2.Location = New System.Drawing.Point(46, 100)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = GetText(362624)
        '
        'Command2
        '
        Me.Command2.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Command2.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.Command2.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Command2.Location = New System.Drawing.Point(564, 86)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(154, 56)
        Me.Command2.TabIndex = 11
        Me.Command2.Text = "帮助"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Label1.Cursor = CursorLookup.InvokeSlot(CursorLookup.DefaultCursor)
        Me.Label1.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Label1.Location = New System.Drawing.Point(46, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "【说明:将文件所有行，使用指定表达式拆分后，从后向前，组合处理】"
        '
        'Text1
        '
        Me.Text1.ReadOnly = True
        Me.Text1.BackColor = ColourTable.InvokeSlot(ColourTable.WindowColor)
        Me.Text1.Cursor = CursorLookup.InvokeSlot(CursorLookup.IBeamCursor)
        Me.Text1.ForeColor = ColourTable.InvokeSlot(ColourTable.WindowTextColor)
        Me.Text1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text1.Location = New System.Drawing.Point(340, 24)
        Me.Text1.Margin = New System.Windows.Forms.Padding(4)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(312, 35)
        Me.Text1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.ColorCheck)
        Me.TabPage2.Controls.Add(Me.YsBjsRadio)
        Me.TabPage2.Controls.Add(Me.YsQjsRadio)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.ColorHelpButton)
        Me.TabPage2.Controls.Add(Me.YScom)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(8, 33)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(842, 355)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "文字替换"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("仿宋", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Label9.Location = New System.Drawing.Point(22, 274)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(586, 24)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "【文件太多时，不适用 扩展名/修改|创建日期】[当数值类型为每日值时]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("仿宋", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Label8.Location = New System.Drawing.Point(18, 218)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(658, 24)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "文件|文件夹名"
        '
        'YScTJGS
        '
        Me.ColorCheck.AutoSize = True
        Me.ColorCheck.Location = New System.Drawing.Point(34, 88)
        Me.ColorCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.ColorCheck.Name = "YScTJGS"
        Me.ColorCheck.Size = New System.Drawing.Size(402, 28)
        Me.ColorCheck.TabIndex = 16
        Me.ColorCheck.Text = "查找文件夹名称是否具有隐藏字符，例如:???½≥½???  不是?时，提示是否替换为?"
        Me.ColorCheck.UseVisualStyleBackColor = True
        '
        'YSbjs
        '
        Me.YsBjsRadio.AutoSize = True
        Me.YsBjsRadio.Checked = True
        Me.YsBjsRadio.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.YsBjsRadio.Location = New System.Drawing.Point(458, 28)
        Me.YsBjsRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.YsBjsRadio.Name = "YSbjs"
        Me.YsBjsRadio.Size = New System.Drawing.Size(113, 28)
        Me.YsBjsRadio.TabIndex = 15
        Me.YsBjsRadio.TabStop = True
        Me.YsBjsRadio.Text = "计数"
        Me.YsBjsRadio.UseVisualStyleBackColor = True
        '
        'YSqjs
        '
        Me.YsQjsRadio.AutoSize = True
        Me.YsQjsRadio.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.YsQjsRadio.Location = New System.Drawing.Point(164, 28)
        Me.YsQjsRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.YsQjsRadio.Name = "YSqjs"
        Me.YsQjsRadio.Size = New System.Drawing.Size(257, 28)
        Me.YsQjsRadio.TabIndex = 14
        Me.YsQjsRadio.Text = GetText(537462)
        Me.YsQjsRadio.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Label4.Cursor = CursorLookup.InvokeSlot(CursorLookup.DefaultCursor)
        Me.Label4.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Label4.Location = New System.Drawing.Point(28, 32)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(130, 24)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "忽略重复内容起始字符(值越大精度越高)"
        '
        'YS_SM
        '
        Me.ColorHelpButton.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.ColorHelpButton.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.ColorHelpButton.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.ColorHelpButton.Location = New System.Drawing.Point(414, 138)
        Me.ColorHelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ColorHelpButton.Name = "YS_SM"
        Me.ColorHelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColorHelpButton.Size = New System.Drawing.Size(144, 54)
        Me.ColorHelpButton.TabIndex = 12
        Me.ColorHelpButton.Text = StringResources.StringResources.GetString(243912)
        Me.ColorHelpButton.UseVisualStyleBackColor = False
        '
        'YScom
        '
        Me.YScom.BackColor = ColourTable.InvokeSlot(ColourTable.WindowColor)
        Me.YScom.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.YScom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.YScom.ForeColor = ColourTable.InvokeSlot(ColourTable.WindowTextColor)
        Me.YScom.Items.AddRange(New Object() {StringResources.StringResources.GetString(16058), GetText(537202), StringResources.StringResources.GetString(537214)})
        Me.YScom.Location = New System.Drawing.Point(166, 148)
        Me.YScom.Margin = New System.Windows.Forms.Padding(4)
        Me.YScom.Name = "YScom"
        Me.YScom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YScom.Size = New System.Drawing.Size(212, 32)
        Me.YScom.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Label3.Cursor = CursorLookup.InvokeSlot(CursorLookup.DefaultCursor)
        Me.Label3.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Label3.Location = New System.Drawing.Point(28, 158)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = StringResources.StringResources.GetString(362624)
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.TabPage3.Controls.Add(Me.ZZ_TestTool)
        Me.TabPage3.Controls.Add(Me.TextBox1)
        Me.TabPage3.Controls.Add(Me.ComboBox2)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(8, 33)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(842, 355)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "文件排序"
        '
        'ZZ_TestTool
        '
        Me.ZZ_TestTool.AutoSize = True
        Me.ZZ_TestTool.Location = New System.Drawing.Point(462, 252)
        Me.ZZ_TestTool.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ZZ_TestTool.Name = "ZZ_TestTool"
        Me.ZZ_TestTool.Size = New System.Drawing.Size(346, 24)
        Me.ZZ_TestTool.TabIndex = 69
        Me.ZZ_TestTool.TabStop = True
        Me.ZZ_TestTool.Text = "用于测试正则表达式，当然，并没有完全符合所有要求"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = ColourTable.InvokeSlot(ColourTable.WindowColor)
        Me.TextBox1.Location = New System.Drawing.Point(28, 72)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(776, 136)
        Me.TextBox1.TabIndex = 8
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = ColourTable.InvokeSlot(ColourTable.WindowColor)
        Me.ComboBox2.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.ForeColor = ColourTable.InvokeSlot(ColourTable.WindowTextColor)
        Me.ComboBox2.Items.AddRange(New Object() {StringResources.StringResources.GetString(16058), StringResources.StringResources.GetString(537202), StringResources.StringResources.GetString(537214)})
        Me.ComboBox2.Location = New System.Drawing.Point(162, 246)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(262, 32)
        Me.ComboBox2.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.Label6.Cursor = CursorLookup.InvokeSlot(CursorLookup.DefaultCursor)
        Me.Label6.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Label6.Location = New System.Drawing.Point(24, 254)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(130, 24)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = StringResources.StringResources.GetString(362624)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("仿宋", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 20)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "统计之后插入列"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.TabPage4.Controls.Add(Me.LinkLabel1)
        Me.TabPage4.Controls.Add(Me.CheckBox1)
        Me.TabPage4.Controls.Add(Me.RadioButton5)
        Me.TabPage4.Controls.Add(Me.Combo1)
        Me.TabPage4.Controls.Add(Me.RadioButton4)
        Me.TabPage4.Controls.Add(Me.TextBox2)
        Me.TabPage4.Controls.Add(Me.RadioButton3)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Location = New System.Drawing.Point(8, 33)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(842, 355)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "替换单元格文字"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.LinkLabel1.Location = New System.Drawing.Point(666, 62)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel1.TabIndex = 25
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "替换示例"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(540, 148)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(138, 28)
        Me.CheckBox1.TabIndex = 24
        Me.CheckBox1.Text = "是单纯文本"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(34, 148)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(377, 28)
        Me.RadioButton5.TabIndex = 23
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "文件一级目录"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Combo1
        '
        Me.Combo1.BackColor = ColourTable.InvokeSlot(ColourTable.WindowColor)
        Me.Combo1.Cursor = CursorLookup.InvokeSlot(CursorLookup.DefaultCursor)
        Me.Combo1.ForeColor = ColourTable.InvokeSlot(ColourTable.WindowTextColor)
        Me.Combo1.Location = New System.Drawing.Point(540, 52)
        Me.Combo1.Margin = New System.Windows.Forms.Padding(4)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(100, 32)
        Me.Combo1.TabIndex = 22
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(342, 56)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(161, 28)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "TXT和(CSV)数据"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(192, 50)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(118, 35)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = GetText(64858)
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(32, 56)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(161, 28)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "TXT和(CSV)数据"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = ColourTable.InvokeSlot(ColourTable.ControlTextColor)
        Me.Label7.Location = New System.Drawing.Point(42, 244)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(574, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "被替换的文字"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = ColourTable.InvokeSlot(ColourTable.ControlColor)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.LimitUpDown)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.StartUpDown)
        Me.TabPage5.Controls.Add(Me.ReverseCheck)
        Me.TabPage5.Controls.Add(Me.StepLink)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.OffsetTextBox)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Location = New System.Drawing.Point(8, 33)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(842, 355)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "通用"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(510, 280)
        Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(286, 24)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "排序"
        '
        'DTJ_N2
        '
        Me.LimitUpDown.Location = New System.Drawing.Point(416, 270)
        Me.LimitUpDown.Margin = New System.Windows.Forms.Padding(6)
        Me.LimitUpDown.Maximum = New Decimal(New Integer() {1050000, 0, 0, 0})
        Me.LimitUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.LimitUpDown.Name = "DTJ_N2"
        Me.LimitUpDown.Size = New System.Drawing.Size(86, 35)
        Me.LimitUpDown.TabIndex = 9
        Me.LimitUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LimitUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(330, 280)
        Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 24)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "排序"
        '
        'DTJ_N1
        '
        Me.StartUpDown.Location = New System.Drawing.Point(232, 270)
        Me.StartUpDown.Margin = New System.Windows.Forms.Padding(6)
        Me.StartUpDown.Maximum = New Decimal(New Integer() {1050000, 0, 0, 0})
        Me.StartUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StartUpDown.Name = "DTJ_N1"
        Me.StartUpDown.Size = New System.Drawing.Size(86, 35)
        Me.StartUpDown.TabIndex = 7
        Me.StartUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StartUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DTJ_YC
        '
        Me.ReverseCheck.AutoSize = True
        Me.ReverseCheck.Location = New System.Drawing.Point(28, 276)
        Me.ReverseCheck.Margin = New System.Windows.Forms.Padding(6)
        Me.ReverseCheck.Name = "DTJ_YC"
        Me.ReverseCheck.Size = New System.Drawing.Size(198, 28)
        Me.ReverseCheck.TabIndex = 6
        Me.ReverseCheck.Text = "按照资源管理器排序(测试应朋友需求，效果接近资源管理器)"
        Me.ReverseCheck.UseVisualStyleBackColor = True
        '
        'DTJ_SL
        '
        Me.StepLink.AutoSize = True
        Me.StepLink.Location = New System.Drawing.Point(542, 182)
        Me.StepLink.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.StepLink.Name = "DTJ_SL"
        Me.StepLink.Size = New System.Drawing.Size(106, 24)
        Me.StepLink.TabIndex = 5
        Me.StepLink.TabStop = True
        Me.StepLink.Text = "每日数值类型"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("仿宋", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(24, 228)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(760, 24)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "【文件太多时，不适用 扩展名/修改|创建日期】"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("仿宋", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(96, 180)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(410, 24)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "默认值"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(24, 134)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(694, 24)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = GetText(537922)
        '
        'DTJ_cxTXT
        '
        Me.OffsetTextBox.BackColor = ColourTable.InvokeSlot(ColourTable.WindowColor)
        Me.OffsetTextBox.Location = New System.Drawing.Point(28, 58)
        Me.OffsetTextBox.Margin = New System.Windows.Forms.Padding(6)
        Me.OffsetTextBox.Multiline = True
        Me.OffsetTextBox.Name = "DTJ_cxTXT"
        Me.OffsetTextBox.Size = New System.Drawing.Size(780, 58)
        Me.OffsetTextBox.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 16)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(514, 24)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = GetText(538010)
        '
        'chk_PLnotClosing
        '
        Me.chk_PLnotClosing.AutoSize = True
        Me.chk_PLnotClosing.Location = New System.Drawing.Point(872, 219)
        Me.chk_PLnotClosing.Margin = New System.Windows.Forms.Padding(6)
        Me.chk_PLnotClosing.Name = "chk_PLnotClosing"
        Me.chk_PLnotClosing.Size = New System.Drawing.Size(474, 28)
        Me.chk_PLnotClosing.TabIndex = 50
        Me.chk_PLnotClosing.Text = "连续处理(不关闭已经打开的文件，文件量大时将占尽内存)"
        Me.chk_PLnotClosing.UseVisualStyleBackColor = True
        Me.chk_PLnotClosing.Visible = False
        '
        'TJDW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command3
        Me.ClientSize = New System.Drawing.Size(868, 488)
        Me.Controls.Add(Me.chk_PLnotClosing)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = CursorLookup.InvokeSlot(CursorLookup.HandCursor)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.Name = "TJDW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "合并文件名"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TJ_GroupBox1.ResumeLayout(False)
        Me.TJ_GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.LimitUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
