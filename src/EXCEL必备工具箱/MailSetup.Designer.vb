Namespace EXCEL必备工具箱
Partial Class MailSetup
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents HtmlCheck As System.Windows.Forms.CheckBox
    Public WithEvents UserName As System.Windows.Forms.TextBox
    Public WithEvents FSJG As System.Windows.Forms.TextBox
    Public WithEvents PORT As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents server As System.Windows.Forms.ComboBox
    Public WithEvents HtmlFormatCheck As System.Windows.Forms.CheckBox
    Public WithEvents SSL As System.Windows.Forms.CheckBox
    Public WithEvents PSW As System.Windows.Forms.TextBox
    Public WithEvents FJRname As System.Windows.Forms.TextBox
    Public WithEvents FJRmail As System.Windows.Forms.TextBox
    Public WithEvents SecureCheck As System.Windows.Forms.CheckBox
    Public WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Public WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Public WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Public WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Public WithEvents Button1 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.FJRmail = New System.Windows.Forms.TextBox
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.server = New System.Windows.Forms.ComboBox
        Me.FSJG = New System.Windows.Forms.TextBox
        Me.FJRname = New System.Windows.Forms.TextBox
        Me.PSW = New System.Windows.Forms.TextBox
        Me.UserName = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PORT = New System.Windows.Forms.TextBox
        Me.SSL = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.HtmlCheck = New System.Windows.Forms.CheckBox
        Me.HtmlFormatCheck = New System.Windows.Forms.CheckBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.SecureCheck = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(20, 112)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(154, 24)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "使用 SSL 连接"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(600, 112)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(202, 24)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "A Microsoft Exchange Server或其他 SMTP 邮件传送 （一个前线工具箱GOLD 数据发送）"
        '
        'FJRmail
        '
        Me.FJRmail.AcceptsReturn = True
        Me.FJRmail.BackColor = System.Drawing.SystemColors.Window
        Me.FJRmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FJRmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FJRmail.Location = New System.Drawing.Point(224, 22)
        Me.FJRmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FJRmail.MaxLength = 0
        Me.FJRmail.Name = "FJRmail"
        Me.FJRmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FJRmail.Size = New System.Drawing.Size(552, 35)
        Me.FJRmail.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.FJRmail, "发件人邮箱地址")
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(824, 796)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(196, 64)
        Me.Command2.TabIndex = 25
        Me.Command2.Text = "保存(&S)"
        Me.ToolTip1.SetToolTip(Me.Command2, "保存邮箱设置")
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(92, 796)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(196, 64)
        Me.Command1.TabIndex = 24
        Me.Command1.Text = "测试(&T)"
        Me.ToolTip1.SetToolTip(Me.Command1, "发送测试邮件")
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(22, 476)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(586, 24)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "使用支持的邮件客户"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(22, 434)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(682, 24)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Recipient 将收到一个附件，其中含有 Excel 文件，而不是一个电子邮件链接。收件人必须有 Excel " &
    "2000 或更高版本才能查看附件。写在附件中的信息不能选择复制。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(296, 228)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(226, 24)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "SMTP 身份验证"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(18, 164)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(130, 24)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "SMTP 服务器"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 30)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(202, 24)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "SMTP 端口:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.FJRmail)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 24)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(784, 74)
        Me.Frame1.TabIndex = 30
        Me.Frame1.TabStop = False
        '
        'server
        '
        Me.server.BackColor = System.Drawing.SystemColors.Window
        Me.server.Cursor = System.Windows.Forms.Cursors.Default
        Me.server.ForeColor = System.Drawing.SystemColors.WindowText
        Me.server.Items.AddRange(New Object() {"smtp1.example", "smtp2.example", "smtp3.example", "smtp4.example", "smtp5.example", "smtp6.example", "smtp7.example", "smtp8.example", "smtp9.example", "smtp10.example", "smtp11.example", "smtp12.example"})
        Me.server.Location = New System.Drawing.Point(810, 102)
        Me.server.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.server.Name = "server"
        Me.server.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.server.Size = New System.Drawing.Size(356, 32)
        Me.server.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.server, "SMTP 服务器地址")
        '
        'FSJG
        '
        Me.FSJG.AcceptsReturn = True
        Me.FSJG.BackColor = System.Drawing.SystemColors.Window
        Me.FSJG.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FSJG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FSJG.Location = New System.Drawing.Point(522, 216)
        Me.FSJG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FSJG.MaxLength = 0
        Me.FSJG.Name = "FSJG"
        Me.FSJG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FSJG.Size = New System.Drawing.Size(50, 35)
        Me.FSJG.TabIndex = 23
        Me.FSJG.Text = "在发送电子邮件之后删除文件1"
        Me.FSJG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FSJG, "发送间隔")
        '
        'FJRname
        '
        Me.FJRname.AcceptsReturn = True
        Me.FJRname.BackColor = System.Drawing.SystemColors.Window
        Me.FJRname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FJRname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FJRname.Location = New System.Drawing.Point(810, 164)
        Me.FJRname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FJRname.MaxLength = 0
        Me.FJRname.Name = "FJRname"
        Me.FJRname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FJRname.Size = New System.Drawing.Size(230, 35)
        Me.FJRname.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.FJRname, "发件人名称")
        '
        'PSW
        '
        Me.PSW.AcceptsReturn = True
        Me.PSW.BackColor = System.Drawing.SystemColors.Window
        Me.PSW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PSW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PSW.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PSW.Location = New System.Drawing.Point(232, 154)
        Me.PSW.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PSW.MaxLength = 0
        Me.PSW.Name = "PSW"
        Me.PSW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PSW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PSW.Size = New System.Drawing.Size(224, 35)
        Me.PSW.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.PSW, "邮箱密码")
        '
        'UserName
        '
        Me.UserName.AcceptsReturn = True
        Me.UserName.BackColor = System.Drawing.SystemColors.Window
        Me.UserName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.UserName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UserName.Location = New System.Drawing.Point(234, 102)
        Me.UserName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UserName.MaxLength = 0
        Me.UserName.Name = "UserName"
        Me.UserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UserName.Size = New System.Drawing.Size(350, 35)
        Me.UserName.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.UserName, "邮箱用户名")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "提示"
        '
        'PORT
        '
        Me.PORT.AcceptsReturn = True
        Me.PORT.BackColor = System.Drawing.SystemColors.Window
        Me.PORT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PORT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PORT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PORT.Location = New System.Drawing.Point(548, 32)
        Me.PORT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PORT.MaxLength = 0
        Me.PORT.Name = "PORT"
        Me.PORT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PORT.Size = New System.Drawing.Size(58, 35)
        Me.PORT.TabIndex = 37
        Me.PORT.Text = "SMTP 端口"
        Me.PORT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PORT, "SMTP 端口号")
        '
        'SSL
        '
        Me.SSL.AutoSize = True
        Me.SSL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SSL.Location = New System.Drawing.Point(50, 42)
        Me.SSL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSL.Name = "SSL"
        Me.SSL.Size = New System.Drawing.Size(126, 28)
        Me.SSL.TabIndex = 38
        Me.SSL.Text = "使用 SSL (N)"
        Me.ToolTip1.SetToolTip(Me.SSL, "是否使用 SSL 连接")
        Me.SSL.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(460, 796)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(196, 64)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "取消"
        Me.ToolTip1.SetToolTip(Me.Button1, "关闭窗口")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(260, 698)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(130, 24)
        Me.LinkLabel1.TabIndex = 35
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "详细信息"
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "查看详细信息")
        '
        'HtmlCheck
        '
        Me.HtmlCheck.AutoSize = True
        Me.HtmlCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HtmlCheck.Location = New System.Drawing.Point(24, 222)
        Me.HtmlCheck.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.HtmlCheck.Name = "HtmlCheck"
        Me.HtmlCheck.Size = New System.Drawing.Size(234, 28)
        Me.HtmlCheck.TabIndex = 42
        Me.HtmlCheck.Text = "使用 HTML mail"
        Me.ToolTip1.SetToolTip(Me.HtmlCheck, "以 HTML 格式发送邮件")
        Me.HtmlCheck.UseVisualStyleBackColor = True
        '
        'HtmlFormatCheck
        '
        Me.HtmlFormatCheck.AutoSize = True
        Me.HtmlFormatCheck.Checked = True
        Me.HtmlFormatCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HtmlFormatCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HtmlFormatCheck.Location = New System.Drawing.Point(202, 42)
        Me.HtmlFormatCheck.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.HtmlFormatCheck.Name = "HtmlFormatCheck"
        Me.HtmlFormatCheck.Size = New System.Drawing.Size(258, 28)
        Me.HtmlFormatCheck.TabIndex = 43
        Me.HtmlFormatCheck.Text = "使用管理员帐号验证(M)"
        Me.ToolTip1.SetToolTip(Me.HtmlFormatCheck, "是否进行身份验证")
        Me.HtmlFormatCheck.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(448, 698)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(154, 24)
        Me.LinkLabel2.TabIndex = 48
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "激活原版Microsoft Excel"
        Me.ToolTip1.SetToolTip(Me.LinkLabel2, "打开相关说明")
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(664, 698)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(202, 24)
        Me.LinkLabel3.TabIndex = 49
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "前置工具箱邮箱设置"
        Me.ToolTip1.SetToolTip(Me.LinkLabel3, "前置工具箱邮箱设置")
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(922, 698)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(154, 24)
        Me.LinkLabel4.TabIndex = 50
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "前置工具箱"
        Me.ToolTip1.SetToolTip(Me.LinkLabel4, "前置工具箱邮箱设置")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(590, 224)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(478, 24)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Windows 操作系统和 Windows Internet Explorer 5(或更高版本)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(606, 174)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(154, 24)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "发送文本类型:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(88, 520)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(718, 24)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "该邮件至少要发送包含信息的服务器格式，要求:192.168.1.x ，其中X是 1 到 4.当被问及"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(474, 42)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(220, 30)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "发送文件格式选项"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(20, 92)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(778, 24)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "请记得清除文档属性中的个人信息再发(如文件*.XLS)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FJRname)
        Me.GroupBox1.Controls.Add(Me.server)
        Me.GroupBox1.Controls.Add(Me.HtmlCheck)
        Me.GroupBox1.Controls.Add(Me.Frame1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.UserName)
        Me.GroupBox1.Controls.Add(Me.PSW)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.FSJG)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1190, 278)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SMTP 设置"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkLabel5)
        Me.GroupBox2.Controls.Add(Me.SecureCheck)
        Me.GroupBox2.Controls.Add(Me.PORT)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.SSL)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.HtmlFormatCheck)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 288)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(1190, 132)
        Me.GroupBox2.TabIndex = 45
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "高级选项"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.ForeColor = System.Drawing.Color.Red
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel5.Location = New System.Drawing.Point(974, 41)
        Me.LinkLabel5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel5.TabIndex = 51
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "旧版外观页面"
        Me.LinkLabel5.Visible = False
        '
        'SecureCheck
        '
        Me.SecureCheck.AutoSize = True
        Me.SecureCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SecureCheck.Location = New System.Drawing.Point(680, 40)
        Me.SecureCheck.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.SecureCheck.Name = "SecureCheck"
        Me.SecureCheck.Size = New System.Drawing.Size(282, 28)
        Me.SecureCheck.TabIndex = 44
        Me.SecureCheck.Text = "在此登入电子邮件(O)"
        Me.SecureCheck.UseVisualStyleBackColor = True
        Me.SecureCheck.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(92, 698)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(166, 24)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "附加信息"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(92, 562)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(934, 24)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "如果未激活了WebDav(Office XP 或其他版本的 Microsoft Office套装软件，建议使用c" &
    "did启动的Mapi系列服务器)，只适用于Internet浏览器物理链路。"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(92, 750)
        Me.LinkLabel6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(370, 24)
        Me.LinkLabel6.TabIndex = 51
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "隐蔽模式"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(26, 608)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(1085, 24)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "将邮件原样发送到收件人，扩展名是可以的，但设置能够安排在本机上生成的.htm 文件，这是用来创建附件的。建议你希望继续与此类邮件客户端使用附加文件。"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(26, 648)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(885, 24)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "邮箱服务支持"
        '
        'MailSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(1206, 876)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LinkLabel6)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label2)
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MailSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "电子邮件联系 （单元格$BG$1）"
        Me.TopMost = True
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
