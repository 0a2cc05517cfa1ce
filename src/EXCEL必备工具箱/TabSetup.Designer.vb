Namespace EXCEL必备工具箱
Partial Class TabSetup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MBQ_CanDrag = New System.Windows.Forms.CheckBox()
        Me.MBQ_AddStar = New System.Windows.Forms.CheckBox()
        Me.MBQ_Print = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MBQ_SJ = New System.Windows.Forms.CheckBox()
        Me.MBQ_SZQY = New System.Windows.Forms.CheckBox()
        Me.MBQ_OneExcel = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.MBQ_TIP = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabBackColorMode2 = New System.Windows.Forms.RadioButton()
        Me.TabBackColor = New System.Windows.Forms.PictureBox()
        Me.TabBackColorMode1 = New System.Windows.Forms.RadioButton()
        Me.TabBackColorHove = New System.Windows.Forms.PictureBox()
        Me.TabBackColorHoveLink = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabBackColorDeActive = New System.Windows.Forms.PictureBox()
        Me.TabBackColorDeActiveLink = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabBackColorActive = New System.Windows.Forms.PictureBox()
        Me.TabBackColorActiveLink = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabBackColorLink = New System.Windows.Forms.LinkLabel()
        Me.TabBackColorTip = New System.Windows.Forms.LinkLabel()
        Me.TabFontColor = New System.Windows.Forms.PictureBox()
        Me.TabBorderColorLink = New System.Windows.Forms.LinkLabel()
        Me.TabBorderColor = New System.Windows.Forms.PictureBox()
        Me.TabWinLineColorLink = New System.Windows.Forms.LinkLabel()
        Me.TabWinLineColor = New System.Windows.Forms.PictureBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.FontYSlink = New System.Windows.Forms.LinkLabel()
        Me.TabFontName = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.MBQ_Person = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TabBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabBackColorHove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabBackColorDeActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabBackColorActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabFontColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabWinLineColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(253, 242)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 26)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "取消"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MBQ_CanDrag
        '
        Me.MBQ_CanDrag.AutoSize = True
        Me.MBQ_CanDrag.Location = New System.Drawing.Point(18, 127)
        Me.MBQ_CanDrag.Name = "MBQ_CanDrag"
        Me.MBQ_CanDrag.Size = New System.Drawing.Size(168, 16)
        Me.MBQ_CanDrag.TabIndex = 6
        Me.MBQ_CanDrag.Text = "标签页可拖动(禁止拖动)"
        Me.MBQ_CanDrag.UseVisualStyleBackColor = True
        '
        'MBQ_AddStar
        '
        Me.MBQ_AddStar.AutoSize = True
        Me.MBQ_AddStar.Location = New System.Drawing.Point(18, 105)
        Me.MBQ_AddStar.Name = "MBQ_AddStar"
        Me.MBQ_AddStar.Size = New System.Drawing.Size(294, 16)
        Me.MBQ_AddStar.TabIndex = 5
        Me.MBQ_AddStar.Text = "工作簿未保存时标签页名称加*"
        Me.MBQ_AddStar.UseVisualStyleBackColor = True
        '
        'MBQ_Print
        '
        Me.MBQ_Print.AutoSize = True
        Me.MBQ_Print.Location = New System.Drawing.Point(18, 81)
        Me.MBQ_Print.Name = "MBQ_Print"
        Me.MBQ_Print.Size = New System.Drawing.Size(312, 16)
        Me.MBQ_Print.TabIndex = 4
        Me.MBQ_Print.Text = "首次使用表单后才允许打印(禁止未看通知就打印)"
        Me.MBQ_Print.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(16, 210)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(443, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "触发窗口线,右键点标签页,出现表单菜单,打开或者关闭窗口线或默认隐藏窗口线"
        '
        'MBQ_SJ
        '
        Me.MBQ_SJ.AutoSize = True
        Me.MBQ_SJ.Checked = True
        Me.MBQ_SJ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBQ_SJ.Location = New System.Drawing.Point(18, 58)
        Me.MBQ_SJ.Name = "MBQ_SJ"
        Me.MBQ_SJ.Size = New System.Drawing.Size(144, 16)
        Me.MBQ_SJ.TabIndex = 2
        Me.MBQ_SJ.Text = "首次进入校核工作簿表"
        Me.MBQ_SJ.UseVisualStyleBackColor = True
        '
        'MBQ_SZQY
        '
        Me.MBQ_SZQY.AutoSize = True
        Me.MBQ_SZQY.Checked = True
        Me.MBQ_SZQY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBQ_SZQY.Location = New System.Drawing.Point(18, 36)
        Me.MBQ_SZQY.Name = "MBQ_SZQY"
        Me.MBQ_SZQY.Size = New System.Drawing.Size(198, 16)
        Me.MBQ_SZQY.TabIndex = 1
        Me.MBQ_SZQY.Text = "使用单元格的内容(仅本人关闭Excel将清空此单元格)"
        Me.MBQ_SZQY.UseVisualStyleBackColor = True
        '
        'MBQ_OneExcel
        '
        Me.MBQ_OneExcel.AutoSize = True
        Me.MBQ_OneExcel.Location = New System.Drawing.Point(18, 188)
        Me.MBQ_OneExcel.Name = "MBQ_OneExcel"
        Me.MBQ_OneExcel.Size = New System.Drawing.Size(306, 16)
        Me.MBQ_OneExcel.TabIndex = 0
        Me.MBQ_OneExcel.Text = "只允许一个同打开工作簿(开发暂用)"
        Me.MBQ_OneExcel.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(86, 242)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(82, 26)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "确定"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(4, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(487, 299)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.MBQ_Person)
        Me.TabPage1.Controls.Add(Me.MBQ_TIP)
        Me.TabPage1.Controls.Add(Me.MBQ_CanDrag)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.MBQ_SZQY)
        Me.TabPage1.Controls.Add(Me.MBQ_AddStar)
        Me.TabPage1.Controls.Add(Me.MBQ_OneExcel)
        Me.TabPage1.Controls.Add(Me.MBQ_Print)
        Me.TabPage1.Controls.Add(Me.MBQ_SJ)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(479, 273)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "标签页设置"
        '
        'MBQ_TIP
        '
        Me.MBQ_TIP.AutoSize = True
        Me.MBQ_TIP.Checked = True
        Me.MBQ_TIP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBQ_TIP.Location = New System.Drawing.Point(18, 14)
        Me.MBQ_TIP.Name = "MBQ_TIP"
        Me.MBQ_TIP.Size = New System.Drawing.Size(360, 16)
        Me.MBQ_TIP.TabIndex = 7
        Me.MBQ_TIP.Text = "MBQ标志启用报错工作簿,不强制启用宏(即拒用未审核无MBQ标志工作簿)"
        Me.MBQ_TIP.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.TabFontColor)
        Me.TabPage2.Controls.Add(Me.TabBorderColorLink)
        Me.TabPage2.Controls.Add(Me.TabBorderColor)
        Me.TabPage2.Controls.Add(Me.TabWinLineColorLink)
        Me.TabPage2.Controls.Add(Me.TabWinLineColor)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.FontYSlink)
        Me.TabPage2.Controls.Add(Me.TabFontName)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage2.Size = New System.Drawing.Size(479, 273)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "其他"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabBackColorMode2)
        Me.GroupBox1.Controls.Add(Me.TabBackColor)
        Me.GroupBox1.Controls.Add(Me.TabBackColorMode1)
        Me.GroupBox1.Controls.Add(Me.TabBackColorHove)
        Me.GroupBox1.Controls.Add(Me.TabBackColorHoveLink)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TabBackColorDeActive)
        Me.GroupBox1.Controls.Add(Me.TabBackColorDeActiveLink)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TabBackColorActive)
        Me.GroupBox1.Controls.Add(Me.TabBackColorActiveLink)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TabBackColorLink)
        Me.GroupBox1.Controls.Add(Me.TabBackColorTip)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 103)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(470, 124)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "标签页颜色交互"
        '
        'TabBackColorMode2
        '
        Me.TabBackColorMode2.AutoSize = True
        Me.TabBackColorMode2.Location = New System.Drawing.Point(19, 54)
        Me.TabBackColorMode2.Name = "TabBackColorMode2"
        Me.TabBackColorMode2.Size = New System.Drawing.Size(107, 16)
        Me.TabBackColorMode2.TabIndex = 35
        Me.TabBackColorMode2.TabStop = True
        Me.TabBackColorMode2.Text = "风格2"
        Me.TabBackColorMode2.UseVisualStyleBackColor = True
        '
        'TabBackColor
        '
        Me.TabBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.TabBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabBackColor.Location = New System.Drawing.Point(96, 21)
        Me.TabBackColor.Name = "TabBackColor"
        Me.TabBackColor.Size = New System.Drawing.Size(131, 24)
        Me.TabBackColor.TabIndex = 20
        Me.TabBackColor.TabStop = False
        '
        'TabBackColorMode1
        '
        Me.TabBackColorMode1.AutoSize = True
        Me.TabBackColorMode1.Checked = True
        Me.TabBackColorMode1.Location = New System.Drawing.Point(19, 24)
        Me.TabBackColorMode1.Name = "TabBackColorMode1"
        Me.TabBackColorMode1.Size = New System.Drawing.Size(83, 16)
        Me.TabBackColorMode1.TabIndex = 34
        Me.TabBackColorMode1.TabStop = True
        Me.TabBackColorMode1.Text = "风格1"
        Me.TabBackColorMode1.UseVisualStyleBackColor = True
        '
        'TabBackColorHove
        '
        Me.TabBackColorHove.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.TabBackColorHove.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabBackColorHove.Location = New System.Drawing.Point(387, 83)
        Me.TabBackColorHove.Name = "TabBackColorHove"
        Me.TabBackColorHove.Size = New System.Drawing.Size(39, 24)
        Me.TabBackColorHove.TabIndex = 33
        Me.TabBackColorHove.TabStop = False
        '
        'TabBackColorHoveLink
        '
        Me.TabBackColorHoveLink.AutoSize = True
        Me.TabBackColorHoveLink.Location = New System.Drawing.Point(430, 88)
        Me.TabBackColorHoveLink.Name = "TabBackColorHoveLink"
        Me.TabBackColorHoveLink.Size = New System.Drawing.Size(29, 12)
        Me.TabBackColorHoveLink.TabIndex = 32
        Me.TabBackColorHoveLink.TabStop = True
        Me.TabBackColorHoveLink.Text = "恢复"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(315, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "鼠标经过背景色:"
        '
        'TabBackColorDeActive
        '
        Me.TabBackColorDeActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.TabBackColorDeActive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabBackColorDeActive.Location = New System.Drawing.Point(235, 83)
        Me.TabBackColorDeActive.Name = "TabBackColorDeActive"
        Me.TabBackColorDeActive.Size = New System.Drawing.Size(39, 24)
        Me.TabBackColorDeActive.TabIndex = 30
        Me.TabBackColorDeActive.TabStop = False
        '
        'TabBackColorDeActiveLink
        '
        Me.TabBackColorDeActiveLink.AutoSize = True
        Me.TabBackColorDeActiveLink.Location = New System.Drawing.Point(278, 88)
        Me.TabBackColorDeActiveLink.Name = "TabBackColorDeActiveLink"
        Me.TabBackColorDeActiveLink.Size = New System.Drawing.Size(29, 12)
        Me.TabBackColorDeActiveLink.TabIndex = 29
        Me.TabBackColorDeActiveLink.TabStop = True
        Me.TabBackColorDeActiveLink.Text = "恢复"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(155, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "未激活背景色:"
        '
        'TabBackColorActive
        '
        Me.TabBackColorActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.TabBackColorActive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabBackColorActive.Location = New System.Drawing.Point(80, 83)
        Me.TabBackColorActive.Name = "TabBackColorActive"
        Me.TabBackColorActive.Size = New System.Drawing.Size(39, 24)
        Me.TabBackColorActive.TabIndex = 25
        Me.TabBackColorActive.TabStop = False
        '
        'TabBackColorActiveLink
        '
        Me.TabBackColorActiveLink.AutoSize = True
        Me.TabBackColorActiveLink.Location = New System.Drawing.Point(121, 88)
        Me.TabBackColorActiveLink.Name = "TabBackColorActiveLink"
        Me.TabBackColorActiveLink.Size = New System.Drawing.Size(29, 12)
        Me.TabBackColorActiveLink.TabIndex = 26
        Me.TabBackColorActiveLink.TabStop = True
        Me.TabBackColorActiveLink.Text = "恢复"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "激活状态背景色:"
        '
        'TabBackColorLink
        '
        Me.TabBackColorLink.AutoSize = True
        Me.TabBackColorLink.Location = New System.Drawing.Point(230, 26)
        Me.TabBackColorLink.Name = "TabBackColorLink"
        Me.TabBackColorLink.Size = New System.Drawing.Size(29, 12)
        Me.TabBackColorLink.TabIndex = 21
        Me.TabBackColorLink.TabStop = True
        Me.TabBackColorLink.Text = "恢复"
        '
        'TabBackColorTip
        '
        Me.TabBackColorTip.AutoSize = True
        Me.TabBackColorTip.Location = New System.Drawing.Point(278, 26)
        Me.TabBackColorTip.Name = "TabBackColorTip"
        Me.TabBackColorTip.Size = New System.Drawing.Size(29, 12)
        Me.TabBackColorTip.TabIndex = 22
        Me.TabBackColorTip.TabStop = True
        Me.TabBackColorTip.Text = "恢复"
        '
        'TabFontColor
        '
        Me.TabFontColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.TabFontColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabFontColor.Location = New System.Drawing.Point(374, 11)
        Me.TabFontColor.Name = "TabFontColor"
        Me.TabFontColor.Size = New System.Drawing.Size(53, 24)
        Me.TabFontColor.TabIndex = 13
        Me.TabFontColor.TabStop = False
        '
        'TabBorderColorLink
        '
        Me.TabBorderColorLink.AutoSize = True
        Me.TabBorderColorLink.Location = New System.Drawing.Point(236, 44)
        Me.TabBorderColorLink.Name = "TabBorderColorLink"
        Me.TabBorderColorLink.Size = New System.Drawing.Size(29, 12)
        Me.TabBorderColorLink.TabIndex = 19
        Me.TabBorderColorLink.TabStop = True
        Me.TabBorderColorLink.Text = "恢复"
        '
        'TabBorderColor
        '
        Me.TabBorderColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.TabBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabBorderColor.Location = New System.Drawing.Point(146, 38)
        Me.TabBorderColor.Name = "TabBorderColor"
        Me.TabBorderColor.Size = New System.Drawing.Size(84, 24)
        Me.TabBorderColor.TabIndex = 18
        Me.TabBorderColor.TabStop = False
        '
        'TabWinLineColorLink
        '
        Me.TabWinLineColorLink.AutoSize = True
        Me.TabWinLineColorLink.Location = New System.Drawing.Point(236, 76)
        Me.TabWinLineColorLink.Name = "TabWinLineColorLink"
        Me.TabWinLineColorLink.Size = New System.Drawing.Size(29, 12)
        Me.TabWinLineColorLink.TabIndex = 17
        Me.TabWinLineColorLink.TabStop = True
        Me.TabWinLineColorLink.Text = "恢复"
        '
        'TabWinLineColor
        '
        Me.TabWinLineColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.TabWinLineColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabWinLineColor.Location = New System.Drawing.Point(146, 68)
        Me.TabWinLineColor.Name = "TabWinLineColor"
        Me.TabWinLineColor.Size = New System.Drawing.Size(84, 24)
        Me.TabWinLineColor.TabIndex = 16
        Me.TabWinLineColor.TabStop = False
        '
        'Button5
        '
        Me.Button5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button5.Location = New System.Drawing.Point(208, 236)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(109, 23)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "恢复所有"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'FontYSlink
        '
        Me.FontYSlink.AutoSize = True
        Me.FontYSlink.Location = New System.Drawing.Point(433, 16)
        Me.FontYSlink.Name = "FontYSlink"
        Me.FontYSlink.Size = New System.Drawing.Size(29, 12)
        Me.FontYSlink.TabIndex = 14
        Me.FontYSlink.TabStop = True
        Me.FontYSlink.Text = "恢复"
        '
        'TabFontName
        '
        Me.TabFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TabFontName.FormattingEnabled = True
        Me.TabFontName.Location = New System.Drawing.Point(86, 10)
        Me.TabFontName.Name = "TabFontName"
        Me.TabFontName.Size = New System.Drawing.Size(164, 20)
        Me.TabFontName.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "隐藏窗口线颜色:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "可用的边框色:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(268, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "可用的字体色:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "UI字体(微软雅黑):"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(86, 236)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "确定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Location = New System.Drawing.Point(351, 236)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "取消"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'MBQ_Person
        '
        Me.MBQ_Person.AutoSize = True
        Me.MBQ_Person.Location = New System.Drawing.Point(18, 150)
        Me.MBQ_Person.Name = "MBQ_Person"
        Me.MBQ_Person.Size = New System.Drawing.Size(210, 16)
        Me.MBQ_Person.TabIndex = 8
        Me.MBQ_Person.Text = "工作簿记录校核者MBQ使用者校核日期(开发暂用)"
        Me.MBQ_Person.UseVisualStyleBackColor = True
        '
        'TabSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(491, 304)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TabSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "表单设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TabBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabBackColorHove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabBackColorDeActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabBackColorActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabFontColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabWinLineColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
