Namespace EXCEL必备工具箱
Partial Class PictureSelectionForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PicListBox = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.HighlightCheckBox = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupLB = New System.Windows.Forms.GroupBox()
        Me.OptionBox24 = New System.Windows.Forms.CheckBox()
        Me.OptionBox21 = New System.Windows.Forms.CheckBox()
        Me.OptionEleven = New System.Windows.Forms.CheckBox()
        Me.OptionTwelve = New System.Windows.Forms.CheckBox()
        Me.OptionSeventeen = New System.Windows.Forms.CheckBox()
        Me.OptionTen = New System.Windows.Forms.CheckBox()
        Me.OptionThirteen = New System.Windows.Forms.CheckBox()
        Me.OptionBox9 = New System.Windows.Forms.CheckBox()
        Me.OptionBox8 = New System.Windows.Forms.CheckBox()
        Me.OptionBox7 = New System.Windows.Forms.CheckBox()
        Me.OptionBox6 = New System.Windows.Forms.CheckBox()
        Me.OptionBox5 = New System.Windows.Forms.CheckBox()
        Me.OptionBox3 = New System.Windows.Forms.CheckBox()
        Me.OptionBox2 = New System.Windows.Forms.CheckBox()
        Me.OptionOne = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.SecondTextBox = New System.Windows.Forms.TextBox()
        Me.SecondCheckBox = New System.Windows.Forms.CheckBox()
        Me.FirstTextBox = New System.Windows.Forms.TextBox()
        Me.FirstCheckBox = New System.Windows.Forms.CheckBox()
        Me.ZhbCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button12 = New System.Windows.Forms.Button()
        Me.cOnlySelection = New System.Windows.Forms.CheckBox()
        Me.cOnlyVisible = New System.Windows.Forms.CheckBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.OptionXS2 = New System.Windows.Forms.RadioButton()
        Me.OptionXS1 = New System.Windows.Forms.RadioButton()
        Me.chkLockZHB = New System.Windows.Forms.CheckBox()
        Me.SxCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LkNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupLB.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.LkNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicListBox
        '
        Me.PicListBox.CheckOnClick = True
        Me.PicListBox.FormattingEnabled = True
        Me.PicListBox.Location = New System.Drawing.Point(5, 25)
        Me.PicListBox.Name = "PicListBox"
        Me.PicListBox.Size = New System.Drawing.Size(304, 420)
        Me.PicListBox.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "有效数量上限(行)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.GroupLB)
        Me.GroupBox1.Location = New System.Drawing.Point(314, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(333, 224)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "行列样式"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(214, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "预览"
        Me.ToolTip1.SetToolTip(Me.Button3, "")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(111, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "修正（压缩）"
        Me.ToolTip1.SetToolTip(Me.Button2, "")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.HighlightCheckBox)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 149)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(321, 71)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "选择选项"
        '
        'HighlightCheckBox
        '
        Me.HighlightCheckBox.AutoSize = True
        Me.HighlightCheckBox.Checked = True
        Me.HighlightCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HighlightCheckBox.Location = New System.Drawing.Point(159, 19)
        Me.HighlightCheckBox.Name = "chkHL"
        Me.HighlightCheckBox.Size = New System.Drawing.Size(84, 16)
        Me.HighlightCheckBox.TabIndex = 2
        Me.HighlightCheckBox.Text = "选定目标动态引用高亮"
        Me.HighlightCheckBox.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(13, 45)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(297, 21)
        Me.TextBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "筛选字段(不超过2个)"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(7, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "修正汇总公式"
        Me.ToolTip1.SetToolTip(Me.Button1, "")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupLB
        '
        Me.GroupLB.Controls.Add(Me.OptionBox24)
        Me.GroupLB.Controls.Add(Me.OptionBox21)
        Me.GroupLB.Controls.Add(Me.OptionEleven)
        Me.GroupLB.Controls.Add(Me.OptionTwelve)
        Me.GroupLB.Controls.Add(Me.OptionSeventeen)
        Me.GroupLB.Controls.Add(Me.OptionTen)
        Me.GroupLB.Controls.Add(Me.OptionThirteen)
        Me.GroupLB.Controls.Add(Me.OptionBox9)
        Me.GroupLB.Controls.Add(Me.OptionBox8)
        Me.GroupLB.Controls.Add(Me.OptionBox7)
        Me.GroupLB.Controls.Add(Me.OptionBox6)
        Me.GroupLB.Controls.Add(Me.OptionBox5)
        Me.GroupLB.Controls.Add(Me.OptionBox3)
        Me.GroupLB.Controls.Add(Me.OptionBox2)
        Me.GroupLB.Controls.Add(Me.OptionOne)
        Me.GroupLB.Location = New System.Drawing.Point(7, 44)
        Me.GroupLB.Name = "GroupLB"
        Me.GroupLB.Size = New System.Drawing.Size(321, 100)
        Me.GroupLB.TabIndex = 4
        Me.GroupLB.TabStop = False
        Me.GroupLB.Text = ""
        '
        'OptionBox24
        '
        Me.OptionBox24.AutoSize = True
        Me.OptionBox24.Location = New System.Drawing.Point(12, 39)
        Me.OptionBox24.Name = "C24"
        Me.OptionBox24.Size = New System.Drawing.Size(96, 16)
        Me.OptionBox24.TabIndex = 15
        Me.OptionBox24.Text = ""
        Me.OptionBox24.UseVisualStyleBackColor = True
        '
        'OptionBox21
        '
        Me.OptionBox21.AutoSize = True
        Me.OptionBox21.Location = New System.Drawing.Point(11, 60)
        Me.OptionBox21.Name = "C21"
        Me.OptionBox21.Size = New System.Drawing.Size(102, 16)
        Me.OptionBox21.TabIndex = 14
        Me.OptionBox21.Text = "空行自动处理"
        Me.OptionBox21.UseVisualStyleBackColor = True
        '
        'OptionEleven
        '
        Me.OptionEleven.AutoSize = True
        Me.OptionEleven.Location = New System.Drawing.Point(244, 60)
        Me.OptionEleven.Name = "C11"
        Me.OptionEleven.Size = New System.Drawing.Size(72, 16)
        Me.OptionEleven.TabIndex = 10
        Me.OptionEleven.Text = "图表嵌入"
        Me.OptionEleven.UseVisualStyleBackColor = True
        '
        'OptionTwelve
        '
        Me.OptionTwelve.AutoSize = True
        Me.OptionTwelve.Location = New System.Drawing.Point(120, 80)
        Me.OptionTwelve.Name = "C12"
        Me.OptionTwelve.Size = New System.Drawing.Size(90, 16)
        Me.OptionTwelve.TabIndex = 11
        Me.OptionTwelve.Text = "空白列隐藏"
        Me.OptionTwelve.UseVisualStyleBackColor = True
        '
        'OptionSeventeen
        '
        Me.OptionSeventeen.AutoSize = True
        Me.OptionSeventeen.Location = New System.Drawing.Point(173, 19)
        Me.OptionSeventeen.Name = "C17"
        Me.OptionSeventeen.Size = New System.Drawing.Size(60, 16)
        Me.OptionSeventeen.TabIndex = 13
        Me.OptionSeventeen.Text = "隐藏行"
        Me.OptionSeventeen.UseVisualStyleBackColor = True
        '
        'OptionTen
        '
        Me.OptionTen.AutoSize = True
        Me.OptionTen.Location = New System.Drawing.Point(173, 60)
        Me.OptionTen.Name = "C10"
        Me.OptionTen.Size = New System.Drawing.Size(72, 16)
        Me.OptionTen.TabIndex = 9
        Me.OptionTen.Text = "记录单"
        Me.OptionTen.UseVisualStyleBackColor = True
        '
        'OptionThirteen
        '
        Me.OptionThirteen.AutoSize = True
        Me.OptionThirteen.Location = New System.Drawing.Point(12, 19)
        Me.OptionThirteen.Name = "C13"
        Me.OptionThirteen.Size = New System.Drawing.Size(48, 16)
        Me.OptionThirteen.TabIndex = 12
        Me.OptionThirteen.Text = "时间筛选"
        Me.OptionThirteen.UseVisualStyleBackColor = True
        '
        'OptionBox9
        '
        Me.OptionBox9.AutoSize = True
        Me.OptionBox9.Location = New System.Drawing.Point(119, 19)
        Me.OptionBox9.Name = "C9"
        Me.OptionBox9.Size = New System.Drawing.Size(48, 16)
        Me.OptionBox9.TabIndex = 8
        Me.OptionBox9.Text = "批注"
        Me.OptionBox9.UseVisualStyleBackColor = True
        '
        'OptionBox8
        '
        Me.OptionBox8.AutoSize = True
        Me.OptionBox8.Location = New System.Drawing.Point(12, 80)
        Me.OptionBox8.Name = "C8"
        Me.OptionBox8.Size = New System.Drawing.Size(72, 16)
        Me.OptionBox8.TabIndex = 7
        Me.OptionBox8.Text = "覆盖"
        Me.OptionBox8.UseVisualStyleBackColor = True
        '
        'OptionBox7
        '
        Me.OptionBox7.AutoSize = True
        Me.OptionBox7.Location = New System.Drawing.Point(244, 39)
        Me.OptionBox7.Name = "C7"
        Me.OptionBox7.Size = New System.Drawing.Size(72, 16)
        Me.OptionBox7.TabIndex = 6
        Me.OptionBox7.Text = "纯表格模式"
        Me.OptionBox7.UseVisualStyleBackColor = True
        '
        'OptionBox6
        '
        Me.OptionBox6.AutoSize = True
        Me.OptionBox6.Location = New System.Drawing.Point(119, 39)
        Me.OptionBox6.Name = "C6"
        Me.OptionBox6.Size = New System.Drawing.Size(48, 16)
        Me.OptionBox6.TabIndex = 5
        Me.OptionBox6.Text = "保留列宽"
        Me.OptionBox6.UseVisualStyleBackColor = True
        '
        'OptionBox5
        '
        Me.OptionBox5.AutoSize = True
        Me.OptionBox5.Location = New System.Drawing.Point(173, 39)
        Me.OptionBox5.Name = "C5"
        Me.OptionBox5.Size = New System.Drawing.Size(60, 16)
        Me.OptionBox5.TabIndex = 4
        Me.OptionBox5.Text = "保留底色"
        Me.OptionBox5.UseVisualStyleBackColor = True
        '
        'OptionBox3
        '
        Me.OptionBox3.AutoSize = True
        Me.OptionBox3.Location = New System.Drawing.Point(244, 19)
        Me.OptionBox3.Name = "C3"
        Me.OptionBox3.Size = New System.Drawing.Size(48, 16)
        Me.OptionBox3.TabIndex = 2
        Me.OptionBox3.Text = "格式、令牌覆盖"
        Me.OptionBox3.UseVisualStyleBackColor = True
        '
        'OptionBox2
        '
        Me.OptionBox2.AutoSize = True
        Me.OptionBox2.Location = New System.Drawing.Point(119, 60)
        Me.OptionBox2.Name = "C2"
        Me.OptionBox2.Size = New System.Drawing.Size(48, 16)
        Me.OptionBox2.TabIndex = 1
        Me.OptionBox2.Text = "查找重复值"
        Me.OptionBox2.UseVisualStyleBackColor = True
        '
        'OptionOne
        '
        Me.OptionOne.AutoSize = True
        Me.OptionOne.Location = New System.Drawing.Point(65, 19)
        Me.OptionOne.Name = "C1"
        Me.OptionOne.Size = New System.Drawing.Size(48, 16)
        Me.OptionOne.TabIndex = 0
        Me.OptionOne.Text = "彻底删除行列"
        Me.OptionOne.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Location = New System.Drawing.Point(537, 455)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(76, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "应用"
        Me.ToolTip1.SetToolTip(Me.Button4, "")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBox2)
        Me.GroupBox4.Controls.Add(Me.Button11)
        Me.GroupBox4.Controls.Add(Me.Button7)
        Me.GroupBox4.Controls.Add(Me.Button6)
        Me.GroupBox4.Controls.Add(Me.Button9)
        Me.GroupBox4.Controls.Add(Me.Button8)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Location = New System.Drawing.Point(314, 261)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(333, 76)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "行列隐藏"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(72, 54)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(204, 16)
        Me.CheckBox2.TabIndex = 13
        Me.CheckBox2.Text = "插390个手数合计公式"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button11.Location = New System.Drawing.Point(8, 49)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(58, 23)
        Me.Button11.TabIndex = 12
        Me.Button11.Text = "预览"
        Me.ToolTip1.SetToolTip(Me.Button11, "")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button7.Location = New System.Drawing.Point(263, 20)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 23)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "解除(&J)"
        Me.ToolTip1.SetToolTip(Me.Button7, "")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button6.Location = New System.Drawing.Point(199, 20)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(58, 23)
        Me.Button6.TabIndex = 10
        Me.Button6.Text = "保存(&S)"
        Me.ToolTip1.SetToolTip(Me.Button6, "")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button9.Location = New System.Drawing.Point(133, 20)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(62, 23)
        Me.Button9.TabIndex = 5
        Me.Button9.Text = "取消(&C)"
        Me.ToolTip1.SetToolTip(Me.Button9, "")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button8.Location = New System.Drawing.Point(72, 20)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(55, 23)
        Me.Button8.TabIndex = 4
        Me.Button8.Text = "保存(&S)"
        Me.ToolTip1.SetToolTip(Me.Button8, "")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button5.Location = New System.Drawing.Point(10, 20)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(58, 23)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "保存(&S)"
        Me.ToolTip1.SetToolTip(Me.Button5, "")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button10.Location = New System.Drawing.Point(447, 1)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(97, 23)
        Me.Button10.TabIndex = 10
        Me.Button10.Text = "取消(&C)"
        Me.ToolTip1.SetToolTip(Me.Button10, "")
        Me.Button10.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(614, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(168, 16)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "开启停留高亮"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 458)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "选择分组汇总号码"
        '
        'ResultLabel
        '
        Me.ResultLabel.AutoSize = True
        Me.ResultLabel.Location = New System.Drawing.Point(145, 458)
        Me.ResultLabel.Name = "YXSL"
        Me.ResultLabel.Size = New System.Drawing.Size(23, 12)
        Me.ResultLabel.TabIndex = 9
        Me.ResultLabel.Text = ""
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(252, 14)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(64, 29)
        Me.Button13.TabIndex = 23
        Me.Button13.Text = "解除(&J)"
        Me.ToolTip1.SetToolTip(Me.Button13, "")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(126, 54)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox5.TabIndex = 22
        Me.CheckBox5.Text = "显示行列汇总公式"
        Me.ToolTip1.SetToolTip(Me.CheckBox5, "")
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'SecondTextBox
        '
        Me.SecondTextBox.Location = New System.Drawing.Point(204, 27)
        Me.SecondTextBox.Name = "TT2"
        Me.SecondTextBox.Size = New System.Drawing.Size(42, 21)
        Me.SecondTextBox.TabIndex = 21
        Me.SecondTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SecondCheckBox
        '
        Me.SecondCheckBox.AutoSize = True
        Me.SecondCheckBox.Location = New System.Drawing.Point(6, 32)
        Me.SecondCheckBox.Name = "TC2"
        Me.SecondCheckBox.Size = New System.Drawing.Size(198, 16)
        Me.SecondCheckBox.TabIndex = 20
        Me.SecondCheckBox.Text = "数据不加表体边框，仅加表头边框"
        Me.SecondCheckBox.UseVisualStyleBackColor = True
        '
        'FirstTextBox
        '
        Me.FirstTextBox.Location = New System.Drawing.Point(204, 4)
        Me.FirstTextBox.Name = "TT1"
        Me.FirstTextBox.Size = New System.Drawing.Size(42, 21)
        Me.FirstTextBox.TabIndex = 19
        Me.FirstTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FirstCheckBox
        '
        Me.FirstCheckBox.AutoSize = True
        Me.FirstCheckBox.Location = New System.Drawing.Point(6, 9)
        Me.FirstCheckBox.Name = "TC1"
        Me.FirstCheckBox.Size = New System.Drawing.Size(198, 16)
        Me.FirstCheckBox.TabIndex = 18
        Me.FirstCheckBox.Text = "隐藏列"
        Me.FirstCheckBox.UseVisualStyleBackColor = True
        '
        'ZhbCheckBox
        '
        Me.ZhbCheckBox.AutoSize = True
        Me.ZhbCheckBox.Checked = True
        Me.ZhbCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ZhbCheckBox.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ZhbCheckBox.Location = New System.Drawing.Point(28, 54)
        Me.ZhbCheckBox.Name = "chkZHB"
        Me.ZhbCheckBox.Size = New System.Drawing.Size(84, 16)
        Me.ZhbCheckBox.TabIndex = 17
        Me.ZhbCheckBox.Text = "转换数据透视表"
        Me.ToolTip1.SetToolTip(Me.ZhbCheckBox, "")
        Me.ZhbCheckBox.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = ""
        '
        'Button12
        '
        Me.Button12.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button12.Location = New System.Drawing.Point(445, 455)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(76, 23)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "取消(&C)"
        Me.ToolTip1.SetToolTip(Me.Button12, "")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'cOnlySelection
        '
        Me.cOnlySelection.AutoSize = True
        Me.cOnlySelection.Location = New System.Drawing.Point(147, 5)
        Me.cOnlySelection.Name = "cOnlySelection"
        Me.cOnlySelection.Size = New System.Drawing.Size(180, 16)
        Me.cOnlySelection.TabIndex = 12
        Me.cOnlySelection.Text = "仅对选中单元格范围处理"
        Me.ToolTip1.SetToolTip(Me.cOnlySelection, "")
        Me.cOnlySelection.UseVisualStyleBackColor = True
        '
        'cOnlyVisible
        '
        Me.cOnlyVisible.AutoSize = True
        Me.cOnlyVisible.Location = New System.Drawing.Point(335, 5)
        Me.cOnlyVisible.Name = "cOnlyVisible"
        Me.cOnlyVisible.Size = New System.Drawing.Size(108, 16)
        Me.cOnlyVisible.TabIndex = 13
        Me.cOnlyVisible.Text = "分页处理"
        Me.ToolTip1.SetToolTip(Me.cOnlyVisible, "")
        Me.cOnlyVisible.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(246, 38)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(74, 28)
        Me.Button14.TabIndex = 24
        Me.Button14.Text = "全自动处理"
        Me.ToolTip1.SetToolTip(Me.Button14, "")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 25)
        Me.TabControl1.Location = New System.Drawing.Point(315, 342)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(336, 107)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.FirstTextBox)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.ZhbCheckBox)
        Me.TabPage1.Controls.Add(Me.CheckBox5)
        Me.TabPage1.Controls.Add(Me.FirstCheckBox)
        Me.TabPage1.Controls.Add(Me.SecondTextBox)
        Me.TabPage1.Controls.Add(Me.SecondCheckBox)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(328, 74)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "对齐名录"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.LkNumeric)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.OptionXS2)
        Me.TabPage2.Controls.Add(Me.OptionXS1)
        Me.TabPage2.Controls.Add(Me.chkLockZHB)
        Me.TabPage2.Controls.Add(Me.SxCheckBox)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Button14)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(328, 74)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "虚线分组"
        '
        'OptionXS2
        '
        Me.OptionXS2.AutoSize = True
        Me.OptionXS2.Checked = True
        Me.OptionXS2.Location = New System.Drawing.Point(247, 7)
        Me.OptionXS2.Name = "OptionXS2"
        Me.OptionXS2.Size = New System.Drawing.Size(71, 16)
        Me.OptionXS2.TabIndex = 30
        Me.OptionXS2.TabStop = True
        Me.OptionXS2.Text = "汇总横线"
        Me.OptionXS2.UseVisualStyleBackColor = True
        '
        'OptionXS1
        '
        Me.OptionXS1.AutoSize = True
        Me.OptionXS1.Location = New System.Drawing.Point(153, 7)
        Me.OptionXS1.Name = "OptionXS1"
        Me.OptionXS1.Size = New System.Drawing.Size(71, 16)
        Me.OptionXS1.TabIndex = 29
        Me.OptionXS1.Text = "小型虚线"
        Me.OptionXS1.UseVisualStyleBackColor = True
        '
        'chkLockZHB
        '
        Me.chkLockZHB.AutoSize = True
        Me.chkLockZHB.Checked = True
        Me.chkLockZHB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLockZHB.Enabled = False
        Me.chkLockZHB.Location = New System.Drawing.Point(153, 28)
        Me.chkLockZHB.Name = "chkLockZHB"
        Me.chkLockZHB.Size = New System.Drawing.Size(84, 16)
        Me.chkLockZHB.TabIndex = 28
        Me.chkLockZHB.Text = "保护透视数据列宽"
        Me.chkLockZHB.UseVisualStyleBackColor = True
        '
        'SxCheckBox
        '
        Me.SxCheckBox.AutoSize = True
        Me.SxCheckBox.Checked = True
        Me.SxCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SxCheckBox.Location = New System.Drawing.Point(7, 28)
        Me.SxCheckBox.Name = "chkSX"
        Me.SxCheckBox.Size = New System.Drawing.Size(144, 16)
        Me.SxCheckBox.TabIndex = 27
        Me.SxCheckBox.Text = "相同分组筛选下拉"
        Me.SxCheckBox.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 12)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "交叉值域范围"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "筛选样式"
        '
        'LkNumeric
        '
        Me.LkNumeric.Location = New System.Drawing.Point(75, 47)
        Me.LkNumeric.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.LkNumeric.Name = "nLK"
        Me.LkNumeric.Size = New System.Drawing.Size(45, 21)
        Me.LkNumeric.TabIndex = 32
        Me.LkNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LkNumeric.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(131, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 12)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "分组值域范围:"
        '
        'PictureSelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(653, 482)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cOnlyVisible)
        Me.Controls.Add(Me.cOnlySelection)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicListBox)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Style"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupLB.ResumeLayout(False)
        Me.GroupLB.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.LkNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PicListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents HighlightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupLB As System.Windows.Forms.GroupBox
    Friend WithEvents OptionBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionEleven As System.Windows.Forms.CheckBox
    Friend WithEvents OptionTwelve As System.Windows.Forms.CheckBox
    Friend WithEvents OptionSeventeen As System.Windows.Forms.CheckBox
    Friend WithEvents OptionTen As System.Windows.Forms.CheckBox
    Friend WithEvents OptionThirteen As System.Windows.Forms.CheckBox
    Friend WithEvents OptionBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionOne As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ZhbCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents cOnlySelection As System.Windows.Forms.CheckBox
    Friend WithEvents cOnlyVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents OptionXS2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionXS1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkLockZHB As System.Windows.Forms.CheckBox
    Friend WithEvents SxCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LkNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
End Namespace
