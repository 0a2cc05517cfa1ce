Namespace EXCEL必备工具箱
Partial Public Class StatementPresetForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RQcom = New System.Windows.Forms.ComboBox()
        Me.ZYcom = New System.Windows.Forms.ComboBox()
        Me.SRcom = New System.Windows.Forms.ComboBox()
        Me.SRbt = New System.Windows.Forms.ComboBox()
        Me.ZYbt = New System.Windows.Forms.ComboBox()
        Me.RQbt = New System.Windows.Forms.ComboBox()
        Me.ZCpanel = New System.Windows.Forms.Panel()
        Me.ZCcom = New System.Windows.Forms.ComboBox()
        Me.ZCbt = New System.Windows.Forms.ComboBox()
        Me.ZCts = New System.Windows.Forms.Label()
        Me.ZClabel1 = New System.Windows.Forms.Label()
        Me.ZClabel3 = New System.Windows.Forms.Label()
        Me.ZClabel2 = New System.Windows.Forms.Label()
        Me.SZpanel = New System.Windows.Forms.Panel()
        Me.SZcom = New System.Windows.Forms.ComboBox()
        Me.SZbt = New System.Windows.Forms.ComboBox()
        Me.SZts = New System.Windows.Forms.Label()
        Me.SZlabel1 = New System.Windows.Forms.Label()
        Me.SZlabel3 = New System.Windows.Forms.Label()
        Me.SZlabel2 = New System.Windows.Forms.Label()
        Me.SRts = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ZYts = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.RQts = New System.Windows.Forms.Label()
        Me.SRlabel1 = New System.Windows.Forms.Label()
        Me.JEtype = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nBT = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComYH = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.ZCpanel.SuspendLayout()
        Me.SZpanel.SuspendLayout()
        CType(Me.nBT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button4
        '
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Location = New System.Drawing.Point(967, 617)
        Me.Button4.Name = StringResources.StringResources.GetString(15302)
        Me.Button4.Size = New System.Drawing.Size(150, 63)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = StringResources.StringResources.GetString(1796)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RQcom)
        Me.GroupBox1.Controls.Add(Me.ZYcom)
        Me.GroupBox1.Controls.Add(Me.SRcom)
        Me.GroupBox1.Controls.Add(Me.SRbt)
        Me.GroupBox1.Controls.Add(Me.ZYbt)
        Me.GroupBox1.Controls.Add(Me.RQbt)
        Me.GroupBox1.Controls.Add(Me.ZCpanel)
        Me.GroupBox1.Controls.Add(Me.SZpanel)
        Me.GroupBox1.Controls.Add(Me.SRts)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.ZYts)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.RQts)
        Me.GroupBox1.Controls.Add(Me.SRlabel1)
        Me.GroupBox1.Controls.Add(Me.JEtype)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nBT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 86)
        Me.GroupBox1.Name = CStr(LookupText(1812))
        Me.GroupBox1.Size = New System.Drawing.Size(1107, 470)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = StringResources.StringResources.GetString(115582)
        '
        'RQcom
        '
        Me.RQcom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RQcom.FormattingEnabled = True
        Me.RQcom.Location = New System.Drawing.Point(281, 115)
        Me.RQcom.Margin = New System.Windows.Forms.Padding(6)
        Me.RQcom.Name = StringResources.StringResources.GetString(115596)
        Me.RQcom.Size = New System.Drawing.Size(98, 32)
        Me.RQcom.TabIndex = 14
        '
        'ZYcom
        '
        Me.ZYcom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ZYcom.FormattingEnabled = True
        Me.ZYcom.Location = New System.Drawing.Point(283, 172)
        Me.ZYcom.Margin = New System.Windows.Forms.Padding(6)
        Me.ZYcom.Name = CStr(LookupText(115610))
        Me.ZYcom.Size = New System.Drawing.Size(98, 32)
        Me.ZYcom.TabIndex = 41
        '
        'SRcom
        '
        Me.SRcom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SRcom.FormattingEnabled = True
        Me.SRcom.Location = New System.Drawing.Point(281, 343)
        Me.SRcom.Margin = New System.Windows.Forms.Padding(6)
        Me.SRcom.Name = CStr(LookupText(115624))
        Me.SRcom.Size = New System.Drawing.Size(98, 32)
        Me.SRcom.TabIndex = 51
        '
        'SRbt
        '
        Me.SRbt.FormattingEnabled = True
        Me.SRbt.Items.AddRange(New Object() {StringResources.StringResources.GetString(115638), LookupText(115650), StringResources.StringResources.GetString(115662), LookupText(115706), StringResources.StringResources.GetString(115714), StringResources.StringResources.GetString(115726), StringResources.StringResources.GetString(115738), StringResources.StringResources.GetString(115752)})
        Me.SRbt.Location = New System.Drawing.Point(493, 344)
        Me.SRbt.Name = CStr(LookupText(115780))
        Me.SRbt.Size = New System.Drawing.Size(282, 32)
        Me.SRbt.TabIndex = 56
        '
        'ZYbt
        '
        Me.ZYbt.FormattingEnabled = True
        Me.ZYbt.Items.AddRange(New Object() {StringResources.StringResources.GetString(115792), StringResources.StringResources.GetString(115800), LookupText(115830)})
        Me.ZYbt.Location = New System.Drawing.Point(493, 173)
        Me.ZYbt.Name = StringResources.StringResources.GetString(115842)
        Me.ZYbt.Size = New System.Drawing.Size(282, 32)
        Me.ZYbt.TabIndex = 54
        '
        'RQbt
        '
        Me.RQbt.FormattingEnabled = True
        Me.RQbt.Items.AddRange(New Object() {StringResources.StringResources.GetString(115854), LookupText(115862), StringResources.StringResources.GetString(115872), LookupText(115884), LookupText(115936)})
        Me.RQbt.Location = New System.Drawing.Point(493, 111)
        Me.RQbt.Name = StringResources.StringResources.GetString(115948)
        Me.RQbt.Size = New System.Drawing.Size(282, 32)
        Me.RQbt.TabIndex = 53
        '
        'ZCpanel
        '
        Me.ZCpanel.Controls.Add(Me.ZCcom)
        Me.ZCpanel.Controls.Add(Me.ZCbt)
        Me.ZCpanel.Controls.Add(Me.ZCts)
        Me.ZCpanel.Controls.Add(Me.ZClabel1)
        Me.ZCpanel.Controls.Add(Me.ZClabel3)
        Me.ZCpanel.Controls.Add(Me.ZClabel2)
        Me.ZCpanel.Location = New System.Drawing.Point(23, 393)
        Me.ZCpanel.Name = StringResources.StringResources.GetString(115960)
        Me.ZCpanel.Size = New System.Drawing.Size(1089, 62)
        Me.ZCpanel.TabIndex = 40
        '
        'ZCcom
        '
        Me.ZCcom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ZCcom.FormattingEnabled = True
        Me.ZCcom.Location = New System.Drawing.Point(260, 9)
        Me.ZCcom.Margin = New System.Windows.Forms.Padding(6)
        Me.ZCcom.Name = StringResources.StringResources.GetString(115978)
        Me.ZCcom.Size = New System.Drawing.Size(98, 32)
        Me.ZCcom.TabIndex = 56
        '
        'ZCbt
        '
        Me.ZCbt.FormattingEnabled = True
        Me.ZCbt.Items.AddRange(New Object() {LookupText(115992), StringResources.StringResources.GetString(116004), LookupText(116012), StringResources.StringResources.GetString(116024), StringResources.StringResources.GetString(116036), StringResources.StringResources.GetString(116050)})
        Me.ZCbt.Location = New System.Drawing.Point(469, 9)
        Me.ZCbt.Name = StringResources.StringResources.GetString(116080)
        Me.ZCbt.Size = New System.Drawing.Size(282, 32)
        Me.ZCbt.TabIndex = 57
        '
        'ZCts
        '
        Me.ZCts.AutoSize = True
        Me.ZCts.Location = New System.Drawing.Point(757, 13)
        Me.ZCts.Name = StringResources.StringResources.GetString(116092)
        Me.ZCts.Size = New System.Drawing.Size(298, 24)
        Me.ZCts.TabIndex = 57
        Me.ZCts.Text = StringResources.StringResources.GetString(116104)
        '
        'ZClabel1
        '
        Me.ZClabel1.AutoSize = True
        Me.ZClabel1.Font = New System.Drawing.Font(CStr(LookupText(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ZClabel1.Location = New System.Drawing.Point(9, 13)
        Me.ZClabel1.Name = CStr(LookupText(116134))
        Me.ZClabel1.Size = New System.Drawing.Size(135, 24)
        Me.ZClabel1.TabIndex = 31
        Me.ZClabel1.Text = CStr(LookupText(116154))
        '
        'ZClabel3
        '
        Me.ZClabel3.AutoSize = True
        Me.ZClabel3.Location = New System.Drawing.Point(384, 13)
        Me.ZClabel3.Name = CStr(LookupText(116168))
        Me.ZClabel3.Size = New System.Drawing.Size(82, 24)
        Me.ZClabel3.TabIndex = 53
        Me.ZClabel3.Text = StringResources.StringResources.GetString(116188)
        '
        'ZClabel2
        '
        Me.ZClabel2.AutoSize = True
        Me.ZClabel2.Location = New System.Drawing.Point(161, 13)
        Me.ZClabel2.Name = CStr(LookupText(116198))
        Me.ZClabel2.Size = New System.Drawing.Size(106, 24)
        Me.ZClabel2.TabIndex = 55
        Me.ZClabel2.Text = StringResources.StringResources.GetString(116218)
        '
        'SZpanel
        '
        Me.SZpanel.Controls.Add(Me.SZcom)
        Me.SZpanel.Controls.Add(Me.SZbt)
        Me.SZpanel.Controls.Add(Me.SZts)
        Me.SZpanel.Controls.Add(Me.SZlabel1)
        Me.SZpanel.Controls.Add(Me.SZlabel3)
        Me.SZpanel.Controls.Add(Me.SZlabel2)
        Me.SZpanel.Location = New System.Drawing.Point(24, 276)
        Me.SZpanel.Name = StringResources.StringResources.GetString(116230)
        Me.SZpanel.Size = New System.Drawing.Size(1077, 58)
        Me.SZpanel.TabIndex = 40
        Me.SZpanel.Visible = False
        '
        'SZcom
        '
        Me.SZcom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SZcom.FormattingEnabled = True
        Me.SZcom.Location = New System.Drawing.Point(260, 10)
        Me.SZcom.Margin = New System.Windows.Forms.Padding(6)
        Me.SZcom.Name = CStr(LookupText(116248))
        Me.SZcom.Size = New System.Drawing.Size(98, 32)
        Me.SZcom.TabIndex = 46
        '
        'SZbt
        '
        Me.SZbt.FormattingEnabled = True
        Me.SZbt.Items.AddRange(New Object() {StringResources.StringResources.GetString(116262)})
        Me.SZbt.Location = New System.Drawing.Point(469, 10)
        Me.SZbt.Name = CStr(LookupText(116276))
        Me.SZbt.Size = New System.Drawing.Size(282, 32)
        Me.SZbt.TabIndex = 55
        '
        'SZts
        '
        Me.SZts.AutoSize = True
        Me.SZts.Location = New System.Drawing.Point(757, 13)
        Me.SZts.Name = CStr(LookupText(116288))
        Me.SZts.Size = New System.Drawing.Size(298, 24)
        Me.SZts.TabIndex = 47
        Me.SZts.Text = CStr(LookupText(116104))
        '
        'SZlabel1
        '
        Me.SZlabel1.AutoSize = True
        Me.SZlabel1.Font = New System.Drawing.Font(CStr(LookupText(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SZlabel1.Location = New System.Drawing.Point(7, 14)
        Me.SZlabel1.Name = CStr(LookupText(116300))
        Me.SZlabel1.Size = New System.Drawing.Size(135, 24)
        Me.SZlabel1.TabIndex = 36
        Me.SZlabel1.Text = CStr(LookupText(116320))
        '
        'SZlabel3
        '
        Me.SZlabel3.AutoSize = True
        Me.SZlabel3.Location = New System.Drawing.Point(384, 14)
        Me.SZlabel3.Name = StringResources.StringResources.GetString(116334)
        Me.SZlabel3.Size = New System.Drawing.Size(82, 24)
        Me.SZlabel3.TabIndex = 43
        Me.SZlabel3.Text = CStr(LookupText(116188))
        '
        'SZlabel2
        '
        Me.SZlabel2.AutoSize = True
        Me.SZlabel2.Location = New System.Drawing.Point(161, 14)
        Me.SZlabel2.Name = StringResources.StringResources.GetString(116354)
        Me.SZlabel2.Size = New System.Drawing.Size(106, 24)
        Me.SZlabel2.TabIndex = 45
        Me.SZlabel2.Text = StringResources.StringResources.GetString(116218)
        '
        'SRts
        '
        Me.SRts.AutoSize = True
        Me.SRts.Location = New System.Drawing.Point(781, 346)
        Me.SRts.Name = StringResources.StringResources.GetString(116374)
        Me.SRts.Size = New System.Drawing.Size(298, 24)
        Me.SRts.TabIndex = 52
        Me.SRts.Text = StringResources.StringResources.GetString(116104)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(182, 347)
        Me.Label17.Name = CStr(LookupText(101846))
        Me.Label17.Size = New System.Drawing.Size(106, 24)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = CStr(LookupText(116218))
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(405, 347)
        Me.Label18.Name = CStr(LookupText(102288))
        Me.Label18.Size = New System.Drawing.Size(82, 24)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = StringResources.StringResources.GetString(116188)
        '
        'ZYts
        '
        Me.ZYts.AutoSize = True
        Me.ZYts.Location = New System.Drawing.Point(781, 176)
        Me.ZYts.Name = CStr(LookupText(116386))
        Me.ZYts.Size = New System.Drawing.Size(298, 24)
        Me.ZYts.TabIndex = 42
        Me.ZYts.Text = StringResources.StringResources.GetString(116104)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(184, 176)
        Me.Label7.Name = StringResources.StringResources.GetString(3380)
        Me.Label7.Size = New System.Drawing.Size(106, 24)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = CStr(LookupText(116218))
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(407, 176)
        Me.Label19.Name = CStr(LookupText(116398))
        Me.Label19.Size = New System.Drawing.Size(82, 24)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = StringResources.StringResources.GetString(116188)
        '
        'RQts
        '
        Me.RQts.AutoSize = True
        Me.RQts.Location = New System.Drawing.Point(781, 118)
        Me.RQts.Name = StringResources.StringResources.GetString(116416)
        Me.RQts.Size = New System.Drawing.Size(298, 24)
        Me.RQts.TabIndex = 37
        Me.RQts.Text = StringResources.StringResources.GetString(116104)
        '
        'SRlabel1
        '
        Me.SRlabel1.AutoSize = True
        Me.SRlabel1.Font = New System.Drawing.Font(CStr(LookupText(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SRlabel1.Location = New System.Drawing.Point(28, 347)
        Me.SRlabel1.Name = StringResources.StringResources.GetString(116428)
        Me.SRlabel1.Size = New System.Drawing.Size(135, 24)
        Me.SRlabel1.TabIndex = 26
        Me.SRlabel1.Text = StringResources.StringResources.GetString(116448)
        '
        'JEtype
        '
        Me.JEtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.JEtype.FormattingEnabled = True
        Me.JEtype.Items.AddRange(New Object() {LookupText(116462), StringResources.StringResources.GetString(116488), StringResources.StringResources.GetString(116530)})
        Me.JEtype.Location = New System.Drawing.Point(181, 231)
        Me.JEtype.Margin = New System.Windows.Forms.Padding(6)
        Me.JEtype.Name = CStr(LookupText(116584))
        Me.JEtype.Size = New System.Drawing.Size(594, 32)
        Me.JEtype.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 239)
        Me.Label8.Name = CStr(LookupText(3318))
        Me.Label8.Size = New System.Drawing.Size(130, 24)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = StringResources.StringResources.GetString(116600)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 175)
        Me.Label5.Name = StringResources.StringResources.GetString(1990)
        Me.Label5.Size = New System.Drawing.Size(85, 24)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = StringResources.StringResources.GetString(116614)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(182, 119)
        Me.Label4.Name = CStr(LookupText(2106))
        Me.Label4.Size = New System.Drawing.Size(106, 24)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = CStr(LookupText(116218))
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(405, 119)
        Me.Label3.Name = StringResources.StringResources.GetString(2142)
        Me.Label3.Size = New System.Drawing.Size(82, 24)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = StringResources.StringResources.GetString(116188)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 118)
        Me.Label2.Name = CStr(LookupText(2176))
        Me.Label2.Size = New System.Drawing.Size(85, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = CStr(LookupText(116624))
        '
        'nBT
        '
        Me.nBT.Location = New System.Drawing.Point(181, 45)
        Me.nBT.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.nBT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nBT.Name = CStr(LookupText(116634))
        Me.nBT.Size = New System.Drawing.Size(147, 35)
        Me.nBT.TabIndex = 1
        Me.nBT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nBT.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 50)
        Me.Label1.Name = CStr(LookupText(4030))
        Me.Label1.Size = New System.Drawing.Size(154, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = StringResources.StringResources.GetString(116644)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ComYH)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(13, -4)
        Me.GroupBox2.Name = StringResources.StringResources.GetString(1942)
        Me.GroupBox2.Size = New System.Drawing.Size(1107, 84)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(773, 33)
        Me.Label6.Name = CStr(LookupText(3866))
        Me.Label6.Size = New System.Drawing.Size(250, 24)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = CStr(LookupText(116660))
        '
        'ComYH
        '
        Me.ComYH.FormattingEnabled = True
        Me.ComYH.Location = New System.Drawing.Point(307, 32)
        Me.ComYH.Name = CStr(LookupText(116686))
        Me.ComYH.Size = New System.Drawing.Size(446, 32)
        Me.ComYH.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(27, 35)
        Me.Label9.Name = CStr(LookupText(3236))
        Me.Label9.Size = New System.Drawing.Size(274, 24)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = CStr(LookupText(116700))
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(25, 617)
        Me.Button1.Name = StringResources.StringResources.GetString(1710)
        Me.Button1.Size = New System.Drawing.Size(150, 63)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = CStr(LookupText(4152))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(176, 617)
        Me.Button3.Name = StringResources.StringResources.GetString(1778)
        Me.Button3.Size = New System.Drawing.Size(150, 63)
        Me.Button3.TabIndex = 37
        Me.Button3.Text = StringResources.StringResources.GetString(116726)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button5.Location = New System.Drawing.Point(326, 617)
        Me.Button5.Name = StringResources.StringResources.GetString(15634)
        Me.Button5.Size = New System.Drawing.Size(186, 63)
        Me.Button5.TabIndex = 38
        Me.Button5.Text = CStr(LookupText(116742))
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button6.Location = New System.Drawing.Point(814, 617)
        Me.Button6.Name = StringResources.StringResources.GetString(116762)
        Me.Button6.Size = New System.Drawing.Size(150, 63)
        Me.Button6.TabIndex = 39
        Me.Button6.Text = StringResources.StringResources.GetString(116780)
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 570)
        Me.Label10.Name = StringResources.StringResources.GetString(3202)
        Me.Label10.Size = New System.Drawing.Size(850, 24)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = StringResources.StringResources.GetString(116796)
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(512, 617)
        Me.Button2.Name = CStr(LookupText(1744))
        Me.Button2.Size = New System.Drawing.Size(150, 63)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = StringResources.StringResources.GetString(116870)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button7.Location = New System.Drawing.Point(663, 617)
        Me.Button7.Name = StringResources.StringResources.GetString(116886)
        Me.Button7.Size = New System.Drawing.Size(150, 63)
        Me.Button7.TabIndex = 42
        Me.Button7.Text = CStr(LookupText(116904))
        Me.Button7.UseVisualStyleBackColor = True
        '
        'StatementPresetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(1130, 702)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button4)
        Me.Icon = My.Resources.AppIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResources.StringResources.GetString(116920)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.StringResources.GetString(116940)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ZCpanel.ResumeLayout(False)
        Me.ZCpanel.PerformLayout()
        Me.SZpanel.ResumeLayout(False)
        Me.SZpanel.PerformLayout()
        CType(Me.nBT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
