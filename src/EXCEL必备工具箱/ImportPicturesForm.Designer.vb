Namespace EXCEL必备工具箱
Partial Class ImportPicturesForm
    Inherits System.Windows.Forms.Form

    'NOTE: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportPicturesForm))
        Me.bExit = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.DRTP_OptionDX = New System.Windows.Forms.RadioButton()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.DRTP_DXBH = New System.Windows.Forms.CheckBox()
        Me.DRTP_SDZHB = New System.Windows.Forms.CheckBox()
        Me.WidthInput = New System.Windows.Forms.TextBox()
        Me.GdInput = New System.Windows.Forms.TextBox()
        Me.DRTP_Option3 = New System.Windows.Forms.RadioButton()
        Me.DRTP_Option2 = New System.Windows.Forms.RadioButton()
        Me.DRTP_Option1 = New System.Windows.Forms.RadioButton()
        Me.DRTP_YS = New System.Windows.Forms.CheckBox()
        Me.DRTP_SSXS = New System.Windows.Forms.CheckBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.DRTP_MHPP = New System.Windows.Forms.CheckBox()
        Me.ShowHeaderCheck = New System.Windows.Forms.CheckBox()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.DRTP_chkCM = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.XZML = New System.Windows.Forms.Button()
        Me.DRTP_cZML = New System.Windows.Forms.CheckBox()
        Me.tML = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.清除所有文件夹记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bClearML = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TemplateList = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bHelp = New System.Windows.Forms.Button()
        Me.FW_ZWJJ = New System.Windows.Forms.CheckBox()
        Me.FW5 = New System.Windows.Forms.RadioButton()
        Me.FW4 = New System.Windows.Forms.RadioButton()
        Me.FW3 = New System.Windows.Forms.RadioButton()
        Me.FW2 = New System.Windows.Forms.RadioButton()
        Me.FW1 = New System.Windows.Forms.RadioButton()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DRTP_MIDDLE = New System.Windows.Forms.RadioButton()
        Me.DRTP_LEFT = New System.Windows.Forms.RadioButton()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.grpFW = New System.Windows.Forms.GroupBox()
        Me.grpTPWJJ = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.nUpDownBlank = New System.Windows.Forms.NumericUpDown()
        Me.nLeftRightBlank = New System.Windows.Forms.NumericUpDown()
        Me.Frame2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpFW.SuspendLayout()
        Me.grpTPWJJ.SuspendLayout()
        CType(Me.nUpDownBlank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nLeftRightBlank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bExit
        '
        Me.bExit.BackColor = System.Drawing.SystemColors.Control
        Me.bExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.bExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bExit.Location = New System.Drawing.Point(945, 806)
        Me.bExit.Margin = New System.Windows.Forms.Padding(4)
        Me.bExit.Name = CStr(GetResourceText(8636))
        Me.bExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bExit.Size = New System.Drawing.Size(178, 64)
        Me.bExit.TabIndex = 21
        Me.bExit.Text = StringResources.StringResources.GetString(6566)
        Me.ToolTip1.SetToolTip(Me.bExit, CStr(GetResourceText(595196)))
        Me.bExit.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(44, 810)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4)
        Me.Command1.Name = StringResources.StringResources.GetString(87080)
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(290, 64)
        Me.Command1.TabIndex = 20
        Me.Command1.Text = StringResources.StringResources.GetString(595212)
        Me.ToolTip1.SetToolTip(Me.Command1, StringResources.StringResources.GetString(595240))
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.LinkLabel8)
        Me.Frame2.Controls.Add(Me.DRTP_OptionDX)
        Me.Frame2.Controls.Add(Me.LinkLabel2)
        Me.Frame2.Controls.Add(Me.DRTP_DXBH)
        Me.Frame2.Controls.Add(Me.DRTP_SDZHB)
        Me.Frame2.Controls.Add(Me.WidthInput)
        Me.Frame2.Controls.Add(Me.GdInput)
        Me.Frame2.Controls.Add(Me.DRTP_Option3)
        Me.Frame2.Controls.Add(Me.DRTP_Option2)
        Me.Frame2.Controls.Add(Me.DRTP_Option1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(11, 435)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = CStr(GetResourceText(10976))
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(1139, 174)
        Me.Frame2.TabIndex = 19
        Me.Frame2.TabStop = False
        Me.Frame2.Text = CStr(GetResourceText(124856))
        Me.ToolTip1.SetToolTip(Me.Frame2, CStr(GetResourceText(595260)))
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkLabel8.Font = New System.Drawing.Font(CStr(GetResourceText(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel8.Location = New System.Drawing.Point(202, 132)
        Me.LinkLabel8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel8.Name = CStr(GetResourceText(72016))
        Me.LinkLabel8.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel8.TabIndex = 30
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = StringResources.StringResources.GetString(11460)
        '
        'DRTP_OptionDX
        '
        Me.DRTP_OptionDX.AutoSize = True
        Me.DRTP_OptionDX.BackColor = System.Drawing.SystemColors.Control
        Me.DRTP_OptionDX.Checked = True
        Me.DRTP_OptionDX.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_OptionDX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DRTP_OptionDX.Location = New System.Drawing.Point(771, 38)
        Me.DRTP_OptionDX.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_OptionDX.Name = CStr(GetResourceText(595390))
        Me.DRTP_OptionDX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DRTP_OptionDX.Size = New System.Drawing.Size(329, 28)
        Me.DRTP_OptionDX.TabIndex = 29
        Me.DRTP_OptionDX.TabStop = True
        Me.DRTP_OptionDX.Text = StringResources.StringResources.GetString(595420)
        Me.ToolTip1.SetToolTip(Me.DRTP_OptionDX, CStr(GetResourceText(595448)))
        Me.DRTP_OptionDX.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkLabel2.Font = New System.Drawing.Font(CStr(GetResourceText(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(816, 139)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = StringResources.StringResources.GetString(1136)
        Me.LinkLabel2.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel2.TabIndex = 28
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = StringResources.StringResources.GetString(11460)
        '
        'DRTP_DXBH
        '
        Me.DRTP_DXBH.AutoSize = True
        Me.DRTP_DXBH.Checked = True
        Me.DRTP_DXBH.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DRTP_DXBH.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_DXBH.Location = New System.Drawing.Point(410, 137)
        Me.DRTP_DXBH.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_DXBH.Name = StringResources.StringResources.GetString(595664)
        Me.DRTP_DXBH.Size = New System.Drawing.Size(282, 28)
        Me.DRTP_DXBH.TabIndex = 14
        Me.DRTP_DXBH.Text = CStr(GetResourceText(595686))
        Me.ToolTip1.SetToolTip(Me.DRTP_DXBH, StringResources.StringResources.GetString(595710))
        Me.DRTP_DXBH.UseVisualStyleBackColor = True
        '
        'DRTP_SDZHB
        '
        Me.DRTP_SDZHB.AutoSize = True
        Me.DRTP_SDZHB.Checked = True
        Me.DRTP_SDZHB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DRTP_SDZHB.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_SDZHB.Location = New System.Drawing.Point(32, 131)
        Me.DRTP_SDZHB.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_SDZHB.Name = CStr(GetResourceText(595844))
        Me.DRTP_SDZHB.Size = New System.Drawing.Size(162, 28)
        Me.DRTP_SDZHB.TabIndex = 13
        Me.DRTP_SDZHB.Text = CStr(GetResourceText(212016))
        Me.ToolTip1.SetToolTip(Me.DRTP_SDZHB, StringResources.StringResources.GetString(595868))
        Me.DRTP_SDZHB.UseVisualStyleBackColor = True
        '
        'WidthInput
        '
        Me.WidthInput.AcceptsReturn = True
        Me.WidthInput.BackColor = System.Drawing.SystemColors.Window
        Me.WidthInput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WidthInput.Enabled = False
        Me.WidthInput.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WidthInput.Location = New System.Drawing.Point(546, 81)
        Me.WidthInput.Margin = New System.Windows.Forms.Padding(4)
        Me.WidthInput.MaxLength = 0
        Me.WidthInput.Name = CStr(GetResourceText(595918))
        Me.WidthInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WidthInput.Size = New System.Drawing.Size(122, 35)
        Me.WidthInput.TabIndex = 12
        Me.WidthInput.Text = StringResources.StringResources.GetString(30144)
        Me.WidthInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GdInput
        '
        Me.GdInput.AcceptsReturn = True
        Me.GdInput.BackColor = System.Drawing.SystemColors.Window
        Me.GdInput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GdInput.Enabled = False
        Me.GdInput.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GdInput.Location = New System.Drawing.Point(244, 81)
        Me.GdInput.Margin = New System.Windows.Forms.Padding(4)
        Me.GdInput.MaxLength = 0
        Me.GdInput.Name = CStr(GetResourceText(595936))
        Me.GdInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GdInput.Size = New System.Drawing.Size(126, 35)
        Me.GdInput.TabIndex = 11
        Me.GdInput.Text = StringResources.StringResources.GetString(30144)
        Me.GdInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DRTP_Option3
        '
        Me.DRTP_Option3.AutoSize = True
        Me.DRTP_Option3.BackColor = System.Drawing.SystemColors.Control
        Me.DRTP_Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DRTP_Option3.Location = New System.Drawing.Point(28, 83)
        Me.DRTP_Option3.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_Option3.Name = StringResources.StringResources.GetString(595954)
        Me.DRTP_Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DRTP_Option3.Size = New System.Drawing.Size(713, 28)
        Me.DRTP_Option3.TabIndex = 10
        Me.DRTP_Option3.Text = StringResources.StringResources.GetString(595982)
        Me.DRTP_Option3.UseVisualStyleBackColor = False
        '
        'DRTP_Option2
        '
        Me.DRTP_Option2.AutoSize = True
        Me.DRTP_Option2.BackColor = System.Drawing.SystemColors.Control
        Me.DRTP_Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DRTP_Option2.Location = New System.Drawing.Point(412, 38)
        Me.DRTP_Option2.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_Option2.Name = StringResources.StringResources.GetString(124874)
        Me.DRTP_Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DRTP_Option2.Size = New System.Drawing.Size(329, 28)
        Me.DRTP_Option2.TabIndex = 9
        Me.DRTP_Option2.Text = StringResources.StringResources.GetString(124902)
        Me.ToolTip1.SetToolTip(Me.DRTP_Option2, CStr(GetResourceText(596068)))
        Me.DRTP_Option2.UseVisualStyleBackColor = False
        '
        'DRTP_Option1
        '
        Me.DRTP_Option1.AutoSize = True
        Me.DRTP_Option1.BackColor = System.Drawing.SystemColors.Control
        Me.DRTP_Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DRTP_Option1.Location = New System.Drawing.Point(28, 38)
        Me.DRTP_Option1.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_Option1.Name = StringResources.StringResources.GetString(124930)
        Me.DRTP_Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DRTP_Option1.Size = New System.Drawing.Size(329, 28)
        Me.DRTP_Option1.TabIndex = 8
        Me.DRTP_Option1.Text = CStr(GetResourceText(124958))
        Me.ToolTip1.SetToolTip(Me.DRTP_Option1, CStr(GetResourceText(596334)))
        Me.DRTP_Option1.UseVisualStyleBackColor = False
        '
        'DRTP_YS
        '
        Me.DRTP_YS.AutoSize = True
        Me.DRTP_YS.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.DRTP_YS.Location = New System.Drawing.Point(206, 80)
        Me.DRTP_YS.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_YS.Name = CStr(GetResourceText(207946))
        Me.DRTP_YS.Size = New System.Drawing.Size(378, 28)
        Me.DRTP_YS.TabIndex = 29
        Me.DRTP_YS.Text = StringResources.StringResources.GetString(596612)
        Me.ToolTip1.SetToolTip(Me.DRTP_YS, CStr(GetResourceText(207976)))
        Me.DRTP_YS.UseVisualStyleBackColor = True
        '
        'DRTP_SSXS
        '
        Me.DRTP_SSXS.AutoSize = True
        Me.DRTP_SSXS.Checked = True
        Me.DRTP_SSXS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DRTP_SSXS.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_SSXS.Location = New System.Drawing.Point(738, 80)
        Me.DRTP_SSXS.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_SSXS.Name = StringResources.StringResources.GetString(596646)
        Me.DRTP_SSXS.Size = New System.Drawing.Size(330, 28)
        Me.DRTP_SSXS.TabIndex = 15
        Me.DRTP_SSXS.Text = StringResources.StringResources.GetString(596668)
        Me.DRTP_SSXS.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkLabel3.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(778, 14)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel3.Name = CStr(GetResourceText(1100))
        Me.LinkLabel3.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel3.TabIndex = 31
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = StringResources.StringResources.GetString(11460)
        '
        'DRTP_MHPP
        '
        Me.DRTP_MHPP.AutoSize = True
        Me.DRTP_MHPP.Location = New System.Drawing.Point(571, 59)
        Me.DRTP_MHPP.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_MHPP.Name = CStr(GetResourceText(596696))
        Me.DRTP_MHPP.Size = New System.Drawing.Size(186, 28)
        Me.DRTP_MHPP.TabIndex = 24
        Me.DRTP_MHPP.Text = StringResources.StringResources.GetString(596718)
        Me.ToolTip1.SetToolTip(Me.DRTP_MHPP, StringResources.StringResources.GetString(596734))
        Me.DRTP_MHPP.UseVisualStyleBackColor = True
        '
        'ShowHeaderCheck
        '
        Me.ShowHeaderCheck.AutoSize = True
        Me.ShowHeaderCheck.BackColor = System.Drawing.SystemColors.Control
        Me.ShowHeaderCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowHeaderCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowHeaderCheck.Location = New System.Drawing.Point(572, 13)
        Me.ShowHeaderCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.ShowHeaderCheck.Name = StringResources.StringResources.GetString(596772)
        Me.ShowHeaderCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowHeaderCheck.Size = New System.Drawing.Size(162, 28)
        Me.ShowHeaderCheck.TabIndex = 18
        Me.ShowHeaderCheck.Text = StringResources.StringResources.GetString(596796)
        Me.ToolTip1.SetToolTip(Me.ShowHeaderCheck, StringResources.StringResources.GetString(596810))
        Me.ShowHeaderCheck.UseVisualStyleBackColor = False
        '
        'Option5
        '
        Me.Option5.AutoSize = True
        Me.Option5.BackColor = System.Drawing.SystemColors.Control
        Me.Option5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option5.Location = New System.Drawing.Point(17, 58)
        Me.Option5.Margin = New System.Windows.Forms.Padding(4)
        Me.Option5.Name = CStr(GetResourceText(10670))
        Me.Option5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option5.Size = New System.Drawing.Size(497, 28)
        Me.Option5.TabIndex = 20
        Me.Option5.TabStop = True
        Me.Option5.Text = CStr(GetResourceText(596836))
        Me.ToolTip1.SetToolTip(Me.Option5, StringResources.StringResources.GetString(596878))
        Me.Option5.UseVisualStyleBackColor = False
        '
        'Option4
        '
        Me.Option4.AutoSize = True
        Me.Option4.BackColor = System.Drawing.SystemColors.Control
        Me.Option4.Checked = True
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(17, 13)
        Me.Option4.Margin = New System.Windows.Forms.Padding(4)
        Me.Option4.Name = StringResources.StringResources.GetString(10948)
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(353, 28)
        Me.Option4.TabIndex = 19
        Me.Option4.TabStop = True
        Me.Option4.Text = StringResources.StringResources.GetString(597000)
        Me.ToolTip1.SetToolTip(Me.Option4, StringResources.StringResources.GetString(597030))
        Me.Option4.UseVisualStyleBackColor = False
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(369, 31)
        Me.LinkLabel7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel7.Name = StringResources.StringResources.GetString(72172)
        Me.LinkLabel7.Size = New System.Drawing.Size(226, 24)
        Me.LinkLabel7.TabIndex = 36
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = StringResources.StringResources.GetString(597164)
        '
        'DRTP_chkCM
        '
        Me.DRTP_chkCM.AutoSize = True
        Me.DRTP_chkCM.Location = New System.Drawing.Point(690, 30)
        Me.DRTP_chkCM.Margin = New System.Windows.Forms.Padding(6)
        Me.DRTP_chkCM.Name = CStr(GetResourceText(597186))
        Me.DRTP_chkCM.Size = New System.Drawing.Size(378, 28)
        Me.DRTP_chkCM.TabIndex = 35
        Me.DRTP_chkCM.Text = StringResources.StringResources.GetString(597210)
        Me.DRTP_chkCM.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Button2.Location = New System.Drawing.Point(400, 809)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6)
        Me.Button2.Name = StringResources.StringResources.GetString(1744)
        Me.Button2.Size = New System.Drawing.Size(198, 62)
        Me.Button2.TabIndex = 34
        Me.Button2.Text = StringResources.StringResources.GetString(597242)
        Me.ToolTip1.SetToolTip(Me.Button2, StringResources.StringResources.GetString(597262))
        Me.Button2.UseVisualStyleBackColor = False
        '
        'XZML
        '
        Me.XZML.Location = New System.Drawing.Point(25, 19)
        Me.XZML.Margin = New System.Windows.Forms.Padding(4)
        Me.XZML.Name = StringResources.StringResources.GetString(87816)
        Me.XZML.Size = New System.Drawing.Size(296, 48)
        Me.XZML.TabIndex = 25
        Me.XZML.Text = CStr(GetResourceText(597330))
        Me.ToolTip1.SetToolTip(Me.XZML, CStr(GetResourceText(588376)))
        Me.XZML.UseVisualStyleBackColor = True
        '
        'DRTP_cZML
        '
        Me.DRTP_cZML.AutoSize = True
        Me.DRTP_cZML.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DRTP_cZML.Location = New System.Drawing.Point(960, 83)
        Me.DRTP_cZML.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_cZML.Name = StringResources.StringResources.GetString(597360)
        Me.DRTP_cZML.Size = New System.Drawing.Size(162, 28)
        Me.DRTP_cZML.TabIndex = 30
        Me.DRTP_cZML.Text = CStr(GetResourceText(11486))
        Me.ToolTip1.SetToolTip(Me.DRTP_cZML, StringResources.StringResources.GetString(597382))
        Me.DRTP_cZML.UseVisualStyleBackColor = True
        '
        'tML
        '
        Me.tML.BackColor = System.Drawing.Color.White
        Me.tML.ContextMenuStrip = Me.ContextMenuStrip1
        Me.tML.FormattingEnabled = True
        Me.tML.Location = New System.Drawing.Point(183, 81)
        Me.tML.Margin = New System.Windows.Forms.Padding(4)
        Me.tML.Name = StringResources.StringResources.GetString(23446)
        Me.tML.Size = New System.Drawing.Size(711, 32)
        Me.tML.TabIndex = 29
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.清除所有文件夹记录ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = StringResources.StringResources.GetString(147068)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(329, 80)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = CStr(GetResourceText(271118))
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(328, 38)
        Me.ToolStripMenuItem1.Text = CStr(GetResourceText(597406))
        '
        '清除所有文件夹记录ToolStripMenuItem
        '
        Me.清除所有文件夹记录ToolStripMenuItem.Name = CStr(GetResourceText(597430))
        Me.清除所有文件夹记录ToolStripMenuItem.Size = New System.Drawing.Size(328, 38)
        Me.清除所有文件夹记录ToolStripMenuItem.Text = CStr(GetResourceText(597486))
        '
        'bClearML
        '
        Me.bClearML.AutoSize = True
        Me.bClearML.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.bClearML.Image = CType(resources.GetObject(StringResources.StringResources.GetString(597508)), System.Drawing.Image)
        Me.bClearML.Location = New System.Drawing.Point(902, 75)
        Me.bClearML.Margin = New System.Windows.Forms.Padding(4)
        Me.bClearML.Name = CStr(GetResourceText(597540))
        Me.bClearML.Size = New System.Drawing.Size(54, 44)
        Me.bClearML.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.bClearML, CStr(GetResourceText(597560)))
        Me.bClearML.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nLeftRightBlank)
        Me.GroupBox2.Controls.Add(Me.nUpDownBlank)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.DRTP_YS)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.DRTP_SSXS)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TemplateList)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 303)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = StringResources.StringResources.GetString(1942)
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1139, 122)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 80)
        Me.Label3.Name = StringResources.StringResources.GetString(2142)
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = StringResources.StringResources.GetString(597580)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(822, 36)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = StringResources.StringResources.GetString(3318)
        Me.Label8.Size = New System.Drawing.Size(130, 24)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = CStr(GetResourceText(597594))
        Me.ToolTip1.SetToolTip(Me.Label8, StringResources.StringResources.GetString(597608))
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(553, 36)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = StringResources.StringResources.GetString(3380)
        Me.Label7.Size = New System.Drawing.Size(130, 24)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = CStr(GetResourceText(597620))
        Me.ToolTip1.SetToolTip(Me.Label7, CStr(GetResourceText(597608)))
        '
        'TemplateList
        '
        Me.TemplateList.BackColor = System.Drawing.SystemColors.Window
        Me.TemplateList.Cursor = System.Windows.Forms.Cursors.Default
        Me.TemplateList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateList.Items.AddRange(New Object() {StringResources.StringResources.GetString(597634), GetResourceText(597648), StringResources.StringResources.GetString(597662), GetResourceText(597676), GetResourceText(597690)})
        Me.TemplateList.Location = New System.Drawing.Point(208, 30)
        Me.TemplateList.Margin = New System.Windows.Forms.Padding(4)
        Me.TemplateList.Name = StringResources.StringResources.GetString(597710)
        Me.TemplateList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TemplateList.Size = New System.Drawing.Size(276, 32)
        Me.TemplateList.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.TemplateList, CStr(GetResourceText(597732)))
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 36)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = StringResources.StringResources.GetString(3866)
        Me.Label6.Size = New System.Drawing.Size(178, 24)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = CStr(GetResourceText(597828))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(26, 763)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = StringResources.StringResources.GetString(2176)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(706, 24)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = StringResources.StringResources.GetString(597846)
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = CStr(GetResourceText(380))
        '
        'bHelp
        '
        Me.bHelp.BackColor = System.Drawing.SystemColors.Control
        Me.bHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.bHelp.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bHelp.Location = New System.Drawing.Point(656, 806)
        Me.bHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.bHelp.Name = StringResources.StringResources.GetString(10574)
        Me.bHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bHelp.Size = New System.Drawing.Size(178, 64)
        Me.bHelp.TabIndex = 28
        Me.bHelp.Text = StringResources.StringResources.GetString(5988)
        Me.ToolTip1.SetToolTip(Me.bHelp, StringResources.StringResources.GetString(132482))
        Me.bHelp.UseVisualStyleBackColor = False
        '
        'FW_ZWJJ
        '
        Me.FW_ZWJJ.AutoSize = True
        Me.FW_ZWJJ.Location = New System.Drawing.Point(954, 34)
        Me.FW_ZWJJ.Name = CStr(GetResourceText(597916))
        Me.FW_ZWJJ.Size = New System.Drawing.Size(162, 28)
        Me.FW_ZWJJ.TabIndex = 41
        Me.FW_ZWJJ.Text = CStr(GetResourceText(11486))
        Me.ToolTip1.SetToolTip(Me.FW_ZWJJ, CStr(GetResourceText(597934)))
        Me.FW_ZWJJ.UseVisualStyleBackColor = True
        '
        'FW5
        '
        Me.FW5.AutoSize = True
        Me.FW5.Location = New System.Drawing.Point(786, 35)
        Me.FW5.Name = StringResources.StringResources.GetString(172592)
        Me.FW5.Size = New System.Drawing.Size(161, 28)
        Me.FW5.TabIndex = 40
        Me.FW5.Text = CStr(GetResourceText(22986))
        Me.ToolTip1.SetToolTip(Me.FW5, CStr(GetResourceText(597972)))
        Me.FW5.UseVisualStyleBackColor = True
        '
        'FW4
        '
        Me.FW4.AutoSize = True
        Me.FW4.Location = New System.Drawing.Point(622, 32)
        Me.FW4.Name = StringResources.StringResources.GetString(172602)
        Me.FW4.Size = New System.Drawing.Size(137, 28)
        Me.FW4.TabIndex = 39
        Me.FW4.Text = CStr(GetResourceText(39024))
        Me.ToolTip1.SetToolTip(Me.FW4, CStr(GetResourceText(39024)))
        Me.FW4.UseVisualStyleBackColor = True
        '
        'FW3
        '
        Me.FW3.AutoSize = True
        Me.FW3.Location = New System.Drawing.Point(334, 33)
        Me.FW3.Name = StringResources.StringResources.GetString(29466)
        Me.FW3.Size = New System.Drawing.Size(257, 28)
        Me.FW3.TabIndex = 38
        Me.FW3.Text = CStr(GetResourceText(471336))
        Me.ToolTip1.SetToolTip(Me.FW3, CStr(GetResourceText(598006)))
        Me.FW3.UseVisualStyleBackColor = True
        '
        'FW2
        '
        Me.FW2.AutoSize = True
        Me.FW2.Checked = True
        Me.FW2.Location = New System.Drawing.Point(162, 34)
        Me.FW2.Name = CStr(GetResourceText(29502))
        Me.FW2.Size = New System.Drawing.Size(161, 28)
        Me.FW2.TabIndex = 1
        Me.FW2.TabStop = True
        Me.FW2.Text = CStr(GetResourceText(16058))
        Me.ToolTip1.SetToolTip(Me.FW2, CStr(GetResourceText(16058)))
        Me.FW2.UseVisualStyleBackColor = True
        '
        'FW1
        '
        Me.FW1.AutoSize = True
        Me.FW1.Location = New System.Drawing.Point(19, 35)
        Me.FW1.Name = StringResources.StringResources.GetString(29512)
        Me.FW1.Size = New System.Drawing.Size(137, 28)
        Me.FW1.TabIndex = 0
        Me.FW1.Text = CStr(GetResourceText(120780))
        Me.ToolTip1.SetToolTip(Me.FW1, StringResources.StringResources.GetString(598042))
        Me.FW1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(728, 763)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = CStr(GetResourceText(1990))
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(435, 24)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = StringResources.StringResources.GetString(598066)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DRTP_MIDDLE)
        Me.GroupBox1.Controls.Add(Me.DRTP_LEFT)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 610)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = CStr(GetResourceText(1812))
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1142, 73)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 35)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = CStr(GetResourceText(4030))
        Me.Label1.Size = New System.Drawing.Size(274, 24)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = CStr(GetResourceText(598104))
        '
        'DRTP_MIDDLE
        '
        Me.DRTP_MIDDLE.AutoSize = True
        Me.DRTP_MIDDLE.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_MIDDLE.Location = New System.Drawing.Point(630, 32)
        Me.DRTP_MIDDLE.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_MIDDLE.Name = StringResources.StringResources.GetString(598130)
        Me.DRTP_MIDDLE.Size = New System.Drawing.Size(137, 28)
        Me.DRTP_MIDDLE.TabIndex = 1
        Me.DRTP_MIDDLE.TabStop = True
        Me.DRTP_MIDDLE.Text = StringResources.StringResources.GetString(212466)
        Me.DRTP_MIDDLE.UseVisualStyleBackColor = True
        '
        'DRTP_LEFT
        '
        Me.DRTP_LEFT.AutoSize = True
        Me.DRTP_LEFT.Checked = True
        Me.DRTP_LEFT.Cursor = System.Windows.Forms.Cursors.Default
        Me.DRTP_LEFT.Location = New System.Drawing.Point(346, 32)
        Me.DRTP_LEFT.Margin = New System.Windows.Forms.Padding(4)
        Me.DRTP_LEFT.Name = CStr(GetResourceText(598156))
        Me.DRTP_LEFT.Size = New System.Drawing.Size(137, 28)
        Me.DRTP_LEFT.TabIndex = 0
        Me.DRTP_LEFT.TabStop = True
        Me.DRTP_LEFT.Text = CStr(GetResourceText(598178))
        Me.DRTP_LEFT.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkLabel1.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(320, 721)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = StringResources.StringResources.GetString(1188)
        Me.LinkLabel1.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel1.TabIndex = 27
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = StringResources.StringResources.GetString(598190)
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkLabel4.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(20, 721)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel4.Name = CStr(GetResourceText(1068))
        Me.LinkLabel4.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel4.TabIndex = 30
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = CStr(GetResourceText(598214))
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(667, 721)
        Me.LinkLabel5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel5.Name = StringResources.StringResources.GetString(1486)
        Me.LinkLabel5.Size = New System.Drawing.Size(154, 24)
        Me.LinkLabel5.TabIndex = 31
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = StringResources.StringResources.GetString(598242)
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(941, 721)
        Me.LinkLabel6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel6.Name = CStr(GetResourceText(6146))
        Me.LinkLabel6.Size = New System.Drawing.Size(154, 24)
        Me.LinkLabel6.TabIndex = 32
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = StringResources.StringResources.GetString(598258)
        '
        'grpFW
        '
        Me.grpFW.Controls.Add(Me.FW_ZWJJ)
        Me.grpFW.Controls.Add(Me.FW5)
        Me.grpFW.Controls.Add(Me.FW4)
        Me.grpFW.Controls.Add(Me.FW3)
        Me.grpFW.Controls.Add(Me.FW2)
        Me.grpFW.Controls.Add(Me.FW1)
        Me.grpFW.Location = New System.Drawing.Point(6, 136)
        Me.grpFW.Name = CStr(GetResourceText(598274))
        Me.grpFW.Size = New System.Drawing.Size(1127, 82)
        Me.grpFW.TabIndex = 37
        Me.grpFW.TabStop = False
        Me.grpFW.Text = CStr(GetResourceText(598288))
        '
        'grpTPWJJ
        '
        Me.grpTPWJJ.Controls.Add(Me.tML)
        Me.grpTPWJJ.Controls.Add(Me.Label4)
        Me.grpTPWJJ.Controls.Add(Me.bClearML)
        Me.grpTPWJJ.Controls.Add(Me.DRTP_chkCM)
        Me.grpTPWJJ.Controls.Add(Me.DRTP_cZML)
        Me.grpTPWJJ.Controls.Add(Me.XZML)
        Me.grpTPWJJ.Controls.Add(Me.LinkLabel7)
        Me.grpTPWJJ.Controls.Add(Me.grpFW)
        Me.grpTPWJJ.Location = New System.Drawing.Point(12, 86)
        Me.grpTPWJJ.Name = CStr(GetResourceText(598330))
        Me.grpTPWJJ.Size = New System.Drawing.Size(1139, 226)
        Me.grpTPWJJ.TabIndex = 38
        Me.grpTPWJJ.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 86)
        Me.Label4.Name = StringResources.StringResources.GetString(2106)
        Me.Label4.Size = New System.Drawing.Size(154, 24)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = StringResources.StringResources.GetString(91836)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 688)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.ProgressBar1.Name = StringResources.StringResources.GetString(10042)
        Me.ProgressBar1.Size = New System.Drawing.Size(1141, 13)
        Me.ProgressBar1.TabIndex = 40
        Me.ProgressBar1.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(9, 705)
        Me.ProgressBar2.Margin = New System.Windows.Forms.Padding(6)
        Me.ProgressBar2.Name = StringResources.StringResources.GetString(95692)
        Me.ProgressBar2.Size = New System.Drawing.Size(1141, 5)
        Me.ProgressBar2.TabIndex = 41
        Me.ProgressBar2.Visible = False
        '
        'nUpDownBlank
        '
        Me.nUpDownBlank.Location = New System.Drawing.Point(690, 31)
        Me.nUpDownBlank.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nUpDownBlank.Name = CStr(GetResourceText(598350))
        Me.nUpDownBlank.Size = New System.Drawing.Size(92, 35)
        Me.nUpDownBlank.TabIndex = 31
        Me.nUpDownBlank.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nLeftRightBlank
        '
        Me.nLeftRightBlank.Location = New System.Drawing.Point(959, 30)
        Me.nLeftRightBlank.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nLeftRightBlank.Name = CStr(GetResourceText(598378))
        Me.nLeftRightBlank.Size = New System.Drawing.Size(86, 35)
        Me.nLeftRightBlank.TabIndex = 32
        Me.nLeftRightBlank.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ImportPicturesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bExit
        Me.ClientSize = New System.Drawing.Size(1162, 887)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DRTP_MHPP)
        Me.Controls.Add(Me.Option5)
        Me.Controls.Add(Me.ShowHeaderCheck)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Option4)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.grpTPWJJ)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LinkLabel6)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.bHelp)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.bExit)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(GetResourceText(598412))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = CStr(GetResourceText(598428))
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpFW.ResumeLayout(False)
        Me.grpFW.PerformLayout()
        Me.grpTPWJJ.ResumeLayout(False)
        Me.grpTPWJJ.PerformLayout()
        CType(Me.nUpDownBlank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nLeftRightBlank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
