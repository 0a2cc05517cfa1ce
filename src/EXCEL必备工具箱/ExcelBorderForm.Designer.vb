Namespace EXCEL必备工具箱
Partial Class ExcelBorderForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.bPreView = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.B1 = New System.Windows.Forms.TextBox()
        Me.Bs1 = New System.Windows.Forms.VScrollBar()
        Me.B2 = New System.Windows.Forms.TextBox()
        Me.Bs2 = New System.Windows.Forms.VScrollBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.Ts1 = New System.Windows.Forms.VScrollBar()
        Me.T1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Ts2 = New System.Windows.Forms.VScrollBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bExit = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cHZ = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkKY = New System.Windows.Forms.CheckBox()
        Me.cQCYY = New System.Windows.Forms.CheckBox()
        Me.bToPDF = New System.Windows.Forms.Button()
        Me.cHLprintArea = New System.Windows.Forms.CheckBox()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bExit
        '
        Me.bExit.BackColor = System.Drawing.SystemColors.Control
        Me.bExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.bExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bExit.Location = New System.Drawing.Point(393, 286)
        Me.bExit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.bExit.Name = "bExit"
        Me.bExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bExit.Size = New System.Drawing.Size(84, 31)
        Me.bExit.TabIndex = 22
        Me.bExit.Text = "退  出"
        Me.bExit.UseVisualStyleBackColor = False
        '
        'bPreView
        '
        Me.bPreView.BackColor = System.Drawing.SystemColors.Control
        Me.bPreView.Cursor = System.Windows.Forms.Cursors.Default
        Me.bPreView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bPreView.Location = New System.Drawing.Point(18, 286)
        Me.bPreView.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.bPreView.Name = "bPreView"
        Me.bPreView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bPreView.Size = New System.Drawing.Size(110, 31)
        Me.bPreView.TabIndex = 21
        Me.bPreView.Text = "打印预览(&P)"
        Me.bPreView.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(79, 17)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "(_50_"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "--------------------"
        '
        'B1
        '
        Me.B1.AcceptsReturn = True
        Me.B1.BackColor = System.Drawing.SystemColors.Window
        Me.B1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.B1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.B1.Location = New System.Drawing.Point(22, 14)
        Me.B1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.B1.MaxLength = 0
        Me.B1.Name = ""
        Me.B1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B1.Size = New System.Drawing.Size(44, 21)
        Me.B1.TabIndex = 13
        Me.B1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Bs1
        '
        Me.Bs1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bs1.LargeChange = 1
        Me.Bs1.Location = New System.Drawing.Point(64, 14)
        Me.Bs1.Maximum = 32767
        Me.Bs1.Minimum = 2
        Me.Bs1.Name = ""
        Me.Bs1.Size = New System.Drawing.Size(13, 20)
        Me.Bs1.TabIndex = 12
        Me.Bs1.TabStop = True
        Me.Bs1.Value = 2
        '
        'B2
        '
        Me.B2.AcceptsReturn = True
        Me.B2.BackColor = System.Drawing.SystemColors.Window
        Me.B2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.B2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.B2.Location = New System.Drawing.Point(96, 14)
        Me.B2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.B2.MaxLength = 0
        Me.B2.Name = ""
        Me.B2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B2.Size = New System.Drawing.Size(44, 21)
        Me.B2.TabIndex = 11
        Me.B2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Bs2
        '
        Me.Bs2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bs2.LargeChange = 1
        Me.Bs2.Location = New System.Drawing.Point(139, 12)
        Me.Bs2.Maximum = 32767
        Me.Bs2.Minimum = 2
        Me.Bs2.Name = ""
        Me.Bs2.Size = New System.Drawing.Size(13, 20)
        Me.Bs2.TabIndex = 10
        Me.Bs2.TabStop = True
        Me.Bs2.Value = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(4, 17)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "--------------------"
        '
        'T2
        '
        Me.T2.AcceptsReturn = True
        Me.T2.BackColor = System.Drawing.SystemColors.Window
        Me.T2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T2.Location = New System.Drawing.Point(98, 14)
        Me.T2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.T2.MaxLength = 0
        Me.T2.Name = ""
        Me.T2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.T2.Size = New System.Drawing.Size(47, 21)
        Me.T2.TabIndex = 6
        Me.T2.Text = ""
        Me.T2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Ts1
        '
        Me.Ts1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ts1.LargeChange = 1
        Me.Ts1.Location = New System.Drawing.Point(68, 14)
        Me.Ts1.Maximum = 32767
        Me.Ts1.Minimum = 1
        Me.Ts1.Name = ""
        Me.Ts1.Size = New System.Drawing.Size(13, 20)
        Me.Ts1.TabIndex = 5
        Me.Ts1.TabStop = True
        Me.Ts1.Value = 2
        '
        'T1
        '
        Me.T1.AcceptsReturn = True
        Me.T1.BackColor = System.Drawing.SystemColors.Window
        Me.T1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T1.Location = New System.Drawing.Point(22, 14)
        Me.T1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.T1.MaxLength = 0
        Me.T1.Name = ""
        Me.T1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.T1.Size = New System.Drawing.Size(47, 21)
        Me.T1.TabIndex = 4
        Me.T1.Text = ""
        Me.T1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(76, 17)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "行:"
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(11, 145)
        Me.Check1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(204, 16)
        Me.Check1.TabIndex = 29
        Me.Check1.Text = "仅有数字时忽略，取消导出PDF最后一页空白"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(209, 135)
        Me.Command3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(102, 29)
        Me.Command3.TabIndex = 28
        Me.Command3.Text = "预览报表"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.B1)
        Me.Frame2.Controls.Add(Me.Bs1)
        Me.Frame2.Controls.Add(Me.B2)
        Me.Frame2.Controls.Add(Me.Bs2)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(180, 11)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(317, 39)
        Me.Frame2.TabIndex = 24
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "打印纸张类型"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Ts2)
        Me.Frame1.Controls.Add(Me.T2)
        Me.Frame1.Controls.Add(Me.Ts1)
        Me.Frame1.Controls.Add(Me.T1)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 11)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(164, 39)
        Me.Frame1.TabIndex = 23
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "打印纸张类型"
        '
        'Ts2
        '
        Me.Ts2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ts2.LargeChange = 1
        Me.Ts2.Location = New System.Drawing.Point(143, 12)
        Me.Ts2.Maximum = 32767
        Me.Ts2.Minimum = 1
        Me.Ts2.Name = ""
        Me.Ts2.Size = New System.Drawing.Size(13, 20)
        Me.Ts2.TabIndex = 7
        Me.Ts2.TabStop = True
        Me.Ts2.Value = 1
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(299, 286)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(84, 31)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "取消[Esc]"
        Me.ToolTip1.SetToolTip(Me.Button1, "")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.cHZ)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(486, 77)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "预览控制"
        '
        'ComboBox2
        '
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"保留张数", "保留行数", "取消张数"})
        Me.ComboBox2.Location = New System.Drawing.Point(27, 20)
        Me.ComboBox2.MaxDropDownItems = 12
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(92, 20)
        Me.ComboBox2.TabIndex = 34
        Me.ComboBox2.Text = "保留张数"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(125, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "[Esc].关闭窗口"
        '
        'ComboBox1
        '
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(208, 17)
        Me.ComboBox1.MaxDropDownItems = 12
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox1.TabIndex = 32
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(198, 42)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 28)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "直接预览"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'cHZ
        '
        Me.cHZ.AutoSize = True
        Me.cHZ.Location = New System.Drawing.Point(8, 50)
        Me.cHZ.Name = ""
        Me.cHZ.Size = New System.Drawing.Size(180, 16)
        Me.cHZ.TabIndex = 1
        Me.cHZ.Text = ""
        Me.cHZ.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "       (强烈建议勾上)"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(1, 193)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(496, 12)
        Me.ProgressBar1.TabIndex = 32
        Me.ProgressBar1.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(329, 12)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "预览报表现在页数："
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(340, 216)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(101, 12)
        Me.LinkLabel1.TabIndex = 34
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "保留数据与报表直接的联系"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(-1, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(431, 12)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "       数据的有效性，如果取消勾后，注数功能将不能记住省市县"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(9, 262)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(341, 12)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "--------------------"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(335, 28)
        Me.Label10.Name = ""
        Me.Label10.Size = New System.Drawing.Size(101, 12)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = ""
        '
        'cQCYY
        '
        Me.cQCYY.AutoSize = True
        Me.cQCYY.BackColor = System.Drawing.SystemColors.Control
        Me.cQCYY.Checked = True
        Me.cQCYY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cQCYY.Cursor = System.Windows.Forms.Cursors.Default
        Me.cQCYY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cQCYY.Location = New System.Drawing.Point(319, 145)
        Me.cQCYY.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cQCYY.Name = ""
        Me.cQCYY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cQCYY.Size = New System.Drawing.Size(180, 16)
        Me.cQCYY.TabIndex = 37
        Me.cQCYY.Text = "打印隐藏工作表"
        Me.cQCYY.UseVisualStyleBackColor = False
        '
        'chkKY
        '
        Me.chkKY.AutoSize = True
        Me.chkKY.Checked = True
        Me.chkKY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKY.Location = New System.Drawing.Point(11, 173)
        Me.chkKY.Name = "chkKY"
        Me.chkKY.Size = New System.Drawing.Size(264, 16)
        Me.chkKY.TabIndex = 38
        Me.chkKY.Text = "窗体[Esc]仅弹出提示窗确认关闭"
        Me.chkKY.UseVisualStyleBackColor = True
        '
        'bToPDF
        '
        Me.bToPDF.BackColor = System.Drawing.SystemColors.Control
        Me.bToPDF.Cursor = System.Windows.Forms.Cursors.Default
        Me.bToPDF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bToPDF.Location = New System.Drawing.Point(162, 286)
        Me.bToPDF.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.bToPDF.Name = "bToPDF"
        Me.bToPDF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bToPDF.Size = New System.Drawing.Size(110, 31)
        Me.bToPDF.TabIndex = 39
        Me.bToPDF.TabStop = False
        Me.bToPDF.Text = "输出PDF(&P)"
        Me.bToPDF.UseVisualStyleBackColor = False
        '
        'cHLprintArea
        '
        Me.cHLprintArea.AutoSize = True
        Me.cHLprintArea.BackColor = System.Drawing.SystemColors.Control
        Me.cHLprintArea.Checked = True
        Me.cHLprintArea.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cHLprintArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cHLprintArea.ForeColor = System.Drawing.Color.Red
        Me.cHLprintArea.Location = New System.Drawing.Point(320, 171)
        Me.cHLprintArea.Margin = New System.Windows.Forms.Padding(2)
        Me.cHLprintArea.Name = "cHLprintArea"
        Me.cHLprintArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cHLprintArea.Size = New System.Drawing.Size(144, 16)
        Me.cHLprintArea.TabIndex = 40
        Me.cHLprintArea.Text = "允许直接修改报表代码"
        Me.cHLprintArea.UseVisualStyleBackColor = False
        '
        'ExcelBorderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bExit
        Me.ClientSize = New System.Drawing.Size(503, 322)
        Me.Controls.Add(Me.cHLprintArea)
        Me.Controls.Add(Me.bToPDF)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.chkKY)
        Me.Controls.Add(Me.cQCYY)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.bPreView)
        Me.Controls.Add(Me.bExit)
        Me.Controls.Add(Me.Check1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DDBT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
