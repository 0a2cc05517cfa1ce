Namespace EXCEL必备工具箱
Partial Class CellTextForm
    Inherits System.Windows.Forms.Form

    '注释: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.CombineRadio = New System.Windows.Forms.RadioButton()
        Me.RowOptionRadio = New System.Windows.Forms.RadioButton()
        Me.ColumnOptionRadio = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.ValueOptionRadio = New System.Windows.Forms.RadioButton()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.ShowSheetRadio = New System.Windows.Forms.RadioButton()
        Me.ChangeRadio = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkSSWR = New System.Windows.Forms.CheckBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.FormatRadio3 = New System.Windows.Forms.RadioButton()
        Me.FormatRadio2 = New System.Windows.Forms.RadioButton()
        Me.FormatRadio1 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ChkKJ = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.chkHLGS = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.JG = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.WB_XSW = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ActiveWorkbookRadio = New System.Windows.Forms.RadioButton()
        Me.AllWorkbooksRadio = New System.Windows.Forms.RadioButton()
        Me.SelectedWorkbooksRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.WB_JG = New System.Windows.Forms.Label()
        Me.WB_TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.WB_WZ2 = New System.Windows.Forms.RadioButton()
        Me.WB_WZ1 = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.WB_XSW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'InputTextBox
        '
        Me.InputTextBox.ReadOnly = False
        Me.InputTextBox.BackColor = System.Drawing.Color.White
        Me.InputTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputTextBox.ForeColor = System.Drawing.Color.Black
        Me.InputTextBox.Location = New System.Drawing.Point(99, 66)
        Me.InputTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.InputTextBox.MaxLength = 0
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputTextBox.Size = New System.Drawing.Size(92, 21)
        Me.InputTextBox.TabIndex = 17
        Me.InputTextBox.Text = ""
        Me.InputTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CombineRadio
        '
        Me.CombineRadio.AutoSize = True
        Me.CombineRadio.BackColor = System.Drawing.Color.Transparent
        Me.CombineRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CombineRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CombineRadio.Location = New System.Drawing.Point(10, 68)
        Me.CombineRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.CombineRadio.Name = "CombineRadio"
        Me.CombineRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CombineRadio.Size = New System.Drawing.Size(95, 16)
        Me.CombineRadio.TabIndex = 16
        Me.CombineRadio.TabStop = True
        Me.CombineRadio.Text = ""
        Me.CombineRadio.UseVisualStyleBackColor = False
        '
        'RowOptionRadio
        '
        Me.RowOptionRadio.AutoSize = True
        Me.RowOptionRadio.BackColor = System.Drawing.Color.Transparent
        Me.RowOptionRadio.Checked = True
        Me.RowOptionRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RowOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RowOptionRadio.Location = New System.Drawing.Point(10, 45)
        Me.RowOptionRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.RowOptionRadio.Name = "RowOptionRadio"
        Me.RowOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RowOptionRadio.Size = New System.Drawing.Size(83, 16)
        Me.RowOptionRadio.TabIndex = 8
        Me.RowOptionRadio.TabStop = True
        Me.RowOptionRadio.Text = ""
        Me.RowOptionRadio.UseVisualStyleBackColor = False
        '
        'ColumnOptionRadio
        '
        Me.ColumnOptionRadio.AutoSize = True
        Me.ColumnOptionRadio.BackColor = System.Drawing.Color.Transparent
        Me.ColumnOptionRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColumnOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnOptionRadio.Location = New System.Drawing.Point(10, 22)
        Me.ColumnOptionRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.ColumnOptionRadio.Name = "ColumnOptionRadio"
        Me.ColumnOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnOptionRadio.Size = New System.Drawing.Size(83, 16)
        Me.ColumnOptionRadio.TabIndex = 7
        Me.ColumnOptionRadio.TabStop = True
        Me.ColumnOptionRadio.Text = ""
        Me.ColumnOptionRadio.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.InputTextBox)
        Me.Frame2.Controls.Add(Me.CombineRadio)
        Me.Frame2.Controls.Add(Me.ValueOptionRadio)
        Me.Frame2.Controls.Add(Me.RowOptionRadio)
        Me.Frame2.Controls.Add(Me.ColumnOptionRadio)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(7, 55)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(210, 93)
        Me.Frame2.TabIndex = 17
        Me.Frame2.TabStop = False
        Me.Frame2.Text = ""
        '
        'ValueOptionRadio
        '
        Me.ValueOptionRadio.AutoSize = True
        Me.ValueOptionRadio.BackColor = System.Drawing.Color.Transparent
        Me.ValueOptionRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ValueOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueOptionRadio.Location = New System.Drawing.Point(117, 45)
        Me.ValueOptionRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.ValueOptionRadio.Name = "ValueOptionRadio"
        Me.ValueOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueOptionRadio.Size = New System.Drawing.Size(83, 16)
        Me.ValueOptionRadio.TabIndex = 8
        Me.ValueOptionRadio.Text = ""
        Me.ValueOptionRadio.UseVisualStyleBackColor = False
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.Color.White
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.ForeColor = System.Drawing.Color.Black
        Me.Combo1.Items.AddRange(New Object() {"", "", "", "", "", ""})
        Me.Combo1.Location = New System.Drawing.Point(114, 62)
        Me.Combo1.Margin = New System.Windows.Forms.Padding(2)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(56, 20)
        Me.Combo1.TabIndex = 18
        '
        'ShowSheetRadio
        '
        Me.ShowSheetRadio.AutoSize = True
        Me.ShowSheetRadio.BackColor = System.Drawing.Color.Transparent
        Me.ShowSheetRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ShowSheetRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowSheetRadio.Location = New System.Drawing.Point(9, 22)
        Me.ShowSheetRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.ShowSheetRadio.Name = "ShowSheetRadio"
        Me.ShowSheetRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowSheetRadio.Size = New System.Drawing.Size(143, 16)
        Me.ShowSheetRadio.TabIndex = 12
        Me.ShowSheetRadio.TabStop = True
        Me.ShowSheetRadio.Text = ""
        Me.ShowSheetRadio.UseVisualStyleBackColor = False
        '
        'ChangeRadio
        '
        Me.ChangeRadio.AutoSize = True
        Me.ChangeRadio.BackColor = System.Drawing.Color.Transparent
        Me.ChangeRadio.Checked = True
        Me.ChangeRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChangeRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChangeRadio.Location = New System.Drawing.Point(9, 44)
        Me.ChangeRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.ChangeRadio.Name = "ChangeRadio"
        Me.ChangeRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChangeRadio.Size = New System.Drawing.Size(71, 16)
        Me.ChangeRadio.TabIndex = 11
        Me.ChangeRadio.TabStop = True
        Me.ChangeRadio.Text = ""
        Me.ChangeRadio.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 64)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(83, 12)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "分隔符"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.Transparent
        Me.Frame3.Controls.Add(Me.chkSSWR)
        Me.Frame3.Controls.Add(Me.Combo1)
        Me.Frame3.Controls.Add(Me.ShowSheetRadio)
        Me.Frame3.Controls.Add(Me.ChangeRadio)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(221, 55)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(245, 93)
        Me.Frame3.TabIndex = 18
        Me.Frame3.TabStop = False
        Me.Frame3.Text = ""
        '
        'chkSSWR
        '
        Me.chkSSWR.AutoSize = True
        Me.chkSSWR.Location = New System.Drawing.Point(172, 62)
        Me.chkSSWR.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSSWR.Name = "chkSSWR"
        Me.chkSSWR.Size = New System.Drawing.Size(72, 16)
        Me.chkSSWR.TabIndex = 20
        Me.chkSSWR.Text = "设置为?"
        Me.chkSSWR.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.Transparent
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(49, 295)
        Me.Command1.Margin = New System.Windows.Forms.Padding(2)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(93, 32)
        Me.Command1.TabIndex = 19
        Me.Command1.Text = "帮 助"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.Transparent
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(368, 295)
        Me.Command2.Margin = New System.Windows.Forms.Padding(2)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(93, 32)
        Me.Command2.TabIndex = 20
        Me.Command2.Text = "帮 助"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'FormatRadio3
        '
        Me.FormatRadio3.AutoSize = True
        Me.FormatRadio3.BackColor = System.Drawing.Color.Transparent
        Me.FormatRadio3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormatRadio3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormatRadio3.Location = New System.Drawing.Point(313, 18)
        Me.FormatRadio3.Margin = New System.Windows.Forms.Padding(2)
        Me.FormatRadio3.Name = "FormatRadio3"
        Me.FormatRadio3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatRadio3.Size = New System.Drawing.Size(131, 16)
        Me.FormatRadio3.TabIndex = 4
        Me.FormatRadio3.TabStop = True
        Me.FormatRadio3.Text = ""
        Me.FormatRadio3.UseVisualStyleBackColor = False
        '
        'FormatRadio2
        '
        Me.FormatRadio2.AutoSize = True
        Me.FormatRadio2.BackColor = System.Drawing.Color.Transparent
        Me.FormatRadio2.Checked = True
        Me.FormatRadio2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormatRadio2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormatRadio2.Location = New System.Drawing.Point(154, 18)
        Me.FormatRadio2.Margin = New System.Windows.Forms.Padding(2)
        Me.FormatRadio2.Name = "FormatRadio2"
        Me.FormatRadio2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatRadio2.Size = New System.Drawing.Size(83, 16)
        Me.FormatRadio2.TabIndex = 3
        Me.FormatRadio2.TabStop = True
        Me.FormatRadio2.Text = ""
        Me.FormatRadio2.UseVisualStyleBackColor = False
        '
        'FormatRadio1
        '
        Me.FormatRadio1.AutoSize = True
        Me.FormatRadio1.BackColor = System.Drawing.Color.Transparent
        Me.FormatRadio1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormatRadio1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormatRadio1.Location = New System.Drawing.Point(15, 18)
        Me.FormatRadio1.Margin = New System.Windows.Forms.Padding(2)
        Me.FormatRadio1.Name = "FormatRadio1"
        Me.FormatRadio1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatRadio1.Size = New System.Drawing.Size(71, 16)
        Me.FormatRadio1.TabIndex = 2
        Me.FormatRadio1.TabStop = True
        Me.FormatRadio1.Text = ""
        Me.FormatRadio1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.FormatRadio1)
        Me.Frame1.Controls.Add(Me.FormatRadio2)
        Me.Frame1.Controls.Add(Me.FormatRadio3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 5)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(461, 44)
        Me.Frame1.TabIndex = 16
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "单元格起始编号"
        '
        'ChkKJ
        '
        Me.ChkKJ.AutoSize = True
        Me.ChkKJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkKJ.Location = New System.Drawing.Point(17, 273)
        Me.ChkKJ.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkKJ.Name = "ChkKJ"
        Me.ChkKJ.Size = New System.Drawing.Size(168, 16)
        Me.ChkKJ.TabIndex = 21
        Me.ChkKJ.Text = "快捷工具"
        Me.ChkKJ.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(230, 295)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(93, 32)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "继续创建"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton7)
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 152)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(459, 42)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "数据行生成单条记录"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton7.Location = New System.Drawing.Point(223, 18)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(119, 16)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.Text = "是否?"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton6.Location = New System.Drawing.Point(13, 18)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(119, 16)
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "是否?"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'chkHLGS
        '
        Me.chkHLGS.AutoSize = True
        Me.chkHLGS.Checked = True
        Me.chkHLGS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHLGS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkHLGS.Location = New System.Drawing.Point(230, 273)
        Me.chkHLGS.Margin = New System.Windows.Forms.Padding(2)
        Me.chkHLGS.Name = "chkHLGS"
        Me.chkHLGS.Size = New System.Drawing.Size(132, 16)
        Me.chkHLGS.TabIndex = 24
        Me.chkHLGS.Text = "合并单元作为一个整体记录"
        Me.chkHLGS.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.JG)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 199)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(458, 66)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "输出"
        '
        'JG
        '
        Me.JG.AutoSize = True
        Me.JG.Location = New System.Drawing.Point(261, 21)
        Me.JG.Name = "JG"
        Me.JG.Size = New System.Drawing.Size(41, 12)
        Me.JG.TabIndex = 3
        Me.JG.Text = ""
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Location = New System.Drawing.Point(50, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(149, 21)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Text = ""
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(210, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Label5"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(65, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(209, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Label7"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Label4"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(482, 365)
        Me.TabControl1.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Frame1)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Frame2)
        Me.TabPage1.Controls.Add(Me.chkHLGS)
        Me.TabPage1.Controls.Add(Me.Frame3)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Command1)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Command2)
        Me.TabPage1.Controls.Add(Me.ChkKJ)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(474, 339)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "常规"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(474, 339)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "数据有效性"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.WB_XSW)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 56)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(459, 47)
        Me.GroupBox5.TabIndex = 36
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "分拆数据行书写模板"
        '
        'WB_XSW
        '
        Me.WB_XSW.Location = New System.Drawing.Point(154, 16)
        Me.WB_XSW.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.WB_XSW.Name = "WB_XSW"
        Me.WB_XSW.Size = New System.Drawing.Size(59, 21)
        Me.WB_XSW.TabIndex = 4
        Me.WB_XSW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WB_XSW.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "行字母(最大26)："
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ActiveWorkbookRadio)
        Me.GroupBox2.Controls.Add(Me.AllWorkbooksRadio)
        Me.GroupBox2.Controls.Add(Me.SelectedWorkbooksRadio)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(461, 44)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "单元格起始编号"
        '
        'ActiveWorkbookRadio
        '
        Me.ActiveWorkbookRadio.AutoSize = True
        Me.ActiveWorkbookRadio.BackColor = System.Drawing.Color.Transparent
        Me.ActiveWorkbookRadio.Checked = True
        Me.ActiveWorkbookRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActiveWorkbookRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ActiveWorkbookRadio.Location = New System.Drawing.Point(15, 18)
        Me.ActiveWorkbookRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.ActiveWorkbookRadio.Name = "ActiveWorkbookRadio"
        Me.ActiveWorkbookRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActiveWorkbookRadio.Size = New System.Drawing.Size(71, 16)
        Me.ActiveWorkbookRadio.TabIndex = 2
        Me.ActiveWorkbookRadio.TabStop = True
        Me.ActiveWorkbookRadio.Text = ""
        Me.ActiveWorkbookRadio.UseVisualStyleBackColor = False
        '
        'AllWorkbooksRadio
        '
        Me.AllWorkbooksRadio.AutoSize = True
        Me.AllWorkbooksRadio.BackColor = System.Drawing.Color.Transparent
        Me.AllWorkbooksRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AllWorkbooksRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AllWorkbooksRadio.Location = New System.Drawing.Point(154, 18)
        Me.AllWorkbooksRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.AllWorkbooksRadio.Name = "AllWorkbooksRadio"
        Me.AllWorkbooksRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AllWorkbooksRadio.Size = New System.Drawing.Size(83, 16)
        Me.AllWorkbooksRadio.TabIndex = 3
        Me.AllWorkbooksRadio.Text = ""
        Me.AllWorkbooksRadio.UseVisualStyleBackColor = False
        '
        'SelectedWorkbooksRadio
        '
        Me.SelectedWorkbooksRadio.AutoSize = True
        Me.SelectedWorkbooksRadio.BackColor = System.Drawing.Color.Transparent
        Me.SelectedWorkbooksRadio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectedWorkbooksRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectedWorkbooksRadio.Location = New System.Drawing.Point(313, 18)
        Me.SelectedWorkbooksRadio.Margin = New System.Windows.Forms.Padding(2)
        Me.SelectedWorkbooksRadio.Name = "SelectedWorkbooksRadio"
        Me.SelectedWorkbooksRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectedWorkbooksRadio.Size = New System.Drawing.Size(131, 16)
        Me.SelectedWorkbooksRadio.TabIndex = 4
        Me.SelectedWorkbooksRadio.TabStop = True
        Me.SelectedWorkbooksRadio.Text = ""
        Me.SelectedWorkbooksRadio.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.WB_JG)
        Me.GroupBox4.Controls.Add(Me.WB_TextBox1)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 183)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(463, 107)
        Me.GroupBox4.TabIndex = 35
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "输出"
        '
        'WB_JG
        '
        Me.WB_JG.AutoSize = True
        Me.WB_JG.Location = New System.Drawing.Point(47, 56)
        Me.WB_JG.Name = "WB_JG"
        Me.WB_JG.Size = New System.Drawing.Size(299, 12)
        Me.WB_JG.TabIndex = 3
        Me.WB_JG.Text = ""
        '
        'WB_TextBox1
        '
        Me.WB_TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.WB_TextBox1.Location = New System.Drawing.Point(46, 22)
        Me.WB_TextBox1.Name = "WB_TextBox1"
        Me.WB_TextBox1.Size = New System.Drawing.Size(407, 21)
        Me.WB_TextBox1.TabIndex = 5
        Me.WB_TextBox1.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Label5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(9, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Label7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Label4"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.WB_WZ2)
        Me.GroupBox7.Controls.Add(Me.WB_WZ1)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 120)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox7.Size = New System.Drawing.Size(461, 51)
        Me.GroupBox7.TabIndex = 33
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "数据行生成单条记录"
        '
        'WB_WZ2
        '
        Me.WB_WZ2.AutoSize = True
        Me.WB_WZ2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.WB_WZ2.Location = New System.Drawing.Point(313, 20)
        Me.WB_WZ2.Margin = New System.Windows.Forms.Padding(2)
        Me.WB_WZ2.Name = "WB_WZ2"
        Me.WB_WZ2.Size = New System.Drawing.Size(119, 16)
        Me.WB_WZ2.TabIndex = 0
        Me.WB_WZ2.Text = "是否?"
        Me.WB_WZ2.UseVisualStyleBackColor = True
        '
        'WB_WZ1
        '
        Me.WB_WZ1.AutoSize = True
        Me.WB_WZ1.Checked = True
        Me.WB_WZ1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.WB_WZ1.Location = New System.Drawing.Point(13, 20)
        Me.WB_WZ1.Margin = New System.Windows.Forms.Padding(2)
        Me.WB_WZ1.Name = "WB_WZ1"
        Me.WB_WZ1.Size = New System.Drawing.Size(119, 16)
        Me.WB_WZ1.TabIndex = 0
        Me.WB_WZ1.TabStop = True
        Me.WB_WZ1.Text = "是否?"
        Me.WB_WZ1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(49, 295)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(93, 32)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "帮 助"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(230, 295)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(93, 32)
        Me.Button3.TabIndex = 32
        Me.Button3.Text = "继续创建"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Location = New System.Drawing.Point(368, 295)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button4.Size = New System.Drawing.Size(93, 32)
        Me.Button4.TabIndex = 30
        Me.Button4.Text = "帮 助"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'CellTextForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(489, 370)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CellTextForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.WB_XSW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
