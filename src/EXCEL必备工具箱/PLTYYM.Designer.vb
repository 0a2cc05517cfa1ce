Namespace EXCEL必备工具箱
Partial Class PLTYYM
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FontList = New System.Windows.Forms.ComboBox()
        Me.DepthBox = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FilterBox = New System.Windows.Forms.CheckBox()
        Me.StatusBox = New System.Windows.Forms.CheckBox()
        Me.OverwriteCheck = New System.Windows.Forms.CheckBox()
        Me.RadioOptionThree = New System.Windows.Forms.RadioButton()
        Me.RadioOptionTwo = New System.Windows.Forms.RadioButton()
        Me.RadioOptionOne = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LimitBox = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SummaryTwo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SummaryOne = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.清除 = New System.Windows.Forms.Button()
        Me.全部清除 = New System.Windows.Forms.Button()
        Me.下移 = New System.Windows.Forms.Button()
        Me.上移 = New System.Windows.Forms.Button()
        Me.FileMask_Box = New System.Windows.Forms.TextBox()
        Me.Search_Subdir = New System.Windows.Forms.CheckBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DepthBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LimitBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(121, 913)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(178, 58)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "分析此文件"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(691, 913)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(178, 58)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = ""
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(1175, 913)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(178, 58)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "取消"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FontList)
        Me.GroupBox1.Controls.Add(Me.DepthBox)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.FilterBox)
        Me.GroupBox1.Controls.Add(Me.StatusBox)
        Me.GroupBox1.Controls.Add(Me.OverwriteCheck)
        Me.GroupBox1.Controls.Add(Me.RadioOptionThree)
        Me.GroupBox1.Controls.Add(Me.RadioOptionTwo)
        Me.GroupBox1.Controls.Add(Me.RadioOptionOne)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.LimitBox)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.SummaryTwo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.SummaryOne)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 683)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1360, 205)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "分析此文件"
        '
        'FontList
        '
        Me.FontList.BackColor = System.Drawing.SystemColors.Window
        Me.FontList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FontList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FontList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FontList.Location = New System.Drawing.Point(806, 49)
        Me.FontList.Margin = New System.Windows.Forms.Padding(4)
        Me.FontList.Name = "FontList"
        Me.FontList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FontList.Size = New System.Drawing.Size(323, 32)
        Me.FontList.TabIndex = 16
        '
        'DepthBox
        '
        Me.DepthBox.Location = New System.Drawing.Point(1208, 46)
        Me.DepthBox.Maximum = New Decimal(New Integer() {409, 0, 0, 0})
        Me.DepthBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DepthBox.Name = "DepthBox"
        Me.DepthBox.Size = New System.Drawing.Size(97, 35)
        Me.DepthBox.TabIndex = 15
        Me.DepthBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DepthBox.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(1136, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 24)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "或者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "手动输入格式："
        '
        'FilterBox
        '
        Me.FilterBox.AutoSize = True
        Me.FilterBox.Location = New System.Drawing.Point(673, 159)
        Me.FilterBox.Name = "FilterBox"
        Me.FilterBox.Size = New System.Drawing.Size(234, 28)
        Me.FilterBox.TabIndex = 13
        Me.FilterBox.Text = ""
        Me.FilterBox.UseVisualStyleBackColor = True
        '
        'StatusBox
        '
        Me.StatusBox.AutoSize = True
        Me.StatusBox.Checked = True
        Me.StatusBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBox.Location = New System.Drawing.Point(396, 109)
        Me.StatusBox.Name = "StatusBox"
        Me.StatusBox.Size = New System.Drawing.Size(246, 28)
        Me.StatusBox.TabIndex = 12
        Me.StatusBox.Text = ""
        Me.StatusBox.UseVisualStyleBackColor = True
        Me.StatusBox.Visible = False
        '
        'OverwriteCheck
        '
        Me.OverwriteCheck.AutoSize = True
        Me.OverwriteCheck.Checked = True
        Me.OverwriteCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OverwriteCheck.Location = New System.Drawing.Point(34, 159)
        Me.OverwriteCheck.Name = "OverwriteCheck"
        Me.OverwriteCheck.Size = New System.Drawing.Size(258, 28)
        Me.OverwriteCheck.TabIndex = 11
        Me.OverwriteCheck.Text = ""
        Me.OverwriteCheck.UseVisualStyleBackColor = True
        '
        'RadioOptionThree
        '
        Me.RadioOptionThree.AutoSize = True
        Me.RadioOptionThree.Location = New System.Drawing.Point(1168, 108)
        Me.RadioOptionThree.Name = "RadioOptionThree"
        Me.RadioOptionThree.Size = New System.Drawing.Size(137, 28)
        Me.RadioOptionThree.TabIndex = 10
        Me.RadioOptionThree.Text = ""
        Me.RadioOptionThree.UseVisualStyleBackColor = True
        '
        'RadioOptionTwo
        '
        Me.RadioOptionTwo.AutoSize = True
        Me.RadioOptionTwo.Checked = True
        Me.RadioOptionTwo.Location = New System.Drawing.Point(992, 106)
        Me.RadioOptionTwo.Name = "RadioOptionTwo"
        Me.RadioOptionTwo.Size = New System.Drawing.Size(137, 28)
        Me.RadioOptionTwo.TabIndex = 9
        Me.RadioOptionTwo.TabStop = True
        Me.RadioOptionTwo.Text = ""
        Me.RadioOptionTwo.UseVisualStyleBackColor = True
        '
        'RadioOptionOne
        '
        Me.RadioOptionOne.AutoSize = True
        Me.RadioOptionOne.Location = New System.Drawing.Point(827, 106)
        Me.RadioOptionOne.Name = "RadioOptionOne"
        Me.RadioOptionOne.Size = New System.Drawing.Size(137, 28)
        Me.RadioOptionOne.TabIndex = 8
        Me.RadioOptionOne.Text = ""
        Me.RadioOptionOne.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(669, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 24)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "究竟具体工作："
        '
        'LimitBox
        '
        Me.LimitBox.Location = New System.Drawing.Point(166, 106)
        Me.LimitBox.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.LimitBox.Name = "LimitBox"
        Me.LimitBox.Size = New System.Drawing.Size(180, 35)
        Me.LimitBox.TabIndex = 6
        Me.LimitBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LimitBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 24)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "究竟具体工作："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(669, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "究竟具体工作："
        '
        'SummaryTwo
        '
        Me.SummaryTwo.Location = New System.Drawing.Point(420, 49)
        Me.SummaryTwo.Name = "SummaryTwo"
        Me.SummaryTwo.Size = New System.Drawing.Size(135, 35)
        Me.SummaryTwo.TabIndex = 3
        Me.SummaryTwo.Text = ""
        Me.SummaryTwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(332, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "标准格式"
        '
        'SummaryOne
        '
        Me.SummaryOne.Location = New System.Drawing.Point(166, 49)
        Me.SummaryOne.Name = "SummaryOne"
        Me.SummaryOne.Size = New System.Drawing.Size(160, 35)
        Me.SummaryOne.TabIndex = 1
        Me.SummaryOne.Text = "1"
        Me.SummaryOne.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "究竟具体工作："
        '
        '清除
        '
        Me.清除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.清除.Location = New System.Drawing.Point(1329, 313)
        Me.清除.Margin = New System.Windows.Forms.Padding(6)
        Me.清除.Name = "清除"
        Me.清除.Size = New System.Drawing.Size(42, 86)
        Me.清除.TabIndex = 17
        Me.清除.Text = "清除"
        Me.ToolTip1.SetToolTip(Me.清除, "")
        Me.清除.UseVisualStyleBackColor = True
        '
        '全部清除
        '
        Me.全部清除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.全部清除.Location = New System.Drawing.Point(1329, 420)
        Me.全部清除.Margin = New System.Windows.Forms.Padding(6)
        Me.全部清除.Name = "全部清除"
        Me.全部清除.Size = New System.Drawing.Size(42, 146)
        Me.全部清除.TabIndex = 16
        Me.全部清除.Text = "全部清除"
        Me.ToolTip1.SetToolTip(Me.全部清除, "")
        Me.全部清除.UseVisualStyleBackColor = True
        '
        '下移
        '
        Me.下移.Cursor = System.Windows.Forms.Cursors.Hand
        Me.下移.Location = New System.Drawing.Point(1325, 242)
        Me.下移.Margin = New System.Windows.Forms.Padding(6)
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(42, 46)
        Me.下移.TabIndex = 15
        Me.下移.Text = ""
        Me.ToolTip1.SetToolTip(Me.下移, "")
        Me.下移.UseVisualStyleBackColor = True
        '
        '上移
        '
        Me.上移.Cursor = System.Windows.Forms.Cursors.Hand
        Me.上移.Location = New System.Drawing.Point(1325, 184)
        Me.上移.Margin = New System.Windows.Forms.Padding(6)
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(42, 46)
        Me.上移.TabIndex = 14
        Me.上移.Text = ""
        Me.ToolTip1.SetToolTip(Me.上移, "")
        Me.上移.UseVisualStyleBackColor = True
        '
        'FileMask_Box
        '
        Me.FileMask_Box.Location = New System.Drawing.Point(314, 114)
        Me.FileMask_Box.Margin = New System.Windows.Forms.Padding(6)
        Me.FileMask_Box.Multiline = True
        Me.FileMask_Box.Name = "FileMask_Box"
        Me.FileMask_Box.Size = New System.Drawing.Size(454, 34)
        Me.FileMask_Box.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.FileMask_Box, "")
        '
        'Search_Subdir
        '
        Me.Search_Subdir.AutoSize = True
        Me.Search_Subdir.Checked = True
        Me.Search_Subdir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Search_Subdir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Search_Subdir.Location = New System.Drawing.Point(840, 34)
        Me.Search_Subdir.Margin = New System.Windows.Forms.Padding(6)
        Me.Search_Subdir.Name = "Search_Subdir"
        Me.Search_Subdir.Size = New System.Drawing.Size(138, 28)
        Me.Search_Subdir.TabIndex = 18
        Me.Search_Subdir.Text = "查找子目录"
        Me.ToolTip1.SetToolTip(Me.Search_Subdir, "")
        Me.Search_Subdir.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command3.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(991, 22)
        Me.Command3.Margin = New System.Windows.Forms.Padding(6)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(130, 50)
        Me.Command3.TabIndex = 17
        Me.Command3.Text = "显示列表"
        Me.ToolTip1.SetToolTip(Me.Command3, "")
        Me.Command3.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Location = New System.Drawing.Point(206, 38)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(274, 24)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "  或者请在电脑网页上按正确格式改好再粘贴 --目前支持以下网页以获取地址：../ Unan" &
    "e.au / Qidian.com / Zongheng.com / Cmfu.com (您可以点这里的文字，打开该网页以" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "正确方式修改、获取地址）"
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "")
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 894)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1363, 10)
        Me.ProgressBar1.TabIndex = 11
        Me.ProgressBar1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(871, 586)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(442, 24)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "%s 也是这个意思、"
        '
        'DataGrid
        '
        Me.DataGrid.AllowDrop = True
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1
        Me.DataGrid.ColumnHeadersHeight = 46
        Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle2.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = dataGridViewCellStyle2
        Me.DataGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGrid.Location = New System.Drawing.Point(7, 152)
        Me.DataGrid.Margin = New System.Windows.Forms.Padding(6)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.ReadOnly = True
        Me.DataGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle3.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.RowHeadersDefaultCellStyle = dataGridViewCellStyle3
        Me.DataGrid.RowHeadersWidth = 20
        Me.DataGrid.RowTemplate.Height = 23
        Me.DataGrid.Size = New System.Drawing.Size(1310, 414)
        Me.DataGrid.TabIndex = 13
        '
        'Column1
        '
        Me.Column1.HeaderText = "原始"
        Me.Column1.MinimumWidth = 10
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 200
        '
        'Column2
        '
        Me.Column2.HeaderText = "要求"
        Me.Column2.MinimumWidth = 10
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.Width = 433
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FileMask_Box)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(7, -14)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(1360, 160)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(22, 116)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(334, 42)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "%s 是指当前值，小数点与下一位以内补零"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(796, 120)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(514, 24)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "但此东西已改变 包括具体工作"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Search_Subdir)
        Me.GroupBox3.Controls.Add(Me.Command3)
        Me.GroupBox3.Controls.Add(Me.LinkLabel1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 26)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Size = New System.Drawing.Size(1340, 78)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "批量"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(58, 38)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 24)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "或者输入"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(638, 34)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(178, 24)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "根据数字识别行："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(12, 635)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1066, 24)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "理论上没有必要做第二次 但必要只需再第二次处理 （右以避免改动第一数据"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(1094, 635)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(202, 24)
        Me.LinkLabel2.TabIndex = 20
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "点击打开网页版地址获取"
        '
        'PLTYYM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(1379, 984)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.清除)
        Me.Controls.Add(Me.全部清除)
        Me.Controls.Add(Me.下移)
        Me.Controls.Add(Me.上移)
        Me.Controls.Add(Me.DataGrid)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MaximizeBox = False
        Me.Name = "PLTYYM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "电子表格重定位拷贝 - EXCEL必备工具箱"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DepthBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LimitBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
