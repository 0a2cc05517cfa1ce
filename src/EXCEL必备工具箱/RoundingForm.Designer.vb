Namespace EXCEL必备工具箱
    Partial Class RoundingForm
        Inherits System.Windows.Forms.Form

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.NumericInput1 = New System.Windows.Forms.NumericUpDown()
            Me.OptionRadioOne = New System.Windows.Forms.RadioButton()
            Me.RadioWidth2 = New System.Windows.Forms.RadioButton()
            Me.NumericInput2 = New System.Windows.Forms.NumericUpDown()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.ModeFourRadio = New System.Windows.Forms.RadioButton()
            Me.SizeOption3 = New System.Windows.Forms.RadioButton()
            Me.ModeFiveRadio = New System.Windows.Forms.RadioButton()
            Me.SizeOption2 = New System.Windows.Forms.RadioButton()
            Me.RadioSpace1 = New System.Windows.Forms.RadioButton()
            Me.OptionRadioThree = New System.Windows.Forms.RadioButton()
            Me.NumericInput3 = New System.Windows.Forms.NumericUpDown()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.GuideLabel1 = New System.Windows.Forms.Label()
            Me.GuideLabel2 = New System.Windows.Forms.Label()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.RadioButton7 = New System.Windows.Forms.RadioButton()
            Me.RadioButton6 = New System.Windows.Forms.RadioButton()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.ConfirmCheckBox = New System.Windows.Forms.CheckBox()
            Me.TabPage2 = New System.Windows.Forms.TabPage()
            Me.GroupBox8 = New System.Windows.Forms.GroupBox()
            Me.Label18 = New System.Windows.Forms.Label()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.SourceTextBox = New System.Windows.Forms.TextBox()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.GroupBox5 = New System.Windows.Forms.GroupBox()
            Me.ToolbarModeTwoRadio = New System.Windows.Forms.RadioButton()
            Me.ToolbarModeOneRadio = New System.Windows.Forms.RadioButton()
            Me.TS_HELP = New System.Windows.Forms.Button()
            Me.TS_EXIT = New System.Windows.Forms.Button()
            Me.GroupBox6 = New System.Windows.Forms.GroupBox()
            Me.ResultLabelOne = New System.Windows.Forms.Label()
            Me.ResultLabelTwo = New System.Windows.Forms.Label()
            Me.TS_text2 = New System.Windows.Forms.TextBox()
            Me.TS_text1 = New System.Windows.Forms.TextBox()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.Label16 = New System.Windows.Forms.Label()
            Me.QuickRunButton = New System.Windows.Forms.Button()
            Me.Label17 = New System.Windows.Forms.Label()
            Me.GroupBox7 = New System.Windows.Forms.GroupBox()
            Me.ToolbarXxTwoRadio = New System.Windows.Forms.RadioButton()
            Me.ToolbarXxOneRadio = New System.Windows.Forms.RadioButton()
            CType(Me.NumericInput1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.NumericInput2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupBox1.SuspendLayout()
            CType(Me.NumericInput3, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupBox2.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.GroupBox4.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            Me.TabPage2.SuspendLayout()
            Me.GroupBox8.SuspendLayout()
            Me.GroupBox5.SuspendLayout()
            Me.GroupBox6.SuspendLayout()
            Me.GroupBox7.SuspendLayout()
            Me.SuspendLayout()
            '
            'Button1
            '
            Me.Button1.Location = New System.Drawing.Point(72, 730)
            Me.Button1.Margin = New System.Windows.Forms.Padding(6)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(150, 58)
            Me.Button1.TabIndex = 0
            Me.Button1.Text = "一键提取"
            Me.Button1.UseVisualStyleBackColor = True
            '
            'Button2
            '
            Me.Button2.Location = New System.Drawing.Point(324, 730)
            Me.Button2.Margin = New System.Windows.Forms.Padding(6)
            Me.Button2.Name = "Button2"
            Me.Button2.Size = New System.Drawing.Size(150, 58)
            Me.Button2.TabIndex = 1
            Me.Button2.Text = "补丁说明"
            Me.Button2.UseVisualStyleBackColor = True
            '
            'Button3
            '
            Me.Button3.Location = New System.Drawing.Point(574, 730)
            Me.Button3.Margin = New System.Windows.Forms.Padding(6)
            Me.Button3.Name = "Button3"
            Me.Button3.Size = New System.Drawing.Size(150, 58)
            Me.Button3.TabIndex = 2
            Me.Button3.Text = "退出程序"
            Me.Button3.UseVisualStyleBackColor = True
            '
            'NumericInput1
            '
            Me.NumericInput1.Location = New System.Drawing.Point(248, 34)
            Me.NumericInput1.Margin = New System.Windows.Forms.Padding(6)
            Me.NumericInput1.Name = "N1"
            Me.NumericInput1.Size = New System.Drawing.Size(92, 35)
            Me.NumericInput1.TabIndex = 4
            Me.NumericInput1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.NumericInput1.Value = New Decimal(New Integer() {2, 0, 0, 0})
            '
            'OptionRadioOne
            '
            Me.OptionRadioOne.AutoSize = True
            Me.OptionRadioOne.Checked = True
            Me.OptionRadioOne.Location = New System.Drawing.Point(42, 40)
            Me.OptionRadioOne.Margin = New System.Windows.Forms.Padding(6)
            Me.OptionRadioOne.Name = "FW1"
            Me.OptionRadioOne.Size = New System.Drawing.Size(209, 28)
            Me.OptionRadioOne.TabIndex = 5
            Me.OptionRadioOne.TabStop = True
            Me.OptionRadioOne.Text = "提取向右排序字符"
            Me.OptionRadioOne.UseVisualStyleBackColor = True
            '
            'RadioWidth2
            '
            Me.RadioWidth2.AutoSize = True
            Me.RadioWidth2.Location = New System.Drawing.Point(42, 88)
            Me.RadioWidth2.Margin = New System.Windows.Forms.Padding(6)
            Me.RadioWidth2.Name = "FW2"
            Me.RadioWidth2.Size = New System.Drawing.Size(533, 28)
            Me.RadioWidth2.TabIndex = 6
            Me.RadioWidth2.Text = "提取正负+/-以后的数字(请不要单独调用会引起错误排序,此功能只能 FW函数使用)"
            Me.RadioWidth2.UseVisualStyleBackColor = True
            '
            'NumericInput2
            '
            Me.NumericInput2.Location = New System.Drawing.Point(246, 86)
            Me.NumericInput2.Margin = New System.Windows.Forms.Padding(6)
            Me.NumericInput2.Name = "N2"
            Me.NumericInput2.Size = New System.Drawing.Size(92, 35)
            Me.NumericInput2.TabIndex = 7
            Me.NumericInput2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.NumericInput2.Value = New Decimal(New Integer() {2, 0, 0, 0})
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.ModeFourRadio)
            Me.GroupBox1.Controls.Add(Me.SizeOption3)
            Me.GroupBox1.Controls.Add(Me.ModeFiveRadio)
            Me.GroupBox1.Controls.Add(Me.SizeOption2)
            Me.GroupBox1.Controls.Add(Me.RadioSpace1)
            Me.GroupBox1.Location = New System.Drawing.Point(12, 214)
            Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox1.Size = New System.Drawing.Size(848, 86)
            Me.GroupBox1.TabIndex = 8
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = "设置起点位置"
            '
            'ModeFourRadio
            '
            Me.ModeFourRadio.AutoSize = True
            Me.ModeFourRadio.Location = New System.Drawing.Point(696, 40)
            Me.ModeFourRadio.Margin = New System.Windows.Forms.Padding(6)
            Me.ModeFourRadio.Name = "FS4"
            Me.ModeFourRadio.Size = New System.Drawing.Size(137, 28)
            Me.ModeFourRadio.TabIndex = 12
            Me.ModeFourRadio.Text = "提取上下标"
            Me.ModeFourRadio.UseVisualStyleBackColor = True
            '
            'SizeOption3
            '
            Me.SizeOption3.AutoSize = True
            Me.SizeOption3.Location = New System.Drawing.Point(470, 40)
            Me.SizeOption3.Margin = New System.Windows.Forms.Padding(6)
            Me.SizeOption3.Name = "FS3"
            Me.SizeOption3.Size = New System.Drawing.Size(209, 28)
            Me.SizeOption3.TabIndex = 11
            Me.SizeOption3.Text = "提取上下标"
            Me.SizeOption3.UseVisualStyleBackColor = True
            '
            'ModeFiveRadio
            '
            Me.ModeFiveRadio.AutoSize = True
            Me.ModeFiveRadio.Location = New System.Drawing.Point(318, 40)
            Me.ModeFiveRadio.Margin = New System.Windows.Forms.Padding(6)
            Me.ModeFiveRadio.Name = "FS5"
            Me.ModeFiveRadio.Size = New System.Drawing.Size(137, 28)
            Me.ModeFiveRadio.TabIndex = 13
            Me.ModeFiveRadio.TabStop = True
            Me.ModeFiveRadio.Text = CStr(LookupText(125874))
            Me.ModeFiveRadio.UseVisualStyleBackColor = True
            '
            'SizeOption2
            '
            Me.SizeOption2.AutoSize = True
            Me.SizeOption2.Location = New System.Drawing.Point(168, 40)
            Me.SizeOption2.Margin = New System.Windows.Forms.Padding(6)
            Me.SizeOption2.Name = "FS2"
            Me.SizeOption2.Size = New System.Drawing.Size(137, 28)
            Me.SizeOption2.TabIndex = 1
            Me.SizeOption2.Text = "提取上下标"
            Me.SizeOption2.UseVisualStyleBackColor = True
            '
            'RadioSpace1
            '
            Me.RadioSpace1.AutoSize = True
            Me.RadioSpace1.Checked = True
            Me.RadioSpace1.Location = New System.Drawing.Point(18, 40)
            Me.RadioSpace1.Margin = New System.Windows.Forms.Padding(6)
            Me.RadioSpace1.Name = "FS1"
            Me.RadioSpace1.Size = New System.Drawing.Size(137, 28)
            Me.RadioSpace1.TabIndex = 0
            Me.RadioSpace1.TabStop = True
            Me.RadioSpace1.Text = "提取上下标"
            Me.RadioSpace1.UseVisualStyleBackColor = True
            '
            'OptionRadioThree
            '
            Me.OptionRadioThree.AutoSize = True
            Me.OptionRadioThree.Location = New System.Drawing.Point(42, 140)
            Me.OptionRadioThree.Margin = New System.Windows.Forms.Padding(6)
            Me.OptionRadioThree.Name = "FW3"
            Me.OptionRadioThree.Size = New System.Drawing.Size(533, 28)
            Me.OptionRadioThree.TabIndex = 9
            Me.OptionRadioThree.Text = "提取向左排序字符"
            Me.OptionRadioThree.UseVisualStyleBackColor = True
            '
            'NumericInput3
            '
            Me.NumericInput3.Location = New System.Drawing.Point(246, 140)
            Me.NumericInput3.Margin = New System.Windows.Forms.Padding(6)
            Me.NumericInput3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            Me.NumericInput3.Name = "N3"
            Me.NumericInput3.Size = New System.Drawing.Size(92, 35)
            Me.NumericInput3.TabIndex = 10
            Me.NumericInput3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.NumericInput3.Value = New Decimal(New Integer() {2, 0, 0, 0})
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.Label8)
            Me.GroupBox2.Controls.Add(Me.NumericInput1)
            Me.GroupBox2.Controls.Add(Me.NumericInput2)
            Me.GroupBox2.Controls.Add(Me.RadioWidth2)
            Me.GroupBox2.Controls.Add(Me.NumericInput3)
            Me.GroupBox2.Controls.Add(Me.OptionRadioOne)
            Me.GroupBox2.Controls.Add(Me.OptionRadioThree)
            Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
            Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox2.Size = New System.Drawing.Size(848, 192)
            Me.GroupBox2.TabIndex = 11
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = "不要排序"
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Location = New System.Drawing.Point(370, 44)
            Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(346, 24)
            Me.Label8.TabIndex = 11
            Me.Label8.Text = "N/A设置"
            '
            'GroupBox3
            '
            Me.GroupBox3.Controls.Add(Me.GuideLabel1)
            Me.GroupBox3.Controls.Add(Me.GuideLabel2)
            Me.GroupBox3.Controls.Add(Me.TextBox2)
            Me.GroupBox3.Controls.Add(Me.TextBox1)
            Me.GroupBox3.Controls.Add(Me.Label7)
            Me.GroupBox3.Controls.Add(Me.Label6)
            Me.GroupBox3.Controls.Add(Me.Label3)
            Me.GroupBox3.Controls.Add(Me.Label2)
            Me.GroupBox3.Controls.Add(Me.Label1)
            Me.GroupBox3.Location = New System.Drawing.Point(12, 414)
            Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox3.Name = "GroupBox3"
            Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox3.Size = New System.Drawing.Size(848, 192)
            Me.GroupBox3.TabIndex = 12
            Me.GroupBox3.TabStop = False
            Me.GroupBox3.Text = "输出位置选项"
            '
            'GuideLabel1
            '
            Me.GuideLabel1.AutoSize = True
            Me.GuideLabel1.Location = New System.Drawing.Point(536, 44)
            Me.GuideLabel1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.GuideLabel1.Name = "JG1"
            Me.GuideLabel1.Size = New System.Drawing.Size(154, 24)
            Me.GuideLabel1.TabIndex = 3
            Me.GuideLabel1.Text = "(从Q列开始)"
            '
            'GuideLabel2
            '
            Me.GuideLabel2.AutoSize = True
            Me.GuideLabel2.Location = New System.Drawing.Point(528, 102)
            Me.GuideLabel2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.GuideLabel2.Name = "JG2"
            Me.GuideLabel2.Size = New System.Drawing.Size(166, 24)
            Me.GuideLabel2.TabIndex = 4
            Me.GuideLabel2.Text = "(从Q列开始)"
            '
            'TextBox2
            '
            Me.TextBox2.BackColor = System.Drawing.Color.White
            Me.TextBox2.Location = New System.Drawing.Point(100, 94)
            Me.TextBox2.Margin = New System.Windows.Forms.Padding(6)
            Me.TextBox2.Name = "TextBox2"
            Me.TextBox2.Size = New System.Drawing.Size(294, 35)
            Me.TextBox2.TabIndex = 8
            Me.TextBox2.Text = "(？)"
            Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'TextBox1
            '
            Me.TextBox1.BackColor = System.Drawing.Color.White
            Me.TextBox1.Location = New System.Drawing.Point(100, 34)
            Me.TextBox1.Margin = New System.Windows.Forms.Padding(6)
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox1.Size = New System.Drawing.Size(294, 35)
            Me.TextBox1.TabIndex = 5
            Me.TextBox1.Text = "?"
            Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(420, 100)
            Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(106, 24)
            Me.Label7.TabIndex = 7
            Me.Label7.Text = "于____后面设置"
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Location = New System.Drawing.Point(420, 44)
            Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(106, 24)
            Me.Label6.TabIndex = 6
            Me.Label6.Text = "(位数等于____)"
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(162, 152)
            Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(418, 24)
            Me.Label3.TabIndex = 2
            Me.Label3.Text = "汉字+1+/-内容"
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(12, 100)
            Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(94, 24)
            Me.Label2.TabIndex = 1
            Me.Label2.Text = "提取选项"
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(14, 40)
            Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(106, 24)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = "提取内容"
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.ForeColor = System.Drawing.Color.Red
            Me.Label4.Location = New System.Drawing.Point(26, 612)
            Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(538, 24)
            Me.Label4.TabIndex = 13
            Me.Label4.Text = "Ps:当替换编号并保存原有文字设置为 _ 符号时,"
            '
            'Label5
            '
            Me.Label5.Location = New System.Drawing.Point(12, 658)
            Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(834, 66)
            Me.Label5.TabIndex = 14
            Me.Label5.Text = "(输出小于等于_____的数字)"
            '
            'GroupBox4
            '
            Me.GroupBox4.Controls.Add(Me.RadioButton7)
            Me.GroupBox4.Controls.Add(Me.RadioButton6)
            Me.GroupBox4.Location = New System.Drawing.Point(16, 314)
            Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
            Me.GroupBox4.Name = "GroupBox4"
            Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
            Me.GroupBox4.Size = New System.Drawing.Size(560, 84)
            Me.GroupBox4.TabIndex = 24
            Me.GroupBox4.TabStop = False
            Me.GroupBox4.Text = "去掉空行"
            '
            'RadioButton7
            '
            Me.RadioButton7.AutoSize = True
            Me.RadioButton7.Cursor = System.Windows.Forms.Cursors.Hand
            Me.RadioButton7.Location = New System.Drawing.Point(314, 36)
            Me.RadioButton7.Margin = New System.Windows.Forms.Padding(4)
            Me.RadioButton7.Name = "RadioButton7"
            Me.RadioButton7.Size = New System.Drawing.Size(233, 28)
            Me.RadioButton7.TabIndex = 0
            Me.RadioButton7.Text = "有上下标内容的去掉"
            Me.RadioButton7.UseVisualStyleBackColor = True
            '
            'RadioButton6
            '
            Me.RadioButton6.AutoSize = True
            Me.RadioButton6.Checked = True
            Me.RadioButton6.Cursor = System.Windows.Forms.Cursors.Hand
            Me.RadioButton6.Location = New System.Drawing.Point(40, 36)
            Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4)
            Me.RadioButton6.Name = "RadioButton6"
            Me.RadioButton6.Size = New System.Drawing.Size(233, 28)
            Me.RadioButton6.TabIndex = 0
            Me.RadioButton6.TabStop = True
            Me.RadioButton6.Text = "置空行"
            Me.RadioButton6.UseVisualStyleBackColor = True
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.TabControl1.Controls.Add(Me.TabPage2)
            Me.TabControl1.ItemSize = New System.Drawing.Size(60, 25)
            Me.TabControl1.Location = New System.Drawing.Point(8, 2)
            Me.TabControl1.Margin = New System.Windows.Forms.Padding(6)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(886, 870)
            Me.TabControl1.TabIndex = 25
            '
            'TabPage1
            '
            Me.TabPage1.BackColor = System.Drawing.Color.Transparent
            Me.TabPage1.Controls.Add(Me.ConfirmCheckBox)
            Me.TabPage1.Controls.Add(Me.GroupBox2)
            Me.TabPage1.Controls.Add(Me.Label4)
            Me.TabPage1.Controls.Add(Me.GroupBox4)
            Me.TabPage1.Controls.Add(Me.Button2)
            Me.TabPage1.Controls.Add(Me.Button3)
            Me.TabPage1.Controls.Add(Me.GroupBox3)
            Me.TabPage1.Controls.Add(Me.Button1)
            Me.TabPage1.Controls.Add(Me.Label5)
            Me.TabPage1.Controls.Add(Me.GroupBox1)
            Me.TabPage1.Location = New System.Drawing.Point(8, 33)
            Me.TabPage1.Margin = New System.Windows.Forms.Padding(6)
            Me.TabPage1.Name = "TabPage1"
            Me.TabPage1.Padding = New System.Windows.Forms.Padding(6)
            Me.TabPage1.Size = New System.Drawing.Size(870, 829)
            Me.TabPage1.TabIndex = 0
            Me.TabPage1.Text = "顺序提取"
            '
            'ConfirmCheckBox
            '
            Me.ConfirmCheckBox.AutoSize = True
            Me.ConfirmCheckBox.Location = New System.Drawing.Point(594, 350)
            Me.ConfirmCheckBox.Name = "CG_QWF"
            Me.ConfirmCheckBox.Size = New System.Drawing.Size(258, 28)
            Me.ConfirmCheckBox.TabIndex = 25
            Me.ConfirmCheckBox.Text = "带分隔符内容"
            Me.ConfirmCheckBox.UseVisualStyleBackColor = True
            '
            'TabPage2
            '
            Me.TabPage2.BackColor = System.Drawing.Color.Transparent
            Me.TabPage2.Controls.Add(Me.GroupBox8)
            Me.TabPage2.Controls.Add(Me.Label9)
            Me.TabPage2.Controls.Add(Me.GroupBox5)
            Me.TabPage2.Controls.Add(Me.TS_HELP)
            Me.TabPage2.Controls.Add(Me.TS_EXIT)
            Me.TabPage2.Controls.Add(Me.GroupBox6)
            Me.TabPage2.Controls.Add(Me.QuickRunButton)
            Me.TabPage2.Controls.Add(Me.Label17)
            Me.TabPage2.Controls.Add(Me.GroupBox7)
            Me.TabPage2.Location = New System.Drawing.Point(8, 33)
            Me.TabPage2.Margin = New System.Windows.Forms.Padding(6)
            Me.TabPage2.Name = "TabPage2"
            Me.TabPage2.Padding = New System.Windows.Forms.Padding(6)
            Me.TabPage2.Size = New System.Drawing.Size(870, 829)
            Me.TabPage2.TabIndex = 1
            Me.TabPage2.Text = "特殊编号"
            '
            'GroupBox8
            '
            Me.GroupBox8.Controls.Add(Me.Label18)
            Me.GroupBox8.Controls.Add(Me.Label11)
            Me.GroupBox8.Controls.Add(Me.SourceTextBox)
            Me.GroupBox8.Controls.Add(Me.Label10)
            Me.GroupBox8.Location = New System.Drawing.Point(12, 12)
            Me.GroupBox8.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox8.Name = "GroupBox8"
            Me.GroupBox8.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox8.Size = New System.Drawing.Size(848, 192)
            Me.GroupBox8.TabIndex = 33
            Me.GroupBox8.TabStop = False
            Me.GroupBox8.Text = "替换编号并保存原有文字"
            '
            'Label18
            '
            Me.Label18.AutoSize = True
            Me.Label18.Location = New System.Drawing.Point(12, 146)
            Me.Label18.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label18.Name = "Label18"
            Me.Label18.Size = New System.Drawing.Size(742, 24)
            Me.Label18.TabIndex = 8
            Me.Label18.Text = "N/A 设置 Ps：上面文字规则只对 汉字+1+/-内容 生效"
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.Location = New System.Drawing.Point(12, 104)
            Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(826, 24)
            Me.Label11.TabIndex = 7
            Me.Label11.Text = "选择/输入/或符号"
            '
            'SourceTextBox
            '
            Me.SourceTextBox.BackColor = System.Drawing.SystemColors.Info
            Me.SourceTextBox.Location = New System.Drawing.Point(230, 40)
            Me.SourceTextBox.Margin = New System.Windows.Forms.Padding(6)
            Me.SourceTextBox.Name = "TS_JS"
            Me.SourceTextBox.Size = New System.Drawing.Size(340, 35)
            Me.SourceTextBox.TabIndex = 6
            Me.SourceTextBox.Text = "?"
            Me.SourceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.Location = New System.Drawing.Point(40, 50)
            Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label10.Name = "Label10"
            Me.Label10.Size = New System.Drawing.Size(178, 24)
            Me.Label10.TabIndex = 5
            Me.Label10.Text = "N/A的设置方式以及"
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.ForeColor = System.Drawing.Color.Red
            Me.Label9.Location = New System.Drawing.Point(26, 632)
            Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(538, 24)
            Me.Label9.TabIndex = 30
            Me.Label9.Text = "Ps:当替换编号并保存原有文字设置为 _ 符号时,"
            '
            'GroupBox5
            '
            Me.GroupBox5.Controls.Add(Me.ToolbarModeTwoRadio)
            Me.GroupBox5.Controls.Add(Me.ToolbarModeOneRadio)
            Me.GroupBox5.Location = New System.Drawing.Point(16, 314)
            Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
            Me.GroupBox5.Name = "GroupBox5"
            Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
            Me.GroupBox5.Size = New System.Drawing.Size(844, 84)
            Me.GroupBox5.TabIndex = 32
            Me.GroupBox5.TabStop = False
            Me.GroupBox5.Text = "去掉空行"
            '
            'ToolbarModeTwoRadio
            '
            Me.ToolbarModeTwoRadio.AutoSize = True
            Me.ToolbarModeTwoRadio.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ToolbarModeTwoRadio.Location = New System.Drawing.Point(470, 36)
            Me.ToolbarModeTwoRadio.Margin = New System.Windows.Forms.Padding(4)
            Me.ToolbarModeTwoRadio.Name = "TS_FS2"
            Me.ToolbarModeTwoRadio.Size = New System.Drawing.Size(233, 28)
            Me.ToolbarModeTwoRadio.TabIndex = 0
            Me.ToolbarModeTwoRadio.Text = "有上下标内容的去掉"
            Me.ToolbarModeTwoRadio.UseVisualStyleBackColor = True
            '
            'ToolbarModeOneRadio
            '
            Me.ToolbarModeOneRadio.AutoSize = True
            Me.ToolbarModeOneRadio.Checked = True
            Me.ToolbarModeOneRadio.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ToolbarModeOneRadio.Location = New System.Drawing.Point(40, 36)
            Me.ToolbarModeOneRadio.Margin = New System.Windows.Forms.Padding(4)
            Me.ToolbarModeOneRadio.Name = "TS_FS1"
            Me.ToolbarModeOneRadio.Size = New System.Drawing.Size(233, 28)
            Me.ToolbarModeOneRadio.TabIndex = 0
            Me.ToolbarModeOneRadio.TabStop = True
            Me.ToolbarModeOneRadio.Text = "置空行"
            Me.ToolbarModeOneRadio.UseVisualStyleBackColor = True
            '
            'TS_HELP
            '
            Me.TS_HELP.Location = New System.Drawing.Point(324, 730)
            Me.TS_HELP.Margin = New System.Windows.Forms.Padding(6)
            Me.TS_HELP.Name = "TS_HELP"
            Me.TS_HELP.Size = New System.Drawing.Size(150, 58)
            Me.TS_HELP.TabIndex = 26
            Me.TS_HELP.Text = "补丁说明"
            Me.TS_HELP.UseVisualStyleBackColor = True
            '
            'TS_EXIT
            '
            Me.TS_EXIT.Location = New System.Drawing.Point(574, 730)
            Me.TS_EXIT.Margin = New System.Windows.Forms.Padding(6)
            Me.TS_EXIT.Name = "TS_EXIT"
            Me.TS_EXIT.Size = New System.Drawing.Size(150, 58)
            Me.TS_EXIT.TabIndex = 27
            Me.TS_EXIT.Text = "退出程序"
            Me.TS_EXIT.UseVisualStyleBackColor = True
            '
            'GroupBox6
            '
            Me.GroupBox6.Controls.Add(Me.ResultLabelOne)
            Me.GroupBox6.Controls.Add(Me.ResultLabelTwo)
            Me.GroupBox6.Controls.Add(Me.TS_text2)
            Me.GroupBox6.Controls.Add(Me.TS_text1)
            Me.GroupBox6.Controls.Add(Me.Label12)
            Me.GroupBox6.Controls.Add(Me.Label13)
            Me.GroupBox6.Controls.Add(Me.Label14)
            Me.GroupBox6.Controls.Add(Me.Label15)
            Me.GroupBox6.Controls.Add(Me.Label16)
            Me.GroupBox6.Location = New System.Drawing.Point(12, 414)
            Me.GroupBox6.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox6.Name = "GroupBox6"
            Me.GroupBox6.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox6.Size = New System.Drawing.Size(848, 192)
            Me.GroupBox6.TabIndex = 29
            Me.GroupBox6.TabStop = False
            Me.GroupBox6.Text = "输出位置选项"
            '
            'ResultLabelOne
            '
            Me.ResultLabelOne.AutoSize = True
            Me.ResultLabelOne.Location = New System.Drawing.Point(536, 44)
            Me.ResultLabelOne.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.ResultLabelOne.Name = "TS_JG1"
            Me.ResultLabelOne.Size = New System.Drawing.Size(154, 24)
            Me.ResultLabelOne.TabIndex = 3
            Me.ResultLabelOne.Text = "(输出____内容)"
            '
            'ResultLabelTwo
            '
            Me.ResultLabelTwo.AutoSize = True
            Me.ResultLabelTwo.Location = New System.Drawing.Point(528, 102)
            Me.ResultLabelTwo.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.ResultLabelTwo.Name = "TS_JG2"
            Me.ResultLabelTwo.Size = New System.Drawing.Size(166, 24)
            Me.ResultLabelTwo.TabIndex = 4
            Me.ResultLabelTwo.Text = "(输出____上标内容)"
            '
            'TS_text2
            '
            Me.TS_text2.BackColor = System.Drawing.Color.White
            Me.TS_text2.Location = New System.Drawing.Point(100, 94)
            Me.TS_text2.Margin = New System.Windows.Forms.Padding(6)
            Me.TS_text2.Name = "TS_text2"
            Me.TS_text2.Size = New System.Drawing.Size(294, 35)
            Me.TS_text2.TabIndex = 8
            Me.TS_text2.Text = "(？)"
            Me.TS_text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'TS_text1
            '
            Me.TS_text1.BackColor = System.Drawing.Color.White
            Me.TS_text1.Location = New System.Drawing.Point(100, 34)
            Me.TS_text1.Margin = New System.Windows.Forms.Padding(6)
            Me.TS_text1.Name = "TS_text1"
            Me.TS_text1.Size = New System.Drawing.Size(294, 35)
            Me.TS_text1.TabIndex = 5
            Me.TS_text1.Text = "?"
            Me.TS_text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Location = New System.Drawing.Point(420, 100)
            Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label12.Name = "Label12"
            Me.Label12.Size = New System.Drawing.Size(106, 24)
            Me.Label12.TabIndex = 7
            Me.Label12.Text = "于____后面设置"
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.Location = New System.Drawing.Point(420, 44)
            Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label13.Name = "Label13"
            Me.Label13.Size = New System.Drawing.Size(106, 24)
            Me.Label13.TabIndex = 6
            Me.Label13.Text = "(位数等于____)"
            '
            'Label14
            '
            Me.Label14.AutoSize = True
            Me.Label14.Location = New System.Drawing.Point(162, 152)
            Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label14.Name = "Label14"
            Me.Label14.Size = New System.Drawing.Size(418, 24)
            Me.Label14.TabIndex = 2
            Me.Label14.Text = "汉字+1+/-内容"
            '
            'Label15
            '
            Me.Label15.AutoSize = True
            Me.Label15.Location = New System.Drawing.Point(12, 100)
            Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label15.Name = "Label15"
            Me.Label15.Size = New System.Drawing.Size(94, 24)
            Me.Label15.TabIndex = 1
            Me.Label15.Text = "提取选项"
            '
            'Label16
            '
            Me.Label16.AutoSize = True
            Me.Label16.Location = New System.Drawing.Point(14, 40)
            Me.Label16.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label16.Name = "Label16"
            Me.Label16.Size = New System.Drawing.Size(106, 24)
            Me.Label16.TabIndex = 0
            Me.Label16.Text = "提取内容"
            '
            'QuickRunButton
            '
            Me.QuickRunButton.Location = New System.Drawing.Point(72, 730)
            Me.QuickRunButton.Margin = New System.Windows.Forms.Padding(6)
            Me.QuickRunButton.Name = "TS_QD"
            Me.QuickRunButton.Size = New System.Drawing.Size(150, 58)
            Me.QuickRunButton.TabIndex = 25
            Me.QuickRunButton.Text = "一键提取"
            Me.QuickRunButton.UseVisualStyleBackColor = True
            '
            'Label17
            '
            Me.Label17.AutoSize = True
            Me.Label17.Location = New System.Drawing.Point(26, 678)
            Me.Label17.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label17.Name = "Label17"
            Me.Label17.Size = New System.Drawing.Size(658, 24)
            Me.Label17.TabIndex = 31
            Me.Label17.Text = "N/A设置(空行N/A符号设置)"
            '
            'GroupBox7
            '
            Me.GroupBox7.Controls.Add(Me.ToolbarXxTwoRadio)
            Me.GroupBox7.Controls.Add(Me.ToolbarXxOneRadio)
            Me.GroupBox7.Location = New System.Drawing.Point(12, 214)
            Me.GroupBox7.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox7.Name = "GroupBox7"
            Me.GroupBox7.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox7.Size = New System.Drawing.Size(848, 86)
            Me.GroupBox7.TabIndex = 28
            Me.GroupBox7.TabStop = False
            Me.GroupBox7.Text = "设置起点位置"
            '
            'ToolbarXxTwoRadio
            '
            Me.ToolbarXxTwoRadio.AutoSize = True
            Me.ToolbarXxTwoRadio.Location = New System.Drawing.Point(474, 42)
            Me.ToolbarXxTwoRadio.Margin = New System.Windows.Forms.Padding(6)
            Me.ToolbarXxTwoRadio.Name = "TS_XX2"
            Me.ToolbarXxTwoRadio.Size = New System.Drawing.Size(137, 28)
            Me.ToolbarXxTwoRadio.TabIndex = 1
            Me.ToolbarXxTwoRadio.Text = "添加文字"
            Me.ToolbarXxTwoRadio.UseVisualStyleBackColor = True
            '
            'ToolbarXxOneRadio
            '
            Me.ToolbarXxOneRadio.AutoSize = True
            Me.ToolbarXxOneRadio.Checked = True
            Me.ToolbarXxOneRadio.Location = New System.Drawing.Point(44, 42)
            Me.ToolbarXxOneRadio.Margin = New System.Windows.Forms.Padding(6)
            Me.ToolbarXxOneRadio.Name = "TS_XX1"
            Me.ToolbarXxOneRadio.Size = New System.Drawing.Size(137, 28)
            Me.ToolbarXxOneRadio.TabIndex = 0
            Me.ToolbarXxOneRadio.TabStop = True
            Me.ToolbarXxOneRadio.Text = "提取下标符"
            Me.ToolbarXxOneRadio.UseVisualStyleBackColor = True
            '
            'SSWR
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(896, 874)
            Me.Controls.Add(Me.TabControl1)
            Me.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Font = New System.Drawing.Font(CStr(LookupText(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Margin = New System.Windows.Forms.Padding(4)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "SSWR"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "数值序列"
            CType(Me.NumericInput1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NumericInput2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            CType(Me.NumericInput3, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.GroupBox3.ResumeLayout(False)
            Me.GroupBox3.PerformLayout()
            Me.GroupBox4.ResumeLayout(False)
            Me.GroupBox4.PerformLayout()
            Me.TabControl1.ResumeLayout(False)
            Me.TabPage1.ResumeLayout(False)
            Me.TabPage1.PerformLayout()
            Me.TabPage2.ResumeLayout(False)
            Me.TabPage2.PerformLayout()
            Me.GroupBox8.ResumeLayout(False)
            Me.GroupBox8.PerformLayout()
            Me.GroupBox5.ResumeLayout(False)
            Me.GroupBox5.PerformLayout()
            Me.GroupBox6.ResumeLayout(False)
            Me.GroupBox6.PerformLayout()
            Me.GroupBox7.ResumeLayout(False)
            Me.GroupBox7.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
