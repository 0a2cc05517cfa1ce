Namespace EXCEL必备工具箱
Partial Class JSVLOOKUP
    Inherits System.Windows.Forms.Form

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtR1 = New System.Windows.Forms.TextBox()
        Me.btnR1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtR3 = New System.Windows.Forms.TextBox()
        Me.btnR3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtR2 = New System.Windows.Forms.TextBox()
        Me.btnR2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tVR = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.bVR = New System.Windows.Forms.Button()
        Me.N2 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.N1 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DZlast = New System.Windows.Forms.RadioButton()
        Me.DZfirst = New System.Windows.Forms.RadioButton()
        Me.DZall = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.N2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 54)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(394, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "当在多个工作簿中 查找到多个符合条件的内容时："
        '
        'txtR1
        '
        Me.txtR1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtR1.Location = New System.Drawing.Point(412, 42)
        Me.txtR1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtR1.Name = "txtR1"
        Me.txtR1.ReadOnly = True
        Me.txtR1.Size = New System.Drawing.Size(254, 35)
        Me.txtR1.TabIndex = 5
        Me.txtR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnR1
        '
        Me.btnR1.Location = New System.Drawing.Point(678, 42)
        Me.btnR1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnR1.Name = "btnR1"
        Me.btnR1.Size = New System.Drawing.Size(40, 44)
        Me.btnR1.TabIndex = 6
        Me.btnR1.Text = "面板"
        Me.btnR1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtR1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnR1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 24)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(1090, 156)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "高级选项 （易失性公式！调整以下设置才会体现出此公式优势，否则不推荐使用）"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(744, 60)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(322, 24)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "空单元公示函数：( 0|#N/A|vlookup函数)    "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 112)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(658, 24)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "结构： {W1：*(W2|W3) | 1900-01-01 0:00 }"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(618, 84)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(442, 24)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "当 本工作簿中无匹配结果 时，则认为查找值并未出现在第二行查询中。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(620, 24)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(442, 24)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "当 本工作簿中无匹配结果 时，则认为查找值并未出现在第二行查询中。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font(My.Resources.VBLanguagePack.PMingLiU, 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 152)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(760, 24)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "（公式优势： 当多个工作表内输出单值后，可以直接下拉公式；无需重新指定工作簿）"
        '
        'txtR3
        '
        Me.txtR3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtR3.Location = New System.Drawing.Point(412, 78)
        Me.txtR3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtR3.Name = "txtR3"
        Me.txtR3.ReadOnly = True
        Me.txtR3.Size = New System.Drawing.Size(148, 35)
        Me.txtR3.TabIndex = 15
        Me.txtR3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnR3
        '
        Me.btnR3.Location = New System.Drawing.Point(568, 76)
        Me.btnR3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnR3.Name = "btnR3"
        Me.btnR3.Size = New System.Drawing.Size(40, 44)
        Me.btnR3.TabIndex = 16
        Me.btnR3.Text = "面板"
        Me.btnR3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 84)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(394, 24)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "（可以灵活使用 #N/A 封装： ）"
        '
        'txtR2
        '
        Me.txtR2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtR2.Location = New System.Drawing.Point(412, 16)
        Me.txtR2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtR2.Name = "txtR2"
        Me.txtR2.ReadOnly = True
        Me.txtR2.Size = New System.Drawing.Size(150, 35)
        Me.txtR2.TabIndex = 7
        Me.txtR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnR2
        '
        Me.btnR2.Location = New System.Drawing.Point(568, 14)
        Me.btnR2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnR2.Name = "btnR2"
        Me.btnR2.Size = New System.Drawing.Size(40, 44)
        Me.btnR2.TabIndex = 8
        Me.btnR2.Text = "面板"
        Me.btnR2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(346, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "提示：如果出现错误,将使用如下结构查找："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 636)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(766, 24)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "0----该结果行出现错误时， 使用此设置退而求其次 1----该结果行出现错误时，🐥 使用 " &
    "vlookup 函数查找"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(326, 760)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(202, 68)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "输入值，设置W1和W2"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(26, 760)
        Me.Button4.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(164, 68)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "单元格批量替换 ‘输出列表’ 中使用 ’结构：未运行 {{***}}{{###}}' 的单元格"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(850, 760)
        Me.Button5.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(164, 68)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "切换 搜索结果 字体颜色 由白色 全部 改为 灰色"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 728)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1078, 20)
        Me.ProgressBar1.TabIndex = 13
        Me.ProgressBar1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 684)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(874, 24)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "所有替代出错单元格，将全部使用 {W1：*(W2|W3) | 此处设置 vlookup 函数运算结果}"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 458)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox3.Size = New System.Drawing.Size(1080, 82)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(810, 30)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(185, 28)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "使用上一页输出面板"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(584, 30)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(137, 28)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "输出在单元格"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(318, 34)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(185, 28)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "新建工作表 全部输出"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 38)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(274, 24)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "（有文本则不公示，空单元则公示。）"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(624, 760)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(164, 68)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "运算 ‘输出列表’ 搜索结果"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(138, 25)
        Me.TabControl1.Location = New System.Drawing.Point(6, 194)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1090, 270)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.tVR)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.bVR)
        Me.TabPage1.Controls.Add(Me.N2)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.N1)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Location = New System.Drawing.Point(8, 33)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage1.Size = New System.Drawing.Size(1074, 229)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "设置在多个工作簿中 指定值所对应的查找结果行列 规则"
        '
        'tVR
        '
        Me.tVR.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tVR.Location = New System.Drawing.Point(502, 12)
        Me.tVR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tVR.Name = "tVR"
        Me.tVR.ReadOnly = True
        Me.tVR.Size = New System.Drawing.Size(254, 35)
        Me.tVR.TabIndex = 5
        Me.tVR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(32, 166)
        Me.Label17.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(982, 24)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "使用第三页中文本框内的指定值 ， 在指定工作簿中 查找匹配结果行和列 代入本工作簿中的 W1 "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font(My.Resources.VBLanguagePack.PMingLiU, 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(32, 124)
        Me.Label16.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(857, 24)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "[W1:W2 | W2行vlookup函数结果]"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(888, 78)
        Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 24)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = " ）"
        '
        'bVR
        '
        Me.bVR.Location = New System.Drawing.Point(768, 12)
        Me.bVR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.bVR.Name = "bVR"
        Me.bVR.Size = New System.Drawing.Size(40, 44)
        Me.bVR.TabIndex = 6
        Me.bVR.Text = "面板"
        Me.bVR.UseVisualStyleBackColor = True
        '
        'N2
        '
        Me.N2.Location = New System.Drawing.Point(772, 68)
        Me.N2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.N2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.N2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N2.Name = "N2"
        Me.N2.Size = New System.Drawing.Size(102, 35)
        Me.N2.TabIndex = 10
        Me.N2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.N2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(430, 76)
        Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(322, 24)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "（公式优势： 当有多个工作簿时，只需修改这里）"
        '
        'N1
        '
        Me.N1.Location = New System.Drawing.Point(308, 68)
        Me.N1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.N1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.N1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N1.Name = "N1"
        Me.N1.Size = New System.Drawing.Size(102, 35)
        Me.N1.TabIndex = 8
        Me.N1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.N1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 76)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(274, 24)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "当 第三页中的文本框中有文本时 才能触发查找。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 22)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(466, 24)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "提示：# 如果查找结果单元格有文本则不会被替换。"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.btnR2)
        Me.TabPage2.Controls.Add(Me.txtR3)
        Me.TabPage2.Controls.Add(Me.txtR2)
        Me.TabPage2.Controls.Add(Me.btnR3)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(8, 33)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage2.Size = New System.Drawing.Size(1074, 229)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "获得结果"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DZlast)
        Me.GroupBox2.Controls.Add(Me.DZfirst)
        Me.GroupBox2.Controls.Add(Me.DZall)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 541)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(1080, 82)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        '
        'DZlast
        '
        Me.DZlast.AutoSize = True
        Me.DZlast.Location = New System.Drawing.Point(810, 30)
        Me.DZlast.Margin = New System.Windows.Forms.Padding(6)
        Me.DZlast.Name = "DZlast"
        Me.DZlast.Size = New System.Drawing.Size(209, 28)
        Me.DZlast.TabIndex = 3
        Me.DZlast.TabStop = True
        Me.DZlast.Text = "输出最后一个结果单元格"
        Me.DZlast.UseVisualStyleBackColor = True
        '
        'DZfirst
        '
        Me.DZfirst.AutoSize = True
        Me.DZfirst.Location = New System.Drawing.Point(584, 30)
        Me.DZfirst.Margin = New System.Windows.Forms.Padding(6)
        Me.DZfirst.Name = "DZfirst"
        Me.DZfirst.Size = New System.Drawing.Size(185, 28)
        Me.DZfirst.TabIndex = 2
        Me.DZfirst.TabStop = True
        Me.DZfirst.Text = "输出第一个结果单元格"
        Me.DZfirst.UseVisualStyleBackColor = True
        '
        'DZall
        '
        Me.DZall.AutoSize = True
        Me.DZall.Checked = True
        Me.DZall.Location = New System.Drawing.Point(318, 34)
        Me.DZall.Margin = New System.Windows.Forms.Padding(6)
        Me.DZall.Name = "DZall"
        Me.DZall.Size = New System.Drawing.Size(161, 28)
        Me.DZall.TabIndex = 1
        Me.DZall.TabStop = True
        Me.DZall.Text = "输出全部结果单元格"
        Me.DZall.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 38)
        Me.Label18.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(274, 24)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "使用下面文本框中指定工作簿中查找结果的触发是："
        '
        'JSVLOOKUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1103, 848)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "JSVLOOKUP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " 使用 VBA 技术 输出到 多个 工作表中 与 指定工作簿中 的查阅 匹配结果 （ 支 持" &
    " InputBox 和 单元格内表达式 ）"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.N2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnR2 As System.Windows.Forms.Button
    Friend WithEvents txtR2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnR3 As System.Windows.Forms.Button
    Friend WithEvents N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtR3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtR1 As System.Windows.Forms.TextBox
    Friend WithEvents N2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DZfirst As System.Windows.Forms.RadioButton
    Friend WithEvents DZall As System.Windows.Forms.RadioButton
    Friend WithEvents DZlast As System.Windows.Forms.RadioButton
    Friend WithEvents bVR As System.Windows.Forms.Button
    Friend WithEvents tVR As System.Windows.Forms.TextBox
    Friend WithEvents btnR1 As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
End Class
End Namespace
