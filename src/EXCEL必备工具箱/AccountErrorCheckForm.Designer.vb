Namespace EXCEL必备工具箱
Partial Class AccountErrorCheckForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CG_EXIT = New System.Windows.Forms.Button()
        Me.CG_QD = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CG_MCLS = New System.Windows.Forms.NumericUpDown()
        Me.CG_HELP = New System.Windows.Forms.Button()
        Me.CG_HLKZ = New System.Windows.Forms.CheckBox()
        Me.CG_BTHS = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CG_SL = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CG_R2 = New System.Windows.Forms.RadioButton()
        Me.CG_R1 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CG_HLLZ = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Z_R2 = New System.Windows.Forms.RadioButton()
        Me.Z_R1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Z_LS = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Z_HLLZ = New System.Windows.Forms.CheckBox()
        Me.Z_HLKZ = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Z_MCLS = New System.Windows.Forms.NumericUpDown()
        Me.Z_BTHS = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Z_SL = New System.Windows.Forms.Button()
        Me.Z_EXIT = New System.Windows.Forms.Button()
        Me.Z_QD = New System.Windows.Forms.Button()
        Me.Z_HELP = New System.Windows.Forms.Button()
        CType(Me.CG_MCLS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CG_BTHS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Z_LS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Z_MCLS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Z_BTHS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CG_EXIT
        '
        Me.CG_EXIT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CG_EXIT.Location = New System.Drawing.Point(576, 568)
        Me.CG_EXIT.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_EXIT.Name = "CG_EXIT"
        Me.CG_EXIT.Size = New System.Drawing.Size(156, 60)
        Me.CG_EXIT.TabIndex = 4
        Me.CG_EXIT.Text = "退出(&T)"
        Me.CG_EXIT.UseVisualStyleBackColor = True
        '
        'CG_QD
        '
        Me.CG_QD.Location = New System.Drawing.Point(30, 568)
        Me.CG_QD.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_QD.Name = "CG_QD"
        Me.CG_QD.Size = New System.Drawing.Size(190, 60)
        Me.CG_QD.TabIndex = 4
        Me.CG_QD.Text = "确定(&O)"
        Me.CG_QD.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 42)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(334, 24)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "2、次月账面余额变化分析小于:"
        '
        'CG_MCLS
        '
        Me.CG_MCLS.AutoSize = True
        Me.CG_MCLS.Location = New System.Drawing.Point(394, 34)
        Me.CG_MCLS.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_MCLS.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.CG_MCLS.Name = "CG_MCLS"
        Me.CG_MCLS.Size = New System.Drawing.Size(82, 35)
        Me.CG_MCLS.TabIndex = 7
        Me.CG_MCLS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CG_MCLS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CG_HELP
        '
        Me.CG_HELP.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CG_HELP.Location = New System.Drawing.Point(228, 568)
        Me.CG_HELP.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_HELP.Name = "CG_HELP"
        Me.CG_HELP.Size = New System.Drawing.Size(154, 60)
        Me.CG_HELP.TabIndex = 8
        Me.CG_HELP.Text = "帮助(&H)"
        Me.CG_HELP.UseVisualStyleBackColor = True
        '
        'CG_HLKZ
        '
        Me.CG_HLKZ.AutoSize = True
        Me.CG_HLKZ.Checked = True
        Me.CG_HLKZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CG_HLKZ.Location = New System.Drawing.Point(44, 52)
        Me.CG_HLKZ.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_HLKZ.Name = "CG_HLKZ"
        Me.CG_HLKZ.Size = New System.Drawing.Size(210, 28)
        Me.CG_HLKZ.TabIndex = 9
        Me.CG_HLKZ.Text = "忽略科目的名称间的空格(不区分全半角)(&G)"
        Me.CG_HLKZ.UseVisualStyleBackColor = True
        '
        'CG_BTHS
        '
        Me.CG_BTHS.AutoSize = True
        Me.CG_BTHS.Location = New System.Drawing.Point(465, 86)
        Me.CG_BTHS.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_BTHS.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.CG_BTHS.Name = "CG_BTHS"
        Me.CG_BTHS.Size = New System.Drawing.Size(82, 35)
        Me.CG_BTHS.TabIndex = 11
        Me.CG_BTHS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CG_BTHS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 96)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(406, 24)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "3、并且大于:"
        '
        'CG_SL
        '
        Me.CG_SL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CG_SL.Location = New System.Drawing.Point(396, 568)
        Me.CG_SL.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_SL.Name = "CG_SL"
        Me.CG_SL.Size = New System.Drawing.Size(154, 60)
        Me.CG_SL.TabIndex = 12
        Me.CG_SL.Text = "试列（A&）"
        Me.CG_SL.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CG_R2)
        Me.GroupBox1.Controls.Add(Me.CG_R1)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 244)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Size = New System.Drawing.Size(714, 124)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "辅项初始化"
        '
        'CG_R2
        '
        Me.CG_R2.AutoSize = True
        Me.CG_R2.Location = New System.Drawing.Point(378, 56)
        Me.CG_R2.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_R2.Name = "CG_R2"
        Me.CG_R2.Size = New System.Drawing.Size(161, 28)
        Me.CG_R2.TabIndex = 1
        Me.CG_R2.Text = "结单后数据(&A)"
        Me.CG_R2.UseVisualStyleBackColor = True
        '
        'CG_R1
        '
        Me.CG_R1.AutoSize = True
        Me.CG_R1.Checked = True
        Me.CG_R1.Location = New System.Drawing.Point(48, 58)
        Me.CG_R1.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_R1.Name = "CG_R1"
        Me.CG_R1.Size = New System.Drawing.Size(161, 28)
        Me.CG_R1.TabIndex = 0
        Me.CG_R1.TabStop = True
        Me.CG_R1.Text = "结单前数据(&L)"
        Me.CG_R1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(516, 42)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 24)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "倍"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(583, 96)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 24)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "倍"
        '
        'CG_HLLZ
        '
        Me.CG_HLLZ.AutoSize = True
        Me.CG_HLLZ.Checked = True
        Me.CG_HLLZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CG_HLLZ.Location = New System.Drawing.Point(336, 52)
        Me.CG_HLLZ.Margin = New System.Windows.Forms.Padding(6)
        Me.CG_HLLZ.Name = "CG_HLLZ"
        Me.CG_HLLZ.Size = New System.Drawing.Size(246, 28)
        Me.CG_HLLZ.TabIndex = 16
        Me.CG_HLLZ.Text = "合并科目时忽略零值(&W)"
        Me.CG_HLLZ.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(42, 148)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(460, 24)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "帐面余额分析/次月账面余额分析:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(48, 25)
        Me.TabControl1.Location = New System.Drawing.Point(2, 15)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(758, 738)
        Me.TabControl1.TabIndex = 18
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.CG_SL)
        Me.TabPage1.Controls.Add(Me.CG_EXIT)
        Me.TabPage1.Controls.Add(Me.CG_QD)
        Me.TabPage1.Controls.Add(Me.CG_HELP)
        Me.TabPage1.Location = New System.Drawing.Point(8, 33)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage1.Size = New System.Drawing.Size(742, 697)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "科目差错"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CG_HLLZ)
        Me.GroupBox3.Controls.Add(Me.CG_HLKZ)
        Me.GroupBox3.Location = New System.Drawing.Point(18, 392)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Size = New System.Drawing.Size(714, 114)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "必须相等"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CG_MCLS)
        Me.GroupBox2.Controls.Add(Me.CG_BTHS)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 14)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(714, 200)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "查找科目差错"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.Z_SL)
        Me.TabPage2.Controls.Add(Me.Z_EXIT)
        Me.TabPage2.Controls.Add(Me.Z_QD)
        Me.TabPage2.Controls.Add(Me.Z_HELP)
        Me.TabPage2.Location = New System.Drawing.Point(8, 33)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage2.Size = New System.Drawing.Size(742, 697)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "自动校正"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Z_R2)
        Me.GroupBox7.Controls.Add(Me.Z_R1)
        Me.GroupBox7.Location = New System.Drawing.Point(18, 388)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox7.Size = New System.Drawing.Size(714, 92)
        Me.GroupBox7.TabIndex = 19
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "辅项初始化"
        '
        'Z_R2
        '
        Me.Z_R2.AutoSize = True
        Me.Z_R2.Location = New System.Drawing.Point(378, 42)
        Me.Z_R2.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_R2.Name = "Z_R2"
        Me.Z_R2.Size = New System.Drawing.Size(161, 28)
        Me.Z_R2.TabIndex = 1
        Me.Z_R2.Text = "结单后数据(&A)"
        Me.Z_R2.UseVisualStyleBackColor = True
        '
        'Z_R1
        '
        Me.Z_R1.AutoSize = True
        Me.Z_R1.Checked = True
        Me.Z_R1.Location = New System.Drawing.Point(48, 44)
        Me.Z_R1.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_R1.Name = "Z_R1"
        Me.Z_R1.Size = New System.Drawing.Size(161, 28)
        Me.Z_R1.TabIndex = 0
        Me.Z_R1.TabStop = True
        Me.Z_R1.Text = "结单前数据(&L)"
        Me.Z_R1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Z_LS)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Location = New System.Drawing.Point(18, 210)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Size = New System.Drawing.Size(714, 162)
        Me.GroupBox6.TabIndex = 25
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "冲谷比较"
        '
        'Z_LS
        '
        Me.Z_LS.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Z_LS.Location = New System.Drawing.Point(223, 112)
        Me.Z_LS.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_LS.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.Z_LS.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Z_LS.Name = "Z_LS"
        Me.Z_LS.Size = New System.Drawing.Size(96, 35)
        Me.Z_LS.TabIndex = 21
        Me.Z_LS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Z_LS.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(18, 118)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(160, 24)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "明细账对照数列表"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 74)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(682, 24)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "1、满足一级科目:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 34)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(385, 24)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "科目:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Z_HLLZ)
        Me.GroupBox4.Controls.Add(Me.Z_HLKZ)
        Me.GroupBox4.Location = New System.Drawing.Point(18, 494)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Size = New System.Drawing.Size(714, 94)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "必须相等"
        '
        'Z_HLLZ
        '
        Me.Z_HLLZ.AutoSize = True
        Me.Z_HLLZ.Checked = True
        Me.Z_HLLZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Z_HLLZ.Location = New System.Drawing.Point(336, 42)
        Me.Z_HLLZ.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_HLLZ.Name = "Z_HLLZ"
        Me.Z_HLLZ.Size = New System.Drawing.Size(246, 28)
        Me.Z_HLLZ.TabIndex = 16
        Me.Z_HLLZ.Text = "合并科目时忽略零值(&W)"
        Me.Z_HLLZ.UseVisualStyleBackColor = True
        '
        'Z_HLKZ
        '
        Me.Z_HLKZ.AutoSize = True
        Me.Z_HLKZ.Checked = True
        Me.Z_HLKZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Z_HLKZ.Location = New System.Drawing.Point(44, 42)
        Me.Z_HLKZ.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_HLKZ.Name = "Z_HLKZ"
        Me.Z_HLKZ.Size = New System.Drawing.Size(210, 28)
        Me.Z_HLKZ.TabIndex = 9
        Me.Z_HLKZ.Text = "忽略科目的名称间的空格(不区分全半角)(&G)"
        Me.Z_HLKZ.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Z_MCLS)
        Me.GroupBox5.Controls.Add(Me.Z_BTHS)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Location = New System.Drawing.Point(18, 14)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox5.Size = New System.Drawing.Size(714, 184)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "查找科目差错"
        '
        'Z_MCLS
        '
        Me.Z_MCLS.AutoSize = True
        Me.Z_MCLS.Location = New System.Drawing.Point(415, 34)
        Me.Z_MCLS.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_MCLS.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.Z_MCLS.Name = "Z_MCLS"
        Me.Z_MCLS.Size = New System.Drawing.Size(82, 35)
        Me.Z_MCLS.TabIndex = 7
        Me.Z_MCLS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Z_MCLS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Z_BTHS
        '
        Me.Z_BTHS.AutoSize = True
        Me.Z_BTHS.Location = New System.Drawing.Point(485, 86)
        Me.Z_BTHS.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_BTHS.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.Z_BTHS.Name = "Z_BTHS"
        Me.Z_BTHS.Size = New System.Drawing.Size(82, 35)
        Me.Z_BTHS.TabIndex = 11
        Me.Z_BTHS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Z_BTHS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 140)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 24)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "帐面余额分析/次月账面余额分析:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 42)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(334, 24)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "2、次月账面余额变化分析小于:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(604, 96)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 24)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "倍"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(38, 94)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(406, 24)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "3、并且大于:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(553, 42)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 24)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "倍"
        '
        'Z_SL
        '
        Me.Z_SL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Z_SL.Location = New System.Drawing.Point(396, 596)
        Me.Z_SL.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_SL.Name = "Z_SL"
        Me.Z_SL.Size = New System.Drawing.Size(154, 60)
        Me.Z_SL.TabIndex = 22
        Me.Z_SL.Text = "试列（A&）"
        Me.Z_SL.UseVisualStyleBackColor = True
        '
        'Z_EXIT
        '
        Me.Z_EXIT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Z_EXIT.Location = New System.Drawing.Point(576, 596)
        Me.Z_EXIT.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_EXIT.Name = "Z_EXIT"
        Me.Z_EXIT.Size = New System.Drawing.Size(156, 60)
        Me.Z_EXIT.TabIndex = 19
        Me.Z_EXIT.Text = "退出(&T)"
        Me.Z_EXIT.UseVisualStyleBackColor = True
        '
        'Z_QD
        '
        Me.Z_QD.Location = New System.Drawing.Point(30, 596)
        Me.Z_QD.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_QD.Name = "Z_QD"
        Me.Z_QD.Size = New System.Drawing.Size(190, 60)
        Me.Z_QD.TabIndex = 20
        Me.Z_QD.Text = "确定(&O)"
        Me.Z_QD.UseVisualStyleBackColor = True
        '
        'Z_HELP
        '
        Me.Z_HELP.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Z_HELP.Location = New System.Drawing.Point(228, 596)
        Me.Z_HELP.Margin = New System.Windows.Forms.Padding(6)
        Me.Z_HELP.Name = "Z_HELP"
        Me.Z_HELP.Size = New System.Drawing.Size(154, 60)
        Me.Z_HELP.TabIndex = 21
        Me.Z_HELP.Text = "帮助(&H)"
        Me.Z_HELP.UseVisualStyleBackColor = True
        '
        'AccountErrorCheckForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CG_EXIT
        Me.ClientSize = New System.Drawing.Size(758, 746)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExcelToolboxForm6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        CType(Me.CG_MCLS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CG_BTHS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.Z_LS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Z_MCLS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Z_BTHS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CG_EXIT As System.Windows.Forms.Button
    Friend WithEvents CG_QD As System.Windows.Forms.Button
    Friend WithEvents CG_MCLS As System.Windows.Forms.NumericUpDown
    Friend WithEvents CG_HELP As System.Windows.Forms.Button
    Friend WithEvents CG_HLKZ As System.Windows.Forms.CheckBox
    Friend WithEvents CG_BTHS As System.Windows.Forms.NumericUpDown
    Friend WithEvents CG_SL As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CG_R2 As System.Windows.Forms.RadioButton
    Friend WithEvents CG_R1 As System.Windows.Forms.RadioButton
    Friend WithEvents CG_HLLZ As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Z_R2 As System.Windows.Forms.RadioButton
    Friend WithEvents Z_R1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Z_LS As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Z_HLLZ As System.Windows.Forms.CheckBox
    Friend WithEvents Z_HLKZ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Z_MCLS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Z_BTHS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Z_SL As System.Windows.Forms.Button
    Friend WithEvents Z_EXIT As System.Windows.Forms.Button
    Friend WithEvents Z_QD As System.Windows.Forms.Button
    Friend WithEvents Z_HELP As System.Windows.Forms.Button
    Private Label1 As System.Windows.Forms.Label
    Private Label8 As Label
    Private Label9 As Label
    Private Label10 As Label
    Private Label12 As System.Windows.Forms.Label
    Private Label11 As System.Windows.Forms.Label
    Private Label2 As System.Windows.Forms.Label
    Private Label4 As System.Windows.Forms.Label
    Private Label3 As System.Windows.Forms.Label
    Private Label13 As System.Windows.Forms.Label
    Private Label7 As System.Windows.Forms.Label
    Private Label6 As System.Windows.Forms.Label
    Private Label5 As System.Windows.Forms.Label
End Class
End Namespace
