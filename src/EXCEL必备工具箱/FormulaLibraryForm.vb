Namespace EXCEL必备工具箱
    Partial Public Class FormulaLibraryForm
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.RadioButton3 = New System.Windows.Forms.RadioButton()
            Me.RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.QueryButton = New System.Windows.Forms.Button()
            Me.BZ = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.SL = New System.Windows.Forms.Button()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.TextBox4 = New System.Windows.Forms.TextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.日期 = New System.Windows.Forms.TabPage()
            Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
            Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
            Me.转换不规范的日期字符串 = New System.Windows.Forms.LinkLabel()
            Me.计算某日期到月底的天数 = New System.Windows.Forms.LinkLabel()
            Me.计算两个日期相差天数 = New System.Windows.Forms.LinkLabel()
            Me.日期所属季度 = New System.Windows.Forms.LinkLabel()
            Me.字符 = New System.Windows.Forms.TabPage()
            Me.根据固定间隔符统计数量 = New System.Windows.Forms.LinkLabel()
            Me.从文本中逐个挑出数 = New System.Windows.Forms.LinkLabel()
            Me.根据固定间隔符取字符串 = New System.Windows.Forms.LinkLabel()
            Me.查找 = New System.Windows.Forms.TabPage()
            Me.单行转多行 = New System.Windows.Forms.LinkLabel()
            Me.根据名称匹配图片 = New System.Windows.Forms.LinkLabel()
            Me.合并单元格查询 = New System.Windows.Forms.LinkLabel()
            Me.Vlookup逆向查找 = New System.Windows.Forms.LinkLabel()
            Me.跨多个工作表查找和条件求和 = New System.Windows.Forms.LinkLabel()
            Me.查找最后一个非空单元格的值 = New System.Windows.Forms.LinkLabel()
            Me.中国式排名 = New System.Windows.Forms.LinkLabel()
            Me.多列转单列 = New System.Windows.Forms.LinkLabel()
            Me.单列转多列 = New System.Windows.Forms.LinkLabel()
            Me.双条件查找 = New System.Windows.Forms.LinkLabel()
            Me.根据简称查全称 = New System.Windows.Forms.LinkLabel()
            Me.提取唯一值 = New System.Windows.Forms.LinkLabel()
            Me.一对多查询 = New System.Windows.Forms.LinkLabel()
            Me.获取唯一值的个数 = New System.Windows.Forms.LinkLabel()
            Me.财税 = New System.Windows.Forms.TabPage()
            Me.银行卡号校验 = New System.Windows.Forms.LinkLabel()
            Me.个人所得税_2019年新版 = New System.Windows.Forms.LinkLabel()
            Me.个人所得税_2018年10至12月版 = New System.Windows.Forms.LinkLabel()
            Me.合并单元格求和 = New System.Windows.Forms.LinkLabel()
            Me.不足15分钟按15分钟计费 = New System.Windows.Forms.LinkLabel()
            Me.有错误值的数据求和 = New System.Windows.Forms.LinkLabel()
            Me.多列数据条件求和 = New System.Windows.Forms.LinkLabel()
            Me.只对可见值求和 = New System.Windows.Forms.LinkLabel()
            Me.小写金额转大写 = New System.Windows.Forms.LinkLabel()
            Me.个人所得税_2018年10月以前版 = New System.Windows.Forms.LinkLabel()
            Me.其他 = New System.Windows.Forms.TabPage()
            Me.分段计数或分段求和 = New System.Windows.Forms.LinkLabel()
            Me.生成下拉菜单 = New System.Windows.Forms.LinkLabel()
            Me.获取当前工作表名称 = New System.Windows.Forms.LinkLabel()
            Me.获取当前工作簿名称 = New System.Windows.Forms.LinkLabel()
            Me.身份证号15位升18位 = New System.Windows.Forms.LinkLabel()
            Me.从身份证提取信息 = New System.Windows.Forms.LinkLabel()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.TextBox3 = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.TC = New System.Windows.Forms.Button()
            Me.DQGN = New System.Windows.Forms.Label()
            Me.Label4x = New System.Windows.Forms.Label()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
            Me.度分秒转成度 = New System.Windows.Forms.LinkLabel()
            Me.GroupBox1.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.日期.SuspendLayout()
            Me.字符.SuspendLayout()
            Me.查找.SuspendLayout()
            Me.财税.SuspendLayout()
            Me.其他.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.SuspendLayout()
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.RadioButton2)
            Me.GroupBox1.Controls.Add(Me.RadioButton3)
            Me.GroupBox1.Controls.Add(Me.RadioButton1)
            Me.GroupBox1.Location = New System.Drawing.Point(14, 350)
            Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
            Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.GroupBox1.Size = New System.Drawing.Size(578, 92)
            Me.GroupBox1.TabIndex = 0
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = ResourceStrings.StringTable.GetString(365222)
            '
            'RadioButton2
            '
            Me.RadioButton2.AutoSize = True
            Me.RadioButton2.Location = New System.Drawing.Point(170, 36)
            Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.RadioButton2.Name = ResourceStrings.StringTable.GetString(1852)
            Me.RadioButton2.Size = New System.Drawing.Size(137, 28)
            Me.RadioButton2.TabIndex = 1
            Me.RadioButton2.TabStop = True
            Me.RadioButton2.Text = ResourceStrings.StringTable.GetString(365240)
            Me.RadioButton2.UseVisualStyleBackColor = True
            '
            'RadioButton3
            '
            Me.RadioButton3.AutoSize = True
            Me.RadioButton3.Location = New System.Drawing.Point(364, 36)
            Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.RadioButton3.Name = ResourceStrings.StringTable.GetString(47884)
            Me.RadioButton3.Size = New System.Drawing.Size(185, 28)
            Me.RadioButton3.TabIndex = 2
            Me.RadioButton3.TabStop = True
            Me.RadioButton3.Text = ResourceStrings.StringTable.GetString(365252)
            Me.RadioButton3.UseVisualStyleBackColor = True
            Me.RadioButton3.Visible = False
            '
            'RadioButton1
            '
            Me.RadioButton1.AutoSize = True
            Me.RadioButton1.Checked = True
            Me.RadioButton1.Location = New System.Drawing.Point(16, 36)
            Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.RadioButton1.Name = ResourceStrings.StringTable.GetString(1898)
            Me.RadioButton1.Size = New System.Drawing.Size(89, 28)
            Me.RadioButton1.TabIndex = 0
            Me.RadioButton1.TabStop = True
            Me.RadioButton1.Text = ResourceStrings.StringTable.GetString(39480)
            Me.RadioButton1.UseVisualStyleBackColor = True
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(22, 114)
            Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label1.Name = DirectCast(GetResourceString(4030), String)
            Me.Label1.Size = New System.Drawing.Size(178, 24)
            Me.Label1.TabIndex = 1
            Me.Label1.Text = DirectCast(GetResourceString(365268), String)
            '
            'Button1
            '
            Me.Button1.Location = New System.Drawing.Point(536, 104)
            Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.Button1.Name = DirectCast(GetResourceString(1710), String)
            Me.Button1.Size = New System.Drawing.Size(40, 44)
            Me.Button1.TabIndex = 4
            Me.Button1.Text = ResourceStrings.StringTable.GetString(39300)
            Me.ToolTip1.SetToolTip(Me.Button1, ResourceStrings.StringTable.GetString(365286))
            Me.Button1.UseVisualStyleBackColor = True
            '
            'TextBox1
            '
            Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.TextBox1.Location = New System.Drawing.Point(280, 108)
            Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.TextBox1.Name = ResourceStrings.StringTable.GetString(2202)
            Me.TextBox1.ReadOnly = True
            Me.TextBox1.Size = New System.Drawing.Size(226, 35)
            Me.TextBox1.TabIndex = 3
            Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'QueryButton
            '
            Me.QueryButton.Location = New System.Drawing.Point(16, 474)
            Me.QueryButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.QueryButton.Name = DirectCast(GetResourceString(365300), String)
            Me.QueryButton.Size = New System.Drawing.Size(124, 58)
            Me.QueryButton.TabIndex = 6
            Me.QueryButton.Text = ResourceStrings.StringTable.GetString(8620)
            Me.ToolTip1.SetToolTip(Me.QueryButton, DirectCast(GetResourceString(365308), String))
            Me.QueryButton.UseVisualStyleBackColor = True
            '
            'TC
            '
            Me.TC.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.TC.Location = New System.Drawing.Point(452, 474)
            Me.TC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.TC.Name = DirectCast(GetResourceString(365328), String)
            Me.TC.Size = New System.Drawing.Size(124, 58)
            Me.TC.TabIndex = 7
            Me.TC.Text = DirectCast(GetResourceString(86376), String)
            Me.ToolTip1.SetToolTip(Me.TC, ResourceStrings.StringTable.GetString(365336))
            Me.TC.UseVisualStyleBackColor = True
            '
            'Button2
            '
            Me.Button2.Location = New System.Drawing.Point(536, 162)
            Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.Button2.Name = ResourceStrings.StringTable.GetString(1744)
            Me.Button2.Size = New System.Drawing.Size(40, 44)
            Me.Button2.TabIndex = 10
            Me.Button2.Text = DirectCast(GetResourceString(39300), String)
            Me.ToolTip1.SetToolTip(Me.Button2, ResourceStrings.StringTable.GetString(365286))
            Me.Button2.UseVisualStyleBackColor = True
            Me.Button2.Visible = False
            '
            'TextBox2
            '
            Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.TextBox2.Location = New System.Drawing.Point(280, 162)
            Me.TextBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.TextBox2.Name = DirectCast(GetResourceString(9802), String)
            Me.TextBox2.ReadOnly = True
            Me.TextBox2.Size = New System.Drawing.Size(226, 35)
            Me.TextBox2.TabIndex = 9
            Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.TextBox2.Visible = False
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(22, 172)
            Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
            Me.Label2.Size = New System.Drawing.Size(178, 24)
            Me.Label2.TabIndex = 8
            Me.Label2.Text = ResourceStrings.StringTable.GetString(365268)
            Me.Label2.Visible = False
            '
            'BZ
            '
            Me.BZ.Location = New System.Drawing.Point(162, 474)
            Me.BZ.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.BZ.Name = DirectCast(GetResourceString(365356), String)
            Me.BZ.Size = New System.Drawing.Size(124, 58)
            Me.BZ.TabIndex = 11
            Me.BZ.Text = ResourceStrings.StringTable.GetString(5988)
            Me.ToolTip1.SetToolTip(Me.BZ, DirectCast(GetResourceString(365364), String))
            Me.BZ.UseVisualStyleBackColor = True
            '
            'Button4
            '
            Me.Button4.Location = New System.Drawing.Point(536, 262)
            Me.Button4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.Button4.Name = ResourceStrings.StringTable.GetString(15302)
            Me.Button4.Size = New System.Drawing.Size(40, 46)
            Me.Button4.TabIndex = 14
            Me.Button4.Text = ResourceStrings.StringTable.GetString(39300)
            Me.ToolTip1.SetToolTip(Me.Button4, DirectCast(GetResourceString(365394), String))
            Me.Button4.UseVisualStyleBackColor = True
            '
            'TextBox4
            '
            Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.TextBox4.Location = New System.Drawing.Point(320, 262)
            Me.TextBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.TextBox4.Name = DirectCast(GetResourceString(250126), String)
            Me.TextBox4.ReadOnly = True
            Me.TextBox4.Size = New System.Drawing.Size(186, 35)
            Me.TextBox4.TabIndex = 13
            Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(22, 272)
            Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
            Me.Label4.Size = New System.Drawing.Size(226, 24)
            Me.Label4.TabIndex = 12
            Me.Label4.Text = DirectCast(GetResourceString(365422), String)
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.日期)
            Me.TabControl1.Controls.Add(Me.字符)
            Me.TabControl1.Controls.Add(Me.查找)
            Me.TabControl1.Controls.Add(Me.财税)
            Me.TabControl1.Controls.Add(Me.其他)
            Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Default
            Me.TabControl1.ItemSize = New System.Drawing.Size(80, 30)
            Me.TabControl1.Location = New System.Drawing.Point(6, 4)
            Me.TabControl1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.TabControl1.Name = ResourceStrings.StringTable.GetString(11088)
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(502, 560)
            Me.TabControl1.TabIndex = 15
            '
            '日期
            '
            Me.日期.Controls.Add(Me.LinkLabel3)
            Me.日期.Controls.Add(Me.LinkLabel2)
            Me.日期.Controls.Add(Me.LinkLabel1)
            Me.日期.Controls.Add(Me.转换不规范的日期字符串)
            Me.日期.Controls.Add(Me.计算某日期到月底的天数)
            Me.日期.Controls.Add(Me.计算两个日期相差天数)
            Me.日期.Controls.Add(Me.日期所属季度)
            Me.日期.Location = New System.Drawing.Point(8, 38)
            Me.日期.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.日期.Name = DirectCast(GetResourceString(115854), String)
            Me.日期.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.日期.Size = New System.Drawing.Size(486, 514)
            Me.日期.TabIndex = 1
            Me.日期.Text = ResourceStrings.StringTable.GetString(115854)
            Me.日期.UseVisualStyleBackColor = True
            '
            'LinkLabel3
            '
            Me.LinkLabel3.AutoSize = True
            Me.LinkLabel3.Cursor = System.Windows.Forms.Cursors.Default
            Me.LinkLabel3.Location = New System.Drawing.Point(12, 364)
            Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.LinkLabel3.Name = ResourceStrings.StringTable.GetString(1100)
            Me.LinkLabel3.Size = New System.Drawing.Size(346, 24)
            Me.LinkLabel3.TabIndex = 8
            Me.LinkLabel3.TabStop = True
            Me.LinkLabel3.Text = ResourceStrings.StringTable.GetString(365444)
            Me.ToolTip1.SetToolTip(Me.LinkLabel3, DirectCast(GetResourceString(365476), String))
            '
            'LinkLabel2
            '
            Me.LinkLabel2.AutoSize = True
            Me.LinkLabel2.Cursor = System.Windows.Forms.Cursors.Default
            Me.LinkLabel2.Location = New System.Drawing.Point(12, 302)
            Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.LinkLabel2.Name = ResourceStrings.StringTable.GetString(1136)
            Me.LinkLabel2.Size = New System.Drawing.Size(202, 24)
            Me.LinkLabel2.TabIndex = 7
            Me.LinkLabel2.TabStop = True
            Me.LinkLabel2.Text = ResourceStrings.StringTable.GetString(365520)
            Me.ToolTip1.SetToolTip(Me.LinkLabel2, DirectCast(GetResourceString(365540), String))
            '
            'LinkLabel1
            '
            Me.LinkLabel1.AutoSize = True
            Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Default
            Me.LinkLabel1.Location = New System.Drawing.Point(12, 244)
            Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.LinkLabel1.Name = ResourceStrings.StringTable.GetString(1188)
            Me.LinkLabel1.Size = New System.Drawing.Size(154, 24)
            Me.LinkLabel1.TabIndex = 6
            Me.LinkLabel1.TabStop = True
            Me.LinkLabel1.Text = DirectCast(GetResourceString(365588), String)
            Me.ToolTip1.SetToolTip(Me.LinkLabel1, ResourceStrings.StringTable.GetString(365604))
            '
            '转换不规范的日期字符串
            '
            Me.转换不规范的日期字符串.AutoSize = True
            Me.转换不规范的日期字符串.Cursor = System.Windows.Forms.Cursors.Default
            Me.转换不规范的日期字符串.Location = New System.Drawing.Point(12, 182)
            Me.转换不规范的日期字符串.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.转换不规范的日期字符串.Name = ResourceStrings.StringTable.GetString(365648)
            Me.转换不规范的日期字符串.Size = New System.Drawing.Size(274, 24)
            Me.转换不规范的日期字符串.TabIndex = 5
            Me.转换不规范的日期字符串.TabStop = True
            Me.转换不规范的日期字符串.Text = ResourceStrings.StringTable.GetString(365648)
            Me.ToolTip1.SetToolTip(Me.转换不规范的日期字符串, ResourceStrings.StringTable.GetString(365674))
            '
            '计算某日期到月底的天数
            '
            Me.计算某日期到月底的天数.AutoSize = True
            Me.计算某日期到月底的天数.Cursor = System.Windows.Forms.Cursors.Default
            Me.计算某日期到月底的天数.Location = New System.Drawing.Point(12, 124)
            Me.计算某日期到月底的天数.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.计算某日期到月底的天数.Name = ResourceStrings.StringTable.GetString(365796)
            Me.计算某日期到月底的天数.Size = New System.Drawing.Size(274, 24)
            Me.计算某日期到月底的天数.TabIndex = 4
            Me.计算某日期到月底的天数.TabStop = True
            Me.计算某日期到月底的天数.Text = DirectCast(GetResourceString(365796), String)
            Me.ToolTip1.SetToolTip(Me.计算某日期到月底的天数, ResourceStrings.StringTable.GetString(365796))
            '
            '计算两个日期相差天数
            '
            Me.计算两个日期相差天数.AutoSize = True
            Me.计算两个日期相差天数.Cursor = System.Windows.Forms.Cursors.Default
            Me.计算两个日期相差天数.Location = New System.Drawing.Point(12, 72)
            Me.计算两个日期相差天数.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.计算两个日期相差天数.Name = ResourceStrings.StringTable.GetString(365822)
            Me.计算两个日期相差天数.Size = New System.Drawing.Size(250, 24)
            Me.计算两个日期相差天数.TabIndex = 3
            Me.计算两个日期相差天数.TabStop = True
            Me.计算两个日期相差天数.Text = ResourceStrings.StringTable.GetString(365822)
            Me.ToolTip1.SetToolTip(Me.计算两个日期相差天数, ResourceStrings.StringTable.GetString(365822))
            '
            '日期所属季度
            '
            Me.日期所属季度.AutoSize = True
            Me.日期所属季度.Cursor = System.Windows.Forms.Cursors.Default
            Me.日期所属季度.Location = New System.Drawing.Point(12, 26)
            Me.日期所属季度.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.日期所属季度.Name = ResourceStrings.StringTable.GetString(365846)
            Me.日期所属季度.Size = New System.Drawing.Size(154, 24)
            Me.日期所属季度.TabIndex = 2
            Me.日期所属季度.TabStop = True
            Me.日期所属季度.Text = ResourceStrings.StringTable.GetString(365846)
            Me.ToolTip1.SetToolTip(Me.日期所属季度, DirectCast(GetResourceString(365846), String))
            '
            '字符
            '
            Me.字符.Controls.Add(Me.根据固定间隔符统计数量)
            Me.字符.Controls.Add(Me.从文本中逐个挑出数)
            Me.字符.Controls.Add(Me.根据固定间隔符取字符串)
            Me.字符.Location = New System.Drawing.Point(8, 38)
            Me.字符.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.字符.Name = ResourceStrings.StringTable.GetString(365862)
            Me.字符.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.字符.Size = New System.Drawing.Size(486, 514)
            Me.字符.TabIndex = 0
            Me.字符.Text = DirectCast(GetResourceString(365862), String)
            Me.字符.UseVisualStyleBackColor = True
            '
            '根据固定间隔符统计数量
            '
            Me.根据固定间隔符统计数量.AutoSize = True
            Me.根据固定间隔符统计数量.Cursor = System.Windows.Forms.Cursors.Default
            Me.根据固定间隔符统计数量.Location = New System.Drawing.Point(12, 102)
            Me.根据固定间隔符统计数量.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.根据固定间隔符统计数量.Name = ResourceStrings.StringTable.GetString(365870)
            Me.根据固定间隔符统计数量.Size = New System.Drawing.Size(274, 24)
            Me.根据固定间隔符统计数量.TabIndex = 8
            Me.根据固定间隔符统计数量.TabStop = True
            Me.根据固定间隔符统计数量.Text = DirectCast(GetResourceString(365870), String)
            Me.ToolTip1.SetToolTip(Me.根据固定间隔符统计数量, DirectCast(GetResourceString(365870), String))
            '
            '从文本中逐个挑出数
            '
            Me.从文本中逐个挑出数.AutoSize = True
            Me.从文本中逐个挑出数.Cursor = System.Windows.Forms.Cursors.Default
            Me.从文本中逐个挑出数.Location = New System.Drawing.Point(12, 182)
            Me.从文本中逐个挑出数.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.从文本中逐个挑出数.Name = DirectCast(GetResourceString(365896), String)
            Me.从文本中逐个挑出数.Size = New System.Drawing.Size(226, 24)
            Me.从文本中逐个挑出数.TabIndex = 7
            Me.从文本中逐个挑出数.TabStop = True
            Me.从文本中逐个挑出数.Text = DirectCast(GetResourceString(365896), String)
            Me.ToolTip1.SetToolTip(Me.从文本中逐个挑出数, DirectCast(GetResourceString(365918), String))
            '
            '根据固定间隔符取字符串
            '
            Me.根据固定间隔符取字符串.AutoSize = True
            Me.根据固定间隔符取字符串.Cursor = System.Windows.Forms.Cursors.Default
            Me.根据固定间隔符取字符串.Location = New System.Drawing.Point(10, 34)
            Me.根据固定间隔符取字符串.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.根据固定间隔符取字符串.Name = ResourceStrings.StringTable.GetString(366022)
            Me.根据固定间隔符取字符串.Size = New System.Drawing.Size(274, 24)
            Me.根据固定间隔符取字符串.TabIndex = 5
            Me.根据固定间隔符取字符串.TabStop = True
            Me.根据固定间隔符取字符串.Text = ResourceStrings.StringTable.GetString(366022)
            Me.ToolTip1.SetToolTip(Me.根据固定间隔符取字符串, ResourceStrings.StringTable.GetString(366022))
            '
            '查找
            '
            Me.查找.Controls.Add(Me.单行转多行)
            Me.查找.Controls.Add(Me.根据名称匹配图片)
            Me.查找.Controls.Add(Me.合并单元格查询)
            Me.查找.Controls.Add(Me.Vlookup逆向查找)
            Me.查找.Controls.Add(Me.跨多个工作表查找和条件求和)
            Me.查找.Controls.Add(Me.查找最后一个非空单元格的值)
            Me.查找.Controls.Add(Me.中国式排名)
            Me.查找.Controls.Add(Me.多列转单列)
            Me.查找.Controls.Add(Me.单列转多列)
            Me.查找.Controls.Add(Me.双条件查找)
            Me.查找.Controls.Add(Me.根据简称查全称)
            Me.查找.Controls.Add(Me.提取唯一值)
            Me.查找.Controls.Add(Me.一对多查询)
            Me.查找.Controls.Add(Me.获取唯一值的个数)
            Me.查找.Location = New System.Drawing.Point(8, 38)
            Me.查找.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.查找.Name = ResourceStrings.StringTable.GetString(366048)
            Me.查找.Size = New System.Drawing.Size(486, 514)
            Me.查找.TabIndex = 2
            Me.查找.Text = ResourceStrings.StringTable.GetString(366048)
            Me.查找.UseVisualStyleBackColor = True
            '
            '单行转多行
            '
            Me.单行转多行.AutoSize = True
            Me.单行转多行.Cursor = System.Windows.Forms.Cursors.Default
            Me.单行转多行.Location = New System.Drawing.Point(200, 190)
            Me.单行转多行.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.单行转多行.Name = DirectCast(GetResourceString(366056), String)
            Me.单行转多行.Size = New System.Drawing.Size(130, 24)
            Me.单行转多行.TabIndex = 19
            Me.单行转多行.TabStop = True
            Me.单行转多行.Text = ResourceStrings.StringTable.GetString(366056)
            Me.ToolTip1.SetToolTip(Me.单行转多行, ResourceStrings.StringTable.GetString(366056))
            '
            '根据名称匹配图片
            '
            Me.根据名称匹配图片.AutoSize = True
            Me.根据名称匹配图片.Cursor = System.Windows.Forms.Cursors.Default
            Me.根据名称匹配图片.Location = New System.Drawing.Point(10, 458)
            Me.根据名称匹配图片.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.根据名称匹配图片.Name = DirectCast(GetResourceString(366070), String)
            Me.根据名称匹配图片.Size = New System.Drawing.Size(202, 24)
            Me.根据名称匹配图片.TabIndex = 18
            Me.根据名称匹配图片.TabStop = True
            Me.根据名称匹配图片.Text = ResourceStrings.StringTable.GetString(366070)
            Me.ToolTip1.SetToolTip(Me.根据名称匹配图片, ResourceStrings.StringTable.GetString(366090))
            '
            '合并单元格查询
            '
            Me.合并单元格查询.AutoSize = True
            Me.合并单元格查询.Cursor = System.Windows.Forms.Cursors.Default
            Me.合并单元格查询.Location = New System.Drawing.Point(244, 386)
            Me.合并单元格查询.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.合并单元格查询.Name = ResourceStrings.StringTable.GetString(366188)
            Me.合并单元格查询.Size = New System.Drawing.Size(178, 24)
            Me.合并单元格查询.TabIndex = 17
            Me.合并单元格查询.TabStop = True
            Me.合并单元格查询.Text = ResourceStrings.StringTable.GetString(366188)
            Me.ToolTip1.SetToolTip(Me.合并单元格查询, DirectCast(GetResourceString(366206), String))
            '
            'Vlookup逆向查找
            '
            Me.Vlookup逆向查找.AutoSize = True
            Me.Vlookup逆向查找.Cursor = System.Windows.Forms.Cursors.Default
            Me.Vlookup逆向查找.Location = New System.Drawing.Point(10, 386)
            Me.Vlookup逆向查找.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Vlookup逆向查找.Name = ResourceStrings.StringTable.GetString(366242)
            Me.Vlookup逆向查找.Size = New System.Drawing.Size(190, 24)
            Me.Vlookup逆向查找.TabIndex = 16
            Me.Vlookup逆向查找.TabStop = True
            Me.Vlookup逆向查找.Text = DirectCast(GetResourceString(366242), String)
            Me.ToolTip1.SetToolTip(Me.Vlookup逆向查找, DirectCast(GetResourceString(366268), String))
            '
            '跨多个工作表查找和条件求和
            '
            Me.跨多个工作表查找和条件求和.AutoSize = True
            Me.跨多个工作表查找和条件求和.Cursor = System.Windows.Forms.Cursors.Default
            Me.跨多个工作表查找和条件求和.Location = New System.Drawing.Point(10, 334)
            Me.跨多个工作表查找和条件求和.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.跨多个工作表查找和条件求和.Name = DirectCast(GetResourceString(366382), String)
            Me.跨多个工作表查找和条件求和.Size = New System.Drawing.Size(322, 24)
            Me.跨多个工作表查找和条件求和.TabIndex = 15
            Me.跨多个工作表查找和条件求和.TabStop = True
            Me.跨多个工作表查找和条件求和.Text = ResourceStrings.StringTable.GetString(366382)
            Me.ToolTip1.SetToolTip(Me.跨多个工作表查找和条件求和, DirectCast(GetResourceString(366412), String))
            '
            '查找最后一个非空单元格的值
            '
            Me.查找最后一个非空单元格的值.AutoSize = True
            Me.查找最后一个非空单元格的值.Cursor = System.Windows.Forms.Cursors.Default
            Me.查找最后一个非空单元格的值.Location = New System.Drawing.Point(10, 286)
            Me.查找最后一个非空单元格的值.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.查找最后一个非空单元格的值.Name = DirectCast(GetResourceString(366494), String)
            Me.查找最后一个非空单元格的值.Size = New System.Drawing.Size(322, 24)
            Me.查找最后一个非空单元格的值.TabIndex = 14
            Me.查找最后一个非空单元格的值.TabStop = True
            Me.查找最后一个非空单元格的值.Text = ResourceStrings.StringTable.GetString(366494)
            Me.ToolTip1.SetToolTip(Me.查找最后一个非空单元格的值, DirectCast(GetResourceString(366524), String))
            '
            '中国式排名
            '
            Me.中国式排名.AutoSize = True
            Me.中国式排名.Cursor = System.Windows.Forms.Cursors.Default
            Me.中国式排名.Location = New System.Drawing.Point(202, 234)
            Me.中国式排名.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.中国式排名.Name = ResourceStrings.StringTable.GetString(366632)
            Me.中国式排名.Size = New System.Drawing.Size(130, 24)
            Me.中国式排名.TabIndex = 13
            Me.中国式排名.TabStop = True
            Me.中国式排名.Text = ResourceStrings.StringTable.GetString(366632)
            Me.ToolTip1.SetToolTip(Me.中国式排名, DirectCast(GetResourceString(366646), String))
            '
            '多列转单列
            '
            Me.多列转单列.AutoSize = True
            Me.多列转单列.Cursor = System.Windows.Forms.Cursors.Default
            Me.多列转单列.Location = New System.Drawing.Point(10, 144)
            Me.多列转单列.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.多列转单列.Name = ResourceStrings.StringTable.GetString(366682)
            Me.多列转单列.Size = New System.Drawing.Size(130, 24)
            Me.多列转单列.TabIndex = 12
            Me.多列转单列.TabStop = True
            Me.多列转单列.Text = DirectCast(GetResourceString(366682), String)
            Me.ToolTip1.SetToolTip(Me.多列转单列, ResourceStrings.StringTable.GetString(366682))
            '
            '单列转多列
            '
            Me.单列转多列.AutoSize = True
            Me.单列转多列.Cursor = System.Windows.Forms.Cursors.Default
            Me.单列转多列.Location = New System.Drawing.Point(10, 192)
            Me.单列转多列.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.单列转多列.Name = DirectCast(GetResourceString(366696), String)
            Me.单列转多列.Size = New System.Drawing.Size(130, 24)
            Me.单列转多列.TabIndex = 11
            Me.单列转多列.TabStop = True
            Me.单列转多列.Text = ResourceStrings.StringTable.GetString(366696)
            Me.ToolTip1.SetToolTip(Me.单列转多列, DirectCast(GetResourceString(366696), String))
            '
            '双条件查找
            '
            Me.双条件查找.AutoSize = True
            Me.双条件查找.Cursor = System.Windows.Forms.Cursors.Default
            Me.双条件查找.Location = New System.Drawing.Point(200, 84)
            Me.双条件查找.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.双条件查找.Name = ResourceStrings.StringTable.GetString(366710)
            Me.双条件查找.Size = New System.Drawing.Size(130, 24)
            Me.双条件查找.TabIndex = 10
            Me.双条件查找.TabStop = True
            Me.双条件查找.Text = ResourceStrings.StringTable.GetString(366710)
            Me.ToolTip1.SetToolTip(Me.双条件查找, ResourceStrings.StringTable.GetString(366724))
            '
            '根据简称查全称
            '
            Me.根据简称查全称.AutoSize = True
            Me.根据简称查全称.Cursor = System.Windows.Forms.Cursors.Default
            Me.根据简称查全称.Location = New System.Drawing.Point(10, 234)
            Me.根据简称查全称.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.根据简称查全称.Name = DirectCast(GetResourceString(366762), String)
            Me.根据简称查全称.Size = New System.Drawing.Size(178, 24)
            Me.根据简称查全称.TabIndex = 9
            Me.根据简称查全称.TabStop = True
            Me.根据简称查全称.Text = ResourceStrings.StringTable.GetString(366762)
            Me.ToolTip1.SetToolTip(Me.根据简称查全称, DirectCast(GetResourceString(366762), String))
            '
            '提取唯一值
            '
            Me.提取唯一值.AutoSize = True
            Me.提取唯一值.Cursor = System.Windows.Forms.Cursors.Default
            Me.提取唯一值.Location = New System.Drawing.Point(244, 28)
            Me.提取唯一值.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.提取唯一值.Name = ResourceStrings.StringTable.GetString(366780)
            Me.提取唯一值.Size = New System.Drawing.Size(130, 24)
            Me.提取唯一值.TabIndex = 8
            Me.提取唯一值.TabStop = True
            Me.提取唯一值.Text = DirectCast(GetResourceString(366780), String)
            Me.ToolTip1.SetToolTip(Me.提取唯一值, DirectCast(GetResourceString(366794), String))
            '
            '一对多查询
            '
            Me.一对多查询.AutoSize = True
            Me.一对多查询.Cursor = System.Windows.Forms.Cursors.Default
            Me.一对多查询.Location = New System.Drawing.Point(10, 84)
            Me.一对多查询.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.一对多查询.Name = ResourceStrings.StringTable.GetString(366822)
            Me.一对多查询.Size = New System.Drawing.Size(130, 24)
            Me.一对多查询.TabIndex = 7
            Me.一对多查询.TabStop = True
            Me.一对多查询.Text = ResourceStrings.StringTable.GetString(366822)
            Me.ToolTip1.SetToolTip(Me.一对多查询, ResourceStrings.StringTable.GetString(366836))
            '
            '获取唯一值的个数
            '
            Me.获取唯一值的个数.AutoSize = True
            Me.获取唯一值的个数.Cursor = System.Windows.Forms.Cursors.Default
            Me.获取唯一值的个数.Location = New System.Drawing.Point(10, 28)
            Me.获取唯一值的个数.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.获取唯一值的个数.Name = ResourceStrings.StringTable.GetString(366872)
            Me.获取唯一值的个数.Size = New System.Drawing.Size(202, 24)
            Me.获取唯一值的个数.TabIndex = 6
            Me.获取唯一值的个数.TabStop = True
            Me.获取唯一值的个数.Text = ResourceStrings.StringTable.GetString(366872)
            Me.ToolTip1.SetToolTip(Me.获取唯一值的个数, DirectCast(GetResourceString(366872), String))
            '
            '财税
            '
            Me.财税.Controls.Add(Me.银行卡号校验)
            Me.财税.Controls.Add(Me.个人所得税_2019年新版)
            Me.财税.Controls.Add(Me.个人所得税_2018年10至12月版)
            Me.财税.Controls.Add(Me.合并单元格求和)
            Me.财税.Controls.Add(Me.不足15分钟按15分钟计费)
            Me.财税.Controls.Add(Me.有错误值的数据求和)
            Me.财税.Controls.Add(Me.多列数据条件求和)
            Me.财税.Controls.Add(Me.只对可见值求和)
            Me.财税.Controls.Add(Me.小写金额转大写)
            Me.财税.Controls.Add(Me.个人所得税_2018年10月以前版)
            Me.财税.Location = New System.Drawing.Point(8, 38)
            Me.财税.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.财税.Name = DirectCast(GetResourceString(366892), String)
            Me.财税.Size = New System.Drawing.Size(486, 514)
            Me.财税.TabIndex = 3
            Me.财税.Text = ResourceStrings.StringTable.GetString(366892)
            Me.财税.UseVisualStyleBackColor = True
            '
            '银行卡号校验
            '
            Me.银行卡号校验.AutoSize = True
            Me.银行卡号校验.Cursor = System.Windows.Forms.Cursors.Default
            Me.银行卡号校验.Location = New System.Drawing.Point(14, 152)
            Me.银行卡号校验.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.银行卡号校验.Name = DirectCast(GetResourceString(177040), String)
            Me.银行卡号校验.Size = New System.Drawing.Size(154, 24)
            Me.银行卡号校验.TabIndex = 21
            Me.银行卡号校验.TabStop = True
            Me.银行卡号校验.Text = DirectCast(GetResourceString(177040), String)
            Me.ToolTip1.SetToolTip(Me.银行卡号校验, ResourceStrings.StringTable.GetString(366900))
            '
            '个人所得税_2019年新版
            '
            Me.个人所得税_2019年新版.AutoSize = True
            Me.个人所得税_2019年新版.Cursor = System.Windows.Forms.Cursors.Default
            Me.个人所得税_2019年新版.Location = New System.Drawing.Point(14, 14)
            Me.个人所得税_2019年新版.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.个人所得税_2019年新版.Name = DirectCast(GetResourceString(367160), String)
            Me.个人所得税_2019年新版.Size = New System.Drawing.Size(262, 24)
            Me.个人所得税_2019年新版.TabIndex = 20
            Me.个人所得税_2019年新版.TabStop = True
            Me.个人所得税_2019年新版.Text = DirectCast(GetResourceString(367160), String)
            Me.ToolTip1.SetToolTip(Me.个人所得税_2019年新版, ResourceStrings.StringTable.GetString(367190))
            '
            '个人所得税_2018年10至12月版
            '
            Me.个人所得税_2018年10至12月版.AutoSize = True
            Me.个人所得税_2018年10至12月版.Cursor = System.Windows.Forms.Cursors.Default
            Me.个人所得税_2018年10至12月版.Location = New System.Drawing.Point(10, 60)
            Me.个人所得税_2018年10至12月版.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.个人所得税_2018年10至12月版.Name = ResourceStrings.StringTable.GetString(367330)
            Me.个人所得税_2018年10至12月版.Size = New System.Drawing.Size(334, 24)
            Me.个人所得税_2018年10至12月版.TabIndex = 19
            Me.个人所得税_2018年10至12月版.TabStop = True
            Me.个人所得税_2018年10至12月版.Text = DirectCast(GetResourceString(367330), String)
            Me.ToolTip1.SetToolTip(Me.个人所得税_2018年10至12月版, ResourceStrings.StringTable.GetString(367190))
            '
            '合并单元格求和
            '
            Me.合并单元格求和.AutoSize = True
            Me.合并单元格求和.Cursor = System.Windows.Forms.Cursors.Default
            Me.合并单元格求和.Location = New System.Drawing.Point(10, 456)
            Me.合并单元格求和.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.合并单元格求和.Name = DirectCast(GetResourceString(367370), String)
            Me.合并单元格求和.Size = New System.Drawing.Size(178, 24)
            Me.合并单元格求和.TabIndex = 18
            Me.合并单元格求和.TabStop = True
            Me.合并单元格求和.Text = DirectCast(GetResourceString(367370), String)
            Me.ToolTip1.SetToolTip(Me.合并单元格求和, ResourceStrings.StringTable.GetString(367388))
            '
            '不足15分钟按15分钟计费
            '
            Me.不足15分钟按15分钟计费.AutoSize = True
            Me.不足15分钟按15分钟计费.Cursor = System.Windows.Forms.Cursors.Default
            Me.不足15分钟按15分钟计费.Location = New System.Drawing.Point(10, 412)
            Me.不足15分钟按15分钟计费.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.不足15分钟按15分钟计费.Name = ResourceStrings.StringTable.GetString(367454)
            Me.不足15分钟按15分钟计费.Size = New System.Drawing.Size(274, 24)
            Me.不足15分钟按15分钟计费.TabIndex = 10
            Me.不足15分钟按15分钟计费.TabStop = True
            Me.不足15分钟按15分钟计费.Text = ResourceStrings.StringTable.GetString(367454)
            Me.ToolTip1.SetToolTip(Me.不足15分钟按15分钟计费, DirectCast(GetResourceString(367484), String))
            '
            '有错误值的数据求和
            '
            Me.有错误值的数据求和.AutoSize = True
            Me.有错误值的数据求和.Cursor = System.Windows.Forms.Cursors.Default
            Me.有错误值的数据求和.Location = New System.Drawing.Point(10, 356)
            Me.有错误值的数据求和.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.有错误值的数据求和.Name = ResourceStrings.StringTable.GetString(367588)
            Me.有错误值的数据求和.Size = New System.Drawing.Size(226, 24)
            Me.有错误值的数据求和.TabIndex = 9
            Me.有错误值的数据求和.TabStop = True
            Me.有错误值的数据求和.Text = DirectCast(GetResourceString(367588), String)
            Me.ToolTip1.SetToolTip(Me.有错误值的数据求和, DirectCast(GetResourceString(367610), String))
            '
            '多列数据条件求和
            '
            Me.多列数据条件求和.AutoSize = True
            Me.多列数据条件求和.Cursor = System.Windows.Forms.Cursors.Default
            Me.多列数据条件求和.Location = New System.Drawing.Point(10, 306)
            Me.多列数据条件求和.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.多列数据条件求和.Name = ResourceStrings.StringTable.GetString(367692)
            Me.多列数据条件求和.Size = New System.Drawing.Size(202, 24)
            Me.多列数据条件求和.TabIndex = 8
            Me.多列数据条件求和.TabStop = True
            Me.多列数据条件求和.Text = ResourceStrings.StringTable.GetString(367692)
            Me.ToolTip1.SetToolTip(Me.多列数据条件求和, ResourceStrings.StringTable.GetString(367712))
            '
            '只对可见值求和
            '
            Me.只对可见值求和.AutoSize = True
            Me.只对可见值求和.Cursor = System.Windows.Forms.Cursors.Default
            Me.只对可见值求和.Location = New System.Drawing.Point(10, 252)
            Me.只对可见值求和.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.只对可见值求和.Name = DirectCast(GetResourceString(367818), String)
            Me.只对可见值求和.Size = New System.Drawing.Size(178, 24)
            Me.只对可见值求和.TabIndex = 7
            Me.只对可见值求和.TabStop = True
            Me.只对可见值求和.Text = DirectCast(GetResourceString(367818), String)
            Me.ToolTip1.SetToolTip(Me.只对可见值求和, DirectCast(GetResourceString(367836), String))
            '
            '小写金额转大写
            '
            Me.小写金额转大写.AutoSize = True
            Me.小写金额转大写.Cursor = System.Windows.Forms.Cursors.Default
            Me.小写金额转大写.Location = New System.Drawing.Point(10, 202)
            Me.小写金额转大写.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.小写金额转大写.Name = DirectCast(GetResourceString(367892), String)
            Me.小写金额转大写.Size = New System.Drawing.Size(178, 24)
            Me.小写金额转大写.TabIndex = 1
            Me.小写金额转大写.TabStop = True
            Me.小写金额转大写.Text = ResourceStrings.StringTable.GetString(367892)
            Me.ToolTip1.SetToolTip(Me.小写金额转大写, ResourceStrings.StringTable.GetString(367910))
            '
            '个人所得税_2018年10月以前版
            '
            Me.个人所得税_2018年10月以前版.AutoSize = True
            Me.个人所得税_2018年10月以前版.Cursor = System.Windows.Forms.Cursors.Default
            Me.个人所得税_2018年10月以前版.Location = New System.Drawing.Point(14, 104)
            Me.个人所得税_2018年10月以前版.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.个人所得税_2018年10月以前版.Name = ResourceStrings.StringTable.GetString(368018)
            Me.个人所得税_2018年10月以前版.Size = New System.Drawing.Size(334, 24)
            Me.个人所得税_2018年10月以前版.TabIndex = 1
            Me.个人所得税_2018年10月以前版.TabStop = True
            Me.个人所得税_2018年10月以前版.Text = DirectCast(GetResourceString(368018), String)
            Me.ToolTip1.SetToolTip(Me.个人所得税_2018年10月以前版, DirectCast(GetResourceString(367190), String))
            '
            '其他
            '
            Me.其他.Controls.Add(Me.度分秒转成度)
            Me.其他.Controls.Add(Me.分段计数或分段求和)
            Me.其他.Controls.Add(Me.生成下拉菜单)
            Me.其他.Controls.Add(Me.获取当前工作表名称)
            Me.其他.Controls.Add(Me.获取当前工作簿名称)
            Me.其他.Controls.Add(Me.身份证号15位升18位)
            Me.其他.Controls.Add(Me.从身份证提取信息)
            Me.其他.Location = New System.Drawing.Point(8, 38)
            Me.其他.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.其他.Name = DirectCast(GetResourceString(194960), String)
            Me.其他.Size = New System.Drawing.Size(486, 514)
            Me.其他.TabIndex = 4
            Me.其他.Text = ResourceStrings.StringTable.GetString(194960)
            Me.其他.UseVisualStyleBackColor = True
            '
            '分段计数或分段求和
            '
            Me.分段计数或分段求和.AutoSize = True
            Me.分段计数或分段求和.Cursor = System.Windows.Forms.Cursors.Default
            Me.分段计数或分段求和.Location = New System.Drawing.Point(21, 382)
            Me.分段计数或分段求和.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.分段计数或分段求和.Name = ResourceStrings.StringTable.GetString(368056)
            Me.分段计数或分段求和.Size = New System.Drawing.Size(226, 24)
            Me.分段计数或分段求和.TabIndex = 7
            Me.分段计数或分段求和.TabStop = True
            Me.分段计数或分段求和.Text = DirectCast(GetResourceString(368056), String)
            Me.ToolTip1.SetToolTip(Me.分段计数或分段求和, ResourceStrings.StringTable.GetString(368078))
            '
            '生成下拉菜单
            '
            Me.生成下拉菜单.AutoSize = True
            Me.生成下拉菜单.Cursor = System.Windows.Forms.Cursors.Default
            Me.生成下拉菜单.Location = New System.Drawing.Point(21, 314)
            Me.生成下拉菜单.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.生成下拉菜单.Name = DirectCast(GetResourceString(368158), String)
            Me.生成下拉菜单.Size = New System.Drawing.Size(154, 24)
            Me.生成下拉菜单.TabIndex = 6
            Me.生成下拉菜单.TabStop = True
            Me.生成下拉菜单.Text = ResourceStrings.StringTable.GetString(368158)
            Me.ToolTip1.SetToolTip(Me.生成下拉菜单, DirectCast(GetResourceString(368174), String))
            '
            '获取当前工作表名称
            '
            Me.获取当前工作表名称.AutoSize = True
            Me.获取当前工作表名称.Cursor = System.Windows.Forms.Cursors.Default
            Me.获取当前工作表名称.Location = New System.Drawing.Point(21, 244)
            Me.获取当前工作表名称.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.获取当前工作表名称.Name = ResourceStrings.StringTable.GetString(368220)
            Me.获取当前工作表名称.Size = New System.Drawing.Size(226, 24)
            Me.获取当前工作表名称.TabIndex = 5
            Me.获取当前工作表名称.TabStop = True
            Me.获取当前工作表名称.Text = DirectCast(GetResourceString(368220), String)
            Me.ToolTip1.SetToolTip(Me.获取当前工作表名称, ResourceStrings.StringTable.GetString(368242))
            '
            '获取当前工作簿名称
            '
            Me.获取当前工作簿名称.AutoSize = True
            Me.获取当前工作簿名称.Cursor = System.Windows.Forms.Cursors.Default
            Me.获取当前工作簿名称.Location = New System.Drawing.Point(17, 182)
            Me.获取当前工作簿名称.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.获取当前工作簿名称.Name = ResourceStrings.StringTable.GetString(368286)
            Me.获取当前工作簿名称.Size = New System.Drawing.Size(226, 24)
            Me.获取当前工作簿名称.TabIndex = 4
            Me.获取当前工作簿名称.TabStop = True
            Me.获取当前工作簿名称.Text = ResourceStrings.StringTable.GetString(368286)
            Me.ToolTip1.SetToolTip(Me.获取当前工作簿名称, ResourceStrings.StringTable.GetString(368308))
            '
            '身份证号15位升18位
            '
            Me.身份证号15位升18位.AutoSize = True
            Me.身份证号15位升18位.Cursor = System.Windows.Forms.Cursors.Default
            Me.身份证号15位升18位.Location = New System.Drawing.Point(21, 100)
            Me.身份证号15位升18位.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.身份证号15位升18位.Name = ResourceStrings.StringTable.GetString(368352)
            Me.身份证号15位升18位.Size = New System.Drawing.Size(226, 24)
            Me.身份证号15位升18位.TabIndex = 3
            Me.身份证号15位升18位.TabStop = True
            Me.身份证号15位升18位.Text = ResourceStrings.StringTable.GetString(368352)
            Me.ToolTip1.SetToolTip(Me.身份证号15位升18位, ResourceStrings.StringTable.GetString(368378))
            '
            '从身份证提取信息
            '
            Me.从身份证提取信息.AutoSize = True
            Me.从身份证提取信息.Cursor = System.Windows.Forms.Cursors.Default
            Me.从身份证提取信息.Location = New System.Drawing.Point(21, 34)
            Me.从身份证提取信息.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.从身份证提取信息.Name = ResourceStrings.StringTable.GetString(368418)
            Me.从身份证提取信息.Size = New System.Drawing.Size(202, 24)
            Me.从身份证提取信息.TabIndex = 2
            Me.从身份证提取信息.TabStop = True
            Me.从身份证提取信息.Text = DirectCast(GetResourceString(368418), String)
            Me.ToolTip1.SetToolTip(Me.从身份证提取信息, ResourceStrings.StringTable.GetString(368438))
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.TextBox1)
            Me.GroupBox2.Controls.Add(Me.Button3)
            Me.GroupBox2.Controls.Add(Me.Button4)
            Me.GroupBox2.Controls.Add(Me.Button1)
            Me.GroupBox2.Controls.Add(Me.Button2)
            Me.GroupBox2.Controls.Add(Me.TextBox3)
            Me.GroupBox2.Controls.Add(Me.Label3)
            Me.GroupBox2.Controls.Add(Me.SL)
            Me.GroupBox2.Controls.Add(Me.DQGN)
            Me.GroupBox2.Controls.Add(Me.Label4x)
            Me.GroupBox2.Controls.Add(Me.BZ)
            Me.GroupBox2.Controls.Add(Me.GroupBox1)
            Me.GroupBox2.Controls.Add(Me.Label1)
            Me.GroupBox2.Controls.Add(Me.TextBox4)
            Me.GroupBox2.Controls.Add(Me.Label4)
            Me.GroupBox2.Controls.Add(Me.QueryButton)
            Me.GroupBox2.Controls.Add(Me.TC)
            Me.GroupBox2.Controls.Add(Me.TextBox2)
            Me.GroupBox2.Controls.Add(Me.Label2)
            Me.GroupBox2.Location = New System.Drawing.Point(512, 24)
            Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.GroupBox2.Name = DirectCast(GetResourceString(1942), String)
            Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.GroupBox2.Size = New System.Drawing.Size(602, 548)
            Me.GroupBox2.TabIndex = 16
            Me.GroupBox2.TabStop = False
            '
            'Button3
            '
            Me.Button3.Location = New System.Drawing.Point(536, 214)
            Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.Button3.Name = DirectCast(GetResourceString(1778), String)
            Me.Button3.Size = New System.Drawing.Size(40, 44)
            Me.Button3.TabIndex = 20
            Me.Button3.Text = DirectCast(GetResourceString(39300), String)
            Me.ToolTip1.SetToolTip(Me.Button3, ResourceStrings.StringTable.GetString(365286))
            Me.Button3.UseVisualStyleBackColor = True
            Me.Button3.Visible = False
            '
            'TextBox3
            '
            Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.TextBox3.Location = New System.Drawing.Point(280, 214)
            Me.TextBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.TextBox3.Name = ResourceStrings.StringTable.GetString(131458)
            Me.TextBox3.ReadOnly = True
            Me.TextBox3.Size = New System.Drawing.Size(226, 35)
            Me.TextBox3.TabIndex = 19
            Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.TextBox3.Visible = False
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(22, 224)
            Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label3.Name = ResourceStrings.StringTable.GetString(2142)
            Me.Label3.Size = New System.Drawing.Size(178, 24)
            Me.Label3.TabIndex = 18
            Me.Label3.Text = ResourceStrings.StringTable.GetString(365268)
            Me.Label3.Visible = False
            '
            'SL
            '
            Me.SL.Location = New System.Drawing.Point(302, 474)
            Me.SL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.SL.Name = ResourceStrings.StringTable.GetString(362124)
            Me.SL.Size = New System.Drawing.Size(124, 58)
            Me.SL.TabIndex = 17
            Me.SL.Text = ResourceStrings.StringTable.GetString(17244)
            Me.SL.UseVisualStyleBackColor = True
            '
            'DQGN
            '
            Me.DQGN.AutoSize = True
            Me.DQGN.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.DQGN.ForeColor = System.Drawing.Color.Red
            Me.DQGN.Location = New System.Drawing.Point(158, 62)
            Me.DQGN.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.DQGN.Name = DirectCast(GetResourceString(368482), String)
            Me.DQGN.Size = New System.Drawing.Size(110, 24)
            Me.DQGN.TabIndex = 16
            Me.DQGN.Text = ResourceStrings.StringTable.GetString(368494)
            '
            'Label4x
            '
            Me.Label4x.AutoSize = True
            Me.Label4x.Location = New System.Drawing.Point(28, 62)
            Me.Label4x.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label4x.Name = ResourceStrings.StringTable.GetString(368506)
            Me.Label4x.Size = New System.Drawing.Size(130, 24)
            Me.Label4x.TabIndex = 15
            Me.Label4x.Text = DirectCast(GetResourceString(368524), String)
            '
            'ToolTip1
            '
            Me.ToolTip1.IsBalloon = True
            Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
            Me.ToolTip1.ToolTipTitle = DirectCast(GetResourceString(380), String)
            '
            '度分秒转成度
            '
            Me.度分秒转成度.AutoSize = True
            Me.度分秒转成度.Cursor = System.Windows.Forms.Cursors.Default
            Me.度分秒转成度.Location = New System.Drawing.Point(33, 456)
            Me.度分秒转成度.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.度分秒转成度.Name = ResourceStrings.StringTable.GetString(368538)
            Me.度分秒转成度.Size = New System.Drawing.Size(154, 24)
            Me.度分秒转成度.TabIndex = 8
            Me.度分秒转成度.TabStop = True
            Me.度分秒转成度.Text = ResourceStrings.StringTable.GetString(368538)
            Me.ToolTip1.SetToolTip(Me.度分秒转成度, DirectCast(GetResourceString(368078), String))
            '
            'FormulaLibraryForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.TC
            Me.ClientSize = New System.Drawing.Size(1120, 580)
            Me.Controls.Add(Me.GroupBox2)
            Me.Controls.Add(Me.TabControl1)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = ResourceStrings.StringTable.GetString(242280)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = ResourceStrings.StringTable.GetString(242468)
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.TabControl1.ResumeLayout(False)
            Me.日期.ResumeLayout(False)
            Me.日期.PerformLayout()
            Me.字符.ResumeLayout(False)
            Me.字符.PerformLayout()
            Me.查找.ResumeLayout(False)
            Me.查找.PerformLayout()
            Me.财税.ResumeLayout(False)
            Me.财税.PerformLayout()
            Me.其他.ResumeLayout(False)
            Me.其他.PerformLayout()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
