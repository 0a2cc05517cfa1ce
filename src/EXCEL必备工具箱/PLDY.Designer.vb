Namespace EXCEL必备工具箱
Partial Class PLDY
    Inherits System.Windows.Forms.Form

#Region "Windows 窗体设计器生成的代码"

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Me.GroupBox1 = New System.Windows.Forms.GroupBox()
Me.FileMask_Box = New System.Windows.Forms.TextBox()
Me.Label3 = New System.Windows.Forms.Label()
Me.Label1 = New System.Windows.Forms.Label()
Me.GroupBox2 = New System.Windows.Forms.GroupBox()
Me.Label4 = New System.Windows.Forms.Label()
Me.Label5 = New System.Windows.Forms.Label()
Me.Search_Subdir = New System.Windows.Forms.CheckBox()
Me.Command3 = New System.Windows.Forms.Button()
Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
Me.DG = New System.Windows.Forms.DataGridView()
Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.上移 = New System.Windows.Forms.Button()
Me.下移 = New System.Windows.Forms.Button()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.Button3 = New System.Windows.Forms.Button()
Me.全部清除 = New System.Windows.Forms.Button()
Me.清除 = New System.Windows.Forms.Button()
Me.Button4 = New System.Windows.Forms.Button()
Me.MH = New System.Windows.Forms.CheckBox()
Me.Button1 = New System.Windows.Forms.Button()
Me.Button2 = New System.Windows.Forms.Button()
Me.Button5 = New System.Windows.Forms.Button()
Me.cPrint = New System.Windows.Forms.ComboBox()
Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
Me.DSDY = New System.Windows.Forms.CheckBox()
Me.FSR2 = New System.Windows.Forms.RadioButton()
Me.FSR1 = New System.Windows.Forms.RadioButton()
Me.PrintAllPage = New System.Windows.Forms.RadioButton()
Me.PrintSomePage = New System.Windows.Forms.RadioButton()
Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
Me.Label2 = New System.Windows.Forms.Label()
Me.GroupBox3 = New System.Windows.Forms.GroupBox()
Me.TextBox1 = New System.Windows.Forms.TextBox()
Me.Label13 = New System.Windows.Forms.Label()
Me.chkYCBJS2 = New System.Windows.Forms.CheckBox()
Me.Text2 = New System.Windows.Forms.TextBox()
Me.chkYCBJS1 = New System.Windows.Forms.CheckBox()
Me.Label10 = New System.Windows.Forms.Label()
Me.Option4 = New System.Windows.Forms.RadioButton()
Me.Option3 = New System.Windows.Forms.RadioButton()
Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
Me.Option2 = New System.Windows.Forms.RadioButton()
Me.Label6 = New System.Windows.Forms.Label()
Me.Option1 = New System.Windows.Forms.RadioButton()
Me.Label7 = New System.Windows.Forms.Label()
Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
Me.GroupBox4 = New System.Windows.Forms.GroupBox()
Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
Me.Label9 = New System.Windows.Forms.Label()
Me.Label8 = New System.Windows.Forms.Label()
Me.GroupBox5 = New System.Windows.Forms.GroupBox()
Me.Label12 = New System.Windows.Forms.Label()
Me.EndPage = New System.Windows.Forms.NumericUpDown()
Me.Label11 = New System.Windows.Forms.Label()
Me.StartPage = New System.Windows.Forms.NumericUpDown()
Me.chkDYYC = New System.Windows.Forms.CheckBox()
Me.GroupBox1.SuspendLayout()
Me.GroupBox2.SuspendLayout()
CType(Me.DG, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
Me.GroupBox3.SuspendLayout()
CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.GroupBox4.SuspendLayout()
Me.GroupBox5.SuspendLayout()
CType(Me.EndPage, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.StartPage, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'GroupBox1
'
Me.GroupBox1.Controls.Add(Me.FileMask_Box)
Me.GroupBox1.Controls.Add(Me.Label3)
Me.GroupBox1.Controls.Add(Me.Label1)
Me.GroupBox1.Controls.Add(Me.GroupBox2)
Me.GroupBox1.Location = New System.Drawing.Point(2, -10)
Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
Me.GroupBox1.Size = New System.Drawing.Size(1360, 160)
Me.GroupBox1.TabIndex = 0
Me.GroupBox1.TabStop = False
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
'Label3
'
Me.Label3.Location = New System.Drawing.Point(22, 116)
Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(334, 42)
Me.Label3.TabIndex = 15
Me.Label3.Text = "文件名包含限定的关键字"
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.Location = New System.Drawing.Point(796, 120)
Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(514, 24)
Me.Label1.TabIndex = 3
Me.Label1.Text = "第一遍印所有奇数页"
'
'GroupBox2
'
Me.GroupBox2.Controls.Add(Me.Label4)
Me.GroupBox2.Controls.Add(Me.Label5)
Me.GroupBox2.Controls.Add(Me.Search_Subdir)
Me.GroupBox2.Controls.Add(Me.Command3)
Me.GroupBox2.Controls.Add(Me.LinkLabel1)
Me.GroupBox2.Location = New System.Drawing.Point(8, 26)
Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
Me.GroupBox2.Name = "GroupBox2"
Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
Me.GroupBox2.Size = New System.Drawing.Size(1340, 78)
Me.GroupBox2.TabIndex = 2
Me.GroupBox2.TabStop = False
Me.GroupBox2.Text = ""
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.Location = New System.Drawing.Point(58, 38)
Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(130, 24)
Me.Label4.TabIndex = 4
Me.Label4.Text = "文件名必须包含"
'
'Label5
'
Me.Label5.AutoSize = True
Me.Label5.Location = New System.Drawing.Point(638, 34)
Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(178, 24)
Me.Label5.TabIndex = 5
Me.Label5.Text = "(保持文件时间戳)"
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
Me.Search_Subdir.Text = "搜索子目录"
Me.ToolTip1.SetToolTip(Me.Search_Subdir, "")
Me.Search_Subdir.UseVisualStyleBackColor = True
'
'Command3
'
Me.Command3.BackColor = System.Drawing.SystemColors.Control
Me.Command3.Cursor = System.Windows.Forms.Cursors.Hand
Me.Command3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command3.Location = New System.Drawing.Point(996, 26)
Me.Command3.Margin = New System.Windows.Forms.Padding(6)
Me.Command3.Name = "Command3"
Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command3.Size = New System.Drawing.Size(130, 50)
Me.Command3.TabIndex = 17
Me.Command3.Text = "检查更新"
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
Me.LinkLabel1.Text = "0000-00000000-00000000"
Me.ToolTip1.SetToolTip(Me.LinkLabel1, "")
'
'DG
'
Me.DG.AllowUserToOrderColumns = True
DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.DG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
Me.DG.ColumnHeadersHeight = 46
Me.DG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
Me.DG.DefaultCellStyle = DataGridViewCellStyle2
Me.DG.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
Me.DG.Location = New System.Drawing.Point(2, 154)
Me.DG.Margin = New System.Windows.Forms.Padding(6)
Me.DG.Name = "DG"
Me.DG.ReadOnly = True
Me.DG.RightToLeft = System.Windows.Forms.RightToLeft.No
DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.DG.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
Me.DG.RowHeadersWidth = 20
Me.DG.RowTemplate.Height = 23
Me.DG.Size = New System.Drawing.Size(1310, 498)
Me.DG.TabIndex = 3
'
'Column1
'
Me.Column1.HeaderText = "起始页码"
Me.Column1.MinimumWidth = 10
Me.Column1.Name = "Column1"
Me.Column1.ReadOnly = True
Me.Column1.Width = 200
'
'Column2
'
Me.Column2.HeaderText = "截止页码"
Me.Column2.MinimumWidth = 10
Me.Column2.Name = "Column2"
Me.Column2.ReadOnly = True
Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
Me.Column2.Width = 433
'
'上移
'
Me.上移.Cursor = System.Windows.Forms.Cursors.Hand
Me.上移.Location = New System.Drawing.Point(1320, 188)
Me.上移.Margin = New System.Windows.Forms.Padding(6)
Me.上移.Name = "上移"
Me.上移.Size = New System.Drawing.Size(42, 46)
Me.上移.TabIndex = 4
Me.上移.Text = "▲"
Me.ToolTip1.SetToolTip(Me.上移, "")
Me.上移.UseVisualStyleBackColor = True
'
'下移
'
Me.下移.Cursor = System.Windows.Forms.Cursors.Hand
Me.下移.Location = New System.Drawing.Point(1320, 246)
Me.下移.Margin = New System.Windows.Forms.Padding(6)
Me.下移.Name = "下移"
Me.下移.Size = New System.Drawing.Size(42, 46)
Me.下移.TabIndex = 5
Me.下移.Text = ""
Me.ToolTip1.SetToolTip(Me.下移, "")
Me.下移.UseVisualStyleBackColor = True
'
'ToolTip1
'
Me.ToolTip1.AutomaticDelay = 100
Me.ToolTip1.AutoPopDelay = 20000
Me.ToolTip1.InitialDelay = 100
Me.ToolTip1.IsBalloon = True
Me.ToolTip1.ReshowDelay = 20
Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
Me.ToolTip1.ToolTipTitle = ""
'
'Button3
'
Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
Me.Button3.Location = New System.Drawing.Point(304, 1072)
Me.Button3.Margin = New System.Windows.Forms.Padding(6)
Me.Button3.Name = "Button3"
Me.Button3.Size = New System.Drawing.Size(210, 46)
Me.Button3.TabIndex = 8
Me.Button3.Tag = ""
Me.Button3.Text = "打印预览(&V)"
Me.ToolTip1.SetToolTip(Me.Button3, "")
Me.Button3.UseVisualStyleBackColor = True
'
'全部清除
'
Me.全部清除.Cursor = System.Windows.Forms.Cursors.Hand
Me.全部清除.Location = New System.Drawing.Point(1320, 456)
Me.全部清除.Margin = New System.Windows.Forms.Padding(6)
Me.全部清除.Name = "全部清除"
Me.全部清除.Size = New System.Drawing.Size(42, 146)
Me.全部清除.TabIndex = 6
Me.全部清除.Text = "╳"
Me.ToolTip1.SetToolTip(Me.全部清除, "")
Me.全部清除.UseVisualStyleBackColor = True
'
'清除
'
Me.清除.Cursor = System.Windows.Forms.Cursors.Hand
Me.清除.Location = New System.Drawing.Point(1320, 336)
Me.清除.Margin = New System.Windows.Forms.Padding(6)
Me.清除.Name = "清除"
Me.清除.Size = New System.Drawing.Size(42, 86)
Me.清除.TabIndex = 7
Me.清除.Text = "一"
Me.ToolTip1.SetToolTip(Me.清除, "")
Me.清除.UseVisualStyleBackColor = True
'
'Button4
'
Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.Button4.Location = New System.Drawing.Point(1102, 1072)
Me.Button4.Margin = New System.Windows.Forms.Padding(6)
Me.Button4.Name = "Button4"
Me.Button4.Size = New System.Drawing.Size(150, 46)
Me.Button4.TabIndex = 9
Me.Button4.Text = "关闭"
Me.ToolTip1.SetToolTip(Me.Button4, "")
Me.Button4.UseVisualStyleBackColor = True
'
'MH
'
Me.MH.AutoSize = True
Me.MH.Checked = True
Me.MH.CheckState = System.Windows.Forms.CheckState.Checked
Me.MH.Cursor = System.Windows.Forms.Cursors.Hand
Me.MH.Location = New System.Drawing.Point(1209, 42)
Me.MH.Margin = New System.Windows.Forms.Padding(6)
Me.MH.Name = "MH"
Me.MH.Size = New System.Drawing.Size(138, 28)
Me.MH.TabIndex = 36
Me.MH.Text = "启用密码"
Me.ToolTip1.SetToolTip(Me.MH, "")
Me.MH.UseVisualStyleBackColor = True
Me.MH.Visible = False
'
'Button1
'
Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.Button1.Location = New System.Drawing.Point(916, 1072)
Me.Button1.Margin = New System.Windows.Forms.Padding(6)
Me.Button1.Name = "Button1"
Me.Button1.Size = New System.Drawing.Size(150, 46)
Me.Button1.TabIndex = 13
Me.Button1.Text = "打印(&O)"
Me.ToolTip1.SetToolTip(Me.Button1, "")
Me.Button1.UseVisualStyleBackColor = True
'
'Button2
'
Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
Me.Button2.Location = New System.Drawing.Point(564, 1072)
Me.Button2.Margin = New System.Windows.Forms.Padding(6)
Me.Button2.Name = "Button2"
Me.Button2.Size = New System.Drawing.Size(274, 46)
Me.Button2.TabIndex = 14
Me.Button2.Tag = ""
Me.Button2.Text = "打印设置(&D)"
Me.ToolTip1.SetToolTip(Me.Button2, "")
Me.Button2.UseVisualStyleBackColor = True
'
'Button5
'
Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
Me.Button5.Location = New System.Drawing.Point(70, 1072)
Me.Button5.Margin = New System.Windows.Forms.Padding(6)
Me.Button5.Name = "Button5"
Me.Button5.Size = New System.Drawing.Size(210, 46)
Me.Button5.TabIndex = 16
Me.Button5.Tag = ""
Me.Button5.Text = "重置(&R)"
Me.ToolTip1.SetToolTip(Me.Button5, "")
Me.Button5.UseVisualStyleBackColor = True
'
'cPrint
'
Me.cPrint.BackColor = System.Drawing.SystemColors.Control
Me.cPrint.Cursor = System.Windows.Forms.Cursors.Hand
Me.cPrint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cPrint.FormattingEnabled = True
Me.cPrint.Location = New System.Drawing.Point(180, 26)
Me.cPrint.Margin = New System.Windows.Forms.Padding(6)
Me.cPrint.Name = "cPrint"
Me.cPrint.Size = New System.Drawing.Size(455, 32)
Me.cPrint.TabIndex = 1
Me.ToolTip1.SetToolTip(Me.cPrint, "")
'
'NumericUpDown2
'
Me.NumericUpDown2.Cursor = System.Windows.Forms.Cursors.Hand
Me.NumericUpDown2.Location = New System.Drawing.Point(180, 84)
Me.NumericUpDown2.Margin = New System.Windows.Forms.Padding(6)
Me.NumericUpDown2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
Me.NumericUpDown2.Name = "NumericUpDown2"
Me.NumericUpDown2.Size = New System.Drawing.Size(94, 35)
Me.NumericUpDown2.TabIndex = 3
Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
Me.ToolTip1.SetToolTip(Me.NumericUpDown2, "")
Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
'
'DSDY
'
Me.DSDY.AutoSize = True
Me.DSDY.Cursor = System.Windows.Forms.Cursors.Hand
Me.DSDY.Location = New System.Drawing.Point(854, 34)
Me.DSDY.Margin = New System.Windows.Forms.Padding(6)
Me.DSDY.Name = "DSDY"
Me.DSDY.Size = New System.Drawing.Size(138, 28)
Me.DSDY.TabIndex = 4
Me.DSDY.Text = "打印纸是手动装反页背打印"
Me.ToolTip1.SetToolTip(Me.DSDY, "")
Me.DSDY.UseVisualStyleBackColor = True
'
'FSR2
'
Me.FSR2.AutoSize = True
Me.FSR2.Location = New System.Drawing.Point(852, 86)
Me.FSR2.Margin = New System.Windows.Forms.Padding(6)
Me.FSR2.Name = "FSR2"
Me.FSR2.Size = New System.Drawing.Size(473, 28)
Me.FSR2.TabIndex = 19
Me.FSR2.Text = "本范围每份只印刷第 — 页码到第 — 页码的页面"
Me.ToolTip1.SetToolTip(Me.FSR2, "")
Me.FSR2.UseVisualStyleBackColor = True
'
'FSR1
'
Me.FSR1.AutoSize = True
Me.FSR1.Checked = True
Me.FSR1.Location = New System.Drawing.Point(302, 88)
Me.FSR1.Margin = New System.Windows.Forms.Padding(6)
Me.FSR1.Name = "FSR1"
Me.FSR1.Size = New System.Drawing.Size(449, 28)
Me.FSR1.TabIndex = 18
Me.FSR1.TabStop = True
Me.FSR1.Text = "页码范围共印刷	 份"
Me.ToolTip1.SetToolTip(Me.FSR1, "")
Me.FSR1.UseVisualStyleBackColor = True
'
'PrintAllPage
'
Me.PrintAllPage.AutoSize = True
Me.PrintAllPage.Checked = True
Me.PrintAllPage.Location = New System.Drawing.Point(24, 28)
Me.PrintAllPage.Margin = New System.Windows.Forms.Padding(6)
Me.PrintAllPage.Name = "PrintAllPage"
Me.PrintAllPage.Size = New System.Drawing.Size(161, 28)
Me.PrintAllPage.TabIndex = 19
Me.PrintAllPage.TabStop = True
Me.PrintAllPage.Text = "打印所有工作表"
Me.ToolTip1.SetToolTip(Me.PrintAllPage, "")
Me.PrintAllPage.UseVisualStyleBackColor = True
'
'PrintSomePage
'
Me.PrintSomePage.AutoSize = True
Me.PrintSomePage.Location = New System.Drawing.Point(400, 28)
Me.PrintSomePage.Margin = New System.Windows.Forms.Padding(6)
Me.PrintSomePage.Name = "PrintSomePage"
Me.PrintSomePage.Size = New System.Drawing.Size(233, 28)
Me.PrintSomePage.TabIndex = 20
Me.PrintSomePage.Text = "打印工作表'1','3'"
Me.ToolTip1.SetToolTip(Me.PrintSomePage, "")
Me.PrintSomePage.UseVisualStyleBackColor = True
'
'Label2
'
Me.Label2.AutoSize = True
Me.Label2.Location = New System.Drawing.Point(870, 660)
Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(442, 24)
Me.Label2.TabIndex = 10
Me.Label2.Text = ""
'
'GroupBox3
'
Me.GroupBox3.Controls.Add(Me.TextBox1)
Me.GroupBox3.Controls.Add(Me.Label13)
Me.GroupBox3.Controls.Add(Me.chkYCBJS2)
Me.GroupBox3.Controls.Add(Me.Text2)
Me.GroupBox3.Controls.Add(Me.chkYCBJS1)
Me.GroupBox3.Controls.Add(Me.Label10)
Me.GroupBox3.Controls.Add(Me.Option4)
Me.GroupBox3.Controls.Add(Me.MH)
Me.GroupBox3.Controls.Add(Me.Option3)
Me.GroupBox3.Controls.Add(Me.NumericUpDown1)
Me.GroupBox3.Controls.Add(Me.Option2)
Me.GroupBox3.Controls.Add(Me.Label6)
Me.GroupBox3.Controls.Add(Me.Option1)
Me.GroupBox3.Location = New System.Drawing.Point(2, 676)
Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
Me.GroupBox3.Name = "GroupBox3"
Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
Me.GroupBox3.Size = New System.Drawing.Size(1360, 136)
Me.GroupBox3.TabIndex = 11
Me.GroupBox3.TabStop = False
Me.GroupBox3.Text = "设置顺序"
'
'TextBox1
'
Me.TextBox1.ReadOnly = True
Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
Me.TextBox1.Location = New System.Drawing.Point(218, 86)
Me.TextBox1.Margin = New System.Windows.Forms.Padding(6)
Me.TextBox1.MaxLength = 0
Me.TextBox1.Name = "TextBox1"
Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.TextBox1.Size = New System.Drawing.Size(196, 35)
Me.TextBox1.TabIndex = 39
'
'Label13
'
Me.Label13.AutoSize = True
Me.Label13.Location = New System.Drawing.Point(424, 92)
Me.Label13.Name = "Label13"
Me.Label13.Size = New System.Drawing.Size(22, 24)
Me.Label13.TabIndex = 42
Me.Label13.Text = "张"
'
'chkYCBJS2
'
Me.chkYCBJS2.AutoSize = True
Me.chkYCBJS2.Checked = True
Me.chkYCBJS2.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkYCBJS2.Location = New System.Drawing.Point(452, 89)
Me.chkYCBJS2.Name = "chkYCBJS2"
Me.chkYCBJS2.Size = New System.Drawing.Size(234, 28)
Me.chkYCBJS2.TabIndex = 41
Me.chkYCBJS2.Text = "复印纸是手动装反页面"
Me.chkYCBJS2.UseVisualStyleBackColor = True
'
'Text2
'
Me.Text2.ReadOnly = True
Me.Text2.BackColor = System.Drawing.SystemColors.Window
Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text2.Location = New System.Drawing.Point(942, 36)
Me.Text2.Margin = New System.Windows.Forms.Padding(6)
Me.Text2.MaxLength = 0
Me.Text2.Name = "Text2"
Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text2.Size = New System.Drawing.Size(246, 35)
Me.Text2.TabIndex = 35
Me.Text2.Visible = False
'
'chkYCBJS1
'
Me.chkYCBJS1.AutoSize = True
Me.chkYCBJS1.Checked = True
Me.chkYCBJS1.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkYCBJS1.Location = New System.Drawing.Point(438, 40)
Me.chkYCBJS1.Name = "chkYCBJS1"
Me.chkYCBJS1.Size = New System.Drawing.Size(222, 28)
Me.chkYCBJS1.TabIndex = 40
Me.chkYCBJS1.Text = "不逆"
Me.chkYCBJS1.UseVisualStyleBackColor = True
'
'Label10
'
Me.Label10.AutoSize = True
Me.Label10.Location = New System.Drawing.Point(774, 96)
Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label10.Name = "Label10"
Me.Label10.Size = New System.Drawing.Size(562, 24)
Me.Label10.TabIndex = 38
Me.Label10.Text = "第一遍印所有奇数页"
'
'Option4
'
Me.Option4.AutoSize = True
Me.Option4.BackColor = System.Drawing.SystemColors.Control
Me.Option4.Cursor = System.Windows.Forms.Cursors.Hand
Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option4.Location = New System.Drawing.Point(12, 89)
Me.Option4.Margin = New System.Windows.Forms.Padding(6)
Me.Option4.Name = "Option4"
Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option4.Size = New System.Drawing.Size(209, 28)
Me.Option4.TabIndex = 37
Me.Option4.TabStop = True
Me.Option4.Text = ""
Me.Option4.UseVisualStyleBackColor = False
'
'Option3
'
Me.Option3.AutoSize = True
Me.Option3.BackColor = System.Drawing.SystemColors.Control
Me.Option3.Cursor = System.Windows.Forms.Cursors.Hand
Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option3.Location = New System.Drawing.Point(669, 40)
Me.Option3.Margin = New System.Windows.Forms.Padding(6)
Me.Option3.Name = "Option3"
Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option3.Size = New System.Drawing.Size(281, 28)
Me.Option3.TabIndex = 34
Me.Option3.TabStop = True
Me.Option3.Text = "单页在前,双页在后"
Me.Option3.UseVisualStyleBackColor = False
'
'NumericUpDown1
'
Me.NumericUpDown1.Cursor = System.Windows.Forms.Cursors.Hand
Me.NumericUpDown1.Location = New System.Drawing.Point(265, 36)
Me.NumericUpDown1.Margin = New System.Windows.Forms.Padding(6)
Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
Me.NumericUpDown1.Name = "NumericUpDown1"
Me.NumericUpDown1.Size = New System.Drawing.Size(96, 35)
Me.NumericUpDown1.TabIndex = 33
Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
'
'Option2
'
Me.Option2.AutoSize = True
Me.Option2.BackColor = System.Drawing.SystemColors.Control
Me.Option2.Cursor = System.Windows.Forms.Cursors.Hand
Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option2.Location = New System.Drawing.Point(199, 40)
Me.Option2.Margin = New System.Windows.Forms.Padding(6)
Me.Option2.Name = "Option2"
Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option2.Size = New System.Drawing.Size(77, 28)
Me.Option2.TabIndex = 32
Me.Option2.TabStop = True
Me.Option2.Text = "顺序"
Me.Option2.UseVisualStyleBackColor = False
'
'Label6
'
Me.Label6.BackColor = System.Drawing.SystemColors.Control
Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label6.Location = New System.Drawing.Point(367, 41)
Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label6.Name = "Label6"
Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label6.Size = New System.Drawing.Size(174, 36)
Me.Label6.TabIndex = 31
Me.Label6.Text = "第二遍印所有偶数页"
'
'Option1
'
Me.Option1.AutoSize = True
Me.Option1.BackColor = System.Drawing.SystemColors.Control
Me.Option1.Checked = True
Me.Option1.Cursor = System.Windows.Forms.Cursors.Hand
Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option1.Location = New System.Drawing.Point(12, 42)
Me.Option1.Margin = New System.Windows.Forms.Padding(6)
Me.Option1.Name = "Option1"
Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option1.Size = New System.Drawing.Size(161, 28)
Me.Option1.TabIndex = 29
Me.Option1.TabStop = True
Me.Option1.Text = "逆序(从右向左)"
Me.Option1.UseVisualStyleBackColor = False
'
'Label7
'
Me.Label7.AutoSize = True
Me.Label7.ForeColor = System.Drawing.Color.Red
Me.Label7.Location = New System.Drawing.Point(24, 1036)
Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(622, 24)
Me.Label7.TabIndex = 12
Me.Label7.Text = "打印时注意:不要让打印机容纸盒里有大于打印页码数的纸张,否则要求"
'
'LinkLabel2
'
Me.LinkLabel2.AutoSize = True
Me.LinkLabel2.Cursor = System.Windows.Forms.Cursors.Hand
Me.LinkLabel2.Location = New System.Drawing.Point(1014, 34)
Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.LinkLabel2.Name = "LinkLabel2"
Me.LinkLabel2.Size = New System.Drawing.Size(322, 24)
Me.LinkLabel2.TabIndex = 15
Me.LinkLabel2.TabStop = True
Me.LinkLabel2.Text = "15588"
'
'GroupBox4
'
Me.GroupBox4.Controls.Add(Me.LinkLabel3)
Me.GroupBox4.Controls.Add(Me.FSR2)
Me.GroupBox4.Controls.Add(Me.FSR1)
Me.GroupBox4.Controls.Add(Me.DSDY)
Me.GroupBox4.Controls.Add(Me.NumericUpDown2)
Me.GroupBox4.Controls.Add(Me.LinkLabel2)
Me.GroupBox4.Controls.Add(Me.Label9)
Me.GroupBox4.Controls.Add(Me.cPrint)
Me.GroupBox4.Controls.Add(Me.Label8)
Me.GroupBox4.Location = New System.Drawing.Point(2, 890)
Me.GroupBox4.Margin = New System.Windows.Forms.Padding(6)
Me.GroupBox4.Name = "GroupBox4"
Me.GroupBox4.Padding = New System.Windows.Forms.Padding(6)
Me.GroupBox4.Size = New System.Drawing.Size(1360, 133)
Me.GroupBox4.TabIndex = 17
Me.GroupBox4.TabStop = False
Me.GroupBox4.Text = "提示"
'
'LinkLabel3
'
Me.LinkLabel3.AutoSize = True
Me.LinkLabel3.Location = New System.Drawing.Point(658, 34)
Me.LinkLabel3.Name = "LinkLabel3"
Me.LinkLabel3.Size = New System.Drawing.Size(178, 24)
Me.LinkLabel3.TabIndex = 20
Me.LinkLabel3.TabStop = True
Me.LinkLabel3.Text = ""
'
'Label9
'
Me.Label9.AutoSize = True
Me.Label9.Location = New System.Drawing.Point(52, 94)
Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(118, 24)
Me.Label9.TabIndex = 2
Me.Label9.Text = "点"
'
'Label8
'
Me.Label8.AutoSize = True
Me.Label8.Location = New System.Drawing.Point(26, 38)
Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(154, 24)
Me.Label8.TabIndex = 0
Me.Label8.Text = "检查更新:版本号"
'
'GroupBox5
'
Me.GroupBox5.Controls.Add(Me.Label12)
Me.GroupBox5.Controls.Add(Me.EndPage)
Me.GroupBox5.Controls.Add(Me.Label11)
Me.GroupBox5.Controls.Add(Me.StartPage)
Me.GroupBox5.Controls.Add(Me.PrintSomePage)
Me.GroupBox5.Controls.Add(Me.PrintAllPage)
Me.GroupBox5.Location = New System.Drawing.Point(4, 806)
Me.GroupBox5.Margin = New System.Windows.Forms.Padding(6)
Me.GroupBox5.Name = "GroupBox5"
Me.GroupBox5.Padding = New System.Windows.Forms.Padding(6)
Me.GroupBox5.Size = New System.Drawing.Size(1358, 72)
Me.GroupBox5.TabIndex = 18
Me.GroupBox5.TabStop = False
'
'Label12
'
Me.Label12.AutoSize = True
Me.Label12.Location = New System.Drawing.Point(964, 28)
Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label12.Name = "Label12"
Me.Label12.Size = New System.Drawing.Size(34, 24)
Me.Label12.TabIndex = 24
Me.Label12.Text = "第"
'
'EndPage
'
Me.EndPage.Location = New System.Drawing.Point(834, 22)
Me.EndPage.Margin = New System.Windows.Forms.Padding(6)
Me.EndPage.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
Me.EndPage.Name = "EndPage"
Me.EndPage.Size = New System.Drawing.Size(118, 35)
Me.EndPage.TabIndex = 23
Me.EndPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
Me.EndPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
'
'Label11
'
Me.Label11.AutoSize = True
Me.Label11.Location = New System.Drawing.Point(788, 30)
Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
Me.Label11.Name = "Label11"
Me.Label11.Size = New System.Drawing.Size(34, 24)
Me.Label11.TabIndex = 22
Me.Label11.Text = "页码范围定单页而后在左右两边加(偶页在右偶页是所求的倒页码)"
'
'StartPage
'
Me.StartPage.Location = New System.Drawing.Point(652, 22)
Me.StartPage.Margin = New System.Windows.Forms.Padding(6)
Me.StartPage.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
Me.StartPage.Name = "StartPage"
Me.StartPage.Size = New System.Drawing.Size(118, 35)
Me.StartPage.TabIndex = 21
Me.StartPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
Me.StartPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
'
'chkDYYC
'
Me.chkDYYC.AutoSize = True
Me.chkDYYC.Location = New System.Drawing.Point(656, 1034)
Me.chkDYYC.Name = "chkDYYC"
Me.chkDYYC.Size = New System.Drawing.Size(210, 28)
Me.chkDYYC.TabIndex = 19
Me.chkDYYC.Text = "保留文件日期时间参数"
Me.chkDYYC.UseVisualStyleBackColor = True
'
'PLDY
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.CancelButton = Me.Button4
Me.ClientSize = New System.Drawing.Size(1368, 1126)
Me.Controls.Add(Me.chkDYYC)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.GroupBox3)
Me.Controls.Add(Me.GroupBox5)
Me.Controls.Add(Me.GroupBox4)
Me.Controls.Add(Me.Button5)
Me.Controls.Add(Me.Button2)
Me.Controls.Add(Me.Button1)
Me.Controls.Add(Me.Label7)
Me.Controls.Add(Me.Button4)
Me.Controls.Add(Me.Button3)
Me.Controls.Add(Me.清除)
Me.Controls.Add(Me.全部清除)
Me.Controls.Add(Me.下移)
Me.Controls.Add(Me.上移)
Me.Controls.Add(Me.DG)
Me.Controls.Add(Me.GroupBox1)
Me.Cursor = System.Windows.Forms.Cursors.Hand
Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
Me.Margin = New System.Windows.Forms.Padding(4)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "PLDY"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "选择打印机配置:"
Me.GroupBox1.ResumeLayout(False)
Me.GroupBox1.PerformLayout()
Me.GroupBox2.ResumeLayout(False)
Me.GroupBox2.PerformLayout()
CType(Me.DG, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
Me.GroupBox3.ResumeLayout(False)
Me.GroupBox3.PerformLayout()
CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
Me.GroupBox4.ResumeLayout(False)
Me.GroupBox4.PerformLayout()
Me.GroupBox5.ResumeLayout(False)
Me.GroupBox5.PerformLayout()
CType(Me.EndPage, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.StartPage, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub

#End Region

    Private components As System.ComponentModel.IContainer
    Friend WithEvents StartPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents EndPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDYYC As System.Windows.Forms.CheckBox
    Friend WithEvents 上移 As System.Windows.Forms.Button
    Friend WithEvents 下移 As System.Windows.Forms.Button
    Friend WithEvents PrintAllPage As System.Windows.Forms.RadioButton
    Friend WithEvents PrintSomePage As System.Windows.Forms.RadioButton
    Friend WithEvents 全部清除 As System.Windows.Forms.Button
    Friend WithEvents 清除 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DSDY As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cPrint As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents DG As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MH As System.Windows.Forms.CheckBox
    Friend WithEvents FileMask_Box As System.Windows.Forms.TextBox
    Friend WithEvents chkYCBJS1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkYCBJS2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents FSR1 As System.Windows.Forms.RadioButton
    Friend WithEvents FSR2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Search_Subdir As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
End Namespace
