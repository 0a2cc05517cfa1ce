Namespace EXCEL必备工具箱
Partial Class About
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ZCTS As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents SS_JG As RichTextBox
    Friend WithEvents LinkLabel10 As LinkLabel
    Friend WithEvents SS_Combox As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents LinkLabel11 As LinkLabel
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label25 As Label
    Friend WithEvents LinkLabel6 As LinkLabel
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label18 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents Label8 As Label
    Friend WithEvents LinkLabel4 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents LinkLabel7 As LinkLabel
    Friend WithEvents LinkLabel5 As LinkLabel
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents LinkLabel8 As LinkLabel
    Friend WithEvents Label17 As Label
    Friend WithEvents SS_Text As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Label14 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents LinkLabel9 As LinkLabel
    Friend WithEvents Label6 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents SS_Find As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents BB As Label
    Friend WithEvents ZCHE As Button
    Friend WithEvents GD_ZCHE As Button
    Friend WithEvents SS_ZCHE As Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BB = New System.Windows.Forms.Label()
        Me.ZCHE = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SS_Text = New System.Windows.Forms.TextBox()
        Me.SS_Find = New System.Windows.Forms.Button()
        Me.SS_Combox = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.SS_ZCHE = New System.Windows.Forms.Button()
        Me.GD_ZCHE = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.SS_JG = New System.Windows.Forms.RichTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ZCTS = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(1002, 560)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = StringResources.StringResources.GetString(1710)
        Me.Button1.Size = New System.Drawing.Size(166, 58)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = StringResources.StringResources.GetString(1796)
        Me.ToolTip1.SetToolTip(Me.Button1, StringResources.StringResources.GetString(673222))
        Me.Button1.UseVisualStyleBackColor = True
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(280, 416)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = StringResources.StringResources.GetString(4030)
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = StringResources.StringResources.GetString(673234)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(328, 40)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = StringResources.StringResources.GetString(2176)
        Me.Label2.Size = New System.Drawing.Size(250, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = StringResources.StringResources.GetString(673248)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 416)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = StringResources.StringResources.GetString(2142)
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = StringResources.StringResources.GetString(624418)
        Me.BB.AutoSize = True
        Me.BB.Location = New System.Drawing.Point(156, 416)
        Me.BB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BB.Name = StringResources.StringResources.GetString(624410)
        Me.BB.Size = New System.Drawing.Size(0, 24)
        Me.BB.TabIndex = 4
        Me.ZCHE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ZCHE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZCHE.Location = New System.Drawing.Point(788, 564)
        Me.ZCHE.Margin = New System.Windows.Forms.Padding(4)
        Me.ZCHE.Name = StringResources.StringResources.GetString(624432)
        Me.ZCHE.Size = New System.Drawing.Size(206, 56)
        Me.ZCHE.TabIndex = 7
        Me.ZCHE.Text = StringResources.StringResources.GetString(624444)
        Me.ToolTip1.SetToolTip(Me.ZCHE, StringResources.StringResources.GetString(673278))
        Me.ZCHE.UseVisualStyleBackColor = False
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(48, 40)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = StringResources.StringResources.GetString(1990)
        Me.Label5.Size = New System.Drawing.Size(250, 24)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = StringResources.StringResources.GetString(673326)
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Location = New System.Drawing.Point(656, 396)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = StringResources.StringResources.GetString(1778)
        Me.Button3.Size = New System.Drawing.Size(404, 56)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = StringResources.StringResources.GetString(623558)
        Me.ToolTip1.SetToolTip(Me.Button3, StringResources.StringResources.GetString(673356))
        Me.Button3.UseVisualStyleBackColor = True
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(32, 468)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = StringResources.StringResources.GetString(3866)
        Me.Label6.Size = New System.Drawing.Size(562, 24)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = StringResources.StringResources.GetString(673390)
        Me.Label6.Visible = False
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(664, 468)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = StringResources.StringResources.GetString(1136)
        Me.LinkLabel2.Size = New System.Drawing.Size(202, 24)
        Me.LinkLabel2.TabIndex = 12
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = StringResources.StringResources.GetString(673440)
        Me.LinkLabel2.Visible = False
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(388, 76)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel3.Name = StringResources.StringResources.GetString(1100)
        Me.LinkLabel3.Size = New System.Drawing.Size(118, 24)
        Me.LinkLabel3.TabIndex = 13
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = StringResources.StringResources.GetString(673460)
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(92, 76)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel4.Name = StringResources.StringResources.GetString(1068)
        Me.LinkLabel4.Size = New System.Drawing.Size(118, 24)
        Me.LinkLabel4.TabIndex = 13
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = StringResources.StringResources.GetString(673482)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject(StringResources.StringResources.GetString(6472)), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(18, 116)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = StringResources.StringResources.GetString(6510)
        Me.PictureBox1.Size = New System.Drawing.Size(280, 256)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(1020, 452)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = StringResources.StringResources.GetString(3318)
        Me.Label8.Size = New System.Drawing.Size(298, 24)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = StringResources.StringResources.GetString(673504)
        Me.Label8.Visible = False
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(118, 520)
        Me.LinkLabel5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel5.Name = StringResources.StringResources.GetString(1486)
        Me.LinkLabel5.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel5.TabIndex = 29
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = StringResources.StringResources.GetString(476572)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(32, 520)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = StringResources.StringResources.GetString(3236)
        Me.Label9.Size = New System.Drawing.Size(82, 24)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = StringResources.StringResources.GetString(673538)
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(436, 580)
        Me.LinkLabel6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel6.Name = StringResources.StringResources.GetString(6146)
        Me.LinkLabel6.Size = New System.Drawing.Size(274, 24)
        Me.LinkLabel6.TabIndex = 30
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = StringResources.StringResources.GetString(237694)
        Me.ToolTip1.SetToolTip(Me.LinkLabel6, StringResources.StringResources.GetString(673548))
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(40, 580)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = StringResources.StringResources.GetString(4202)
        Me.Label12.Size = New System.Drawing.Size(370, 24)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = StringResources.StringResources.GetString(673678)
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject(StringResources.StringResources.GetString(77756)), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(308, 116)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = StringResources.StringResources.GetString(77794)
        Me.PictureBox2.Size = New System.Drawing.Size(280, 256)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 33
        Me.PictureBox2.TabStop = False
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(32, 164)
        Me.LinkLabel7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel7.Name = StringResources.StringResources.GetString(72172)
        Me.LinkLabel7.Size = New System.Drawing.Size(106, 24)
        Me.LinkLabel7.TabIndex = 38
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = StringResources.StringResources.GetString(474964)
        Me.ToolTip1.SetToolTip(Me.LinkLabel7, StringResources.StringResources.GetString(673712))
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.ForeColor = System.Drawing.Color.Green
        Me.LinkLabel8.Location = New System.Drawing.Point(372, 164)
        Me.LinkLabel8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel8.Name = StringResources.StringResources.GetString(72016)
        Me.LinkLabel8.Size = New System.Drawing.Size(106, 24)
        Me.LinkLabel8.TabIndex = 39
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = StringResources.StringResources.GetString(474868)
        Me.ToolTip1.SetToolTip(Me.LinkLabel8, StringResources.StringResources.GetString(673844))
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Location = New System.Drawing.Point(792, 164)
        Me.LinkLabel9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel9.Name = StringResources.StringResources.GetString(438254)
        Me.LinkLabel9.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel9.TabIndex = 40
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = StringResources.StringResources.GetString(428146)
        Me.ToolTip1.SetToolTip(Me.LinkLabel9, StringResources.StringResources.GetString(673978))
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = StringResources.StringResources.GetString(380)
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton2.Location = New System.Drawing.Point(780, 34)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = StringResources.StringResources.GetString(1852)
        Me.RadioButton2.Size = New System.Drawing.Size(137, 28)
        Me.RadioButton2.TabIndex = 5
        Me.RadioButton2.Text = StringResources.StringResources.GetString(474868)
        Me.ToolTip1.SetToolTip(Me.RadioButton2, StringResources.StringResources.GetString(474880))
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton1.Location = New System.Drawing.Point(336, 34)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = StringResources.StringResources.GetString(1898)
        Me.RadioButton1.Size = New System.Drawing.Size(137, 28)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = StringResources.StringResources.GetString(474964)
        Me.ToolTip1.SetToolTip(Me.RadioButton1, StringResources.StringResources.GetString(474976))
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Location = New System.Drawing.Point(292, 492)
        Me.LinkLabel10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel10.Name = StringResources.StringResources.GetString(438308)
        Me.LinkLabel10.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel10.TabIndex = 45
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = StringResources.StringResources.GetString(674070)
        Me.ToolTip1.SetToolTip(Me.LinkLabel10, StringResources.StringResources.GetString(674070))
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.Location = New System.Drawing.Point(636, 492)
        Me.LinkLabel11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel11.Name = StringResources.StringResources.GetString(438350)
        Me.LinkLabel11.Size = New System.Drawing.Size(406, 24)
        Me.LinkLabel11.TabIndex = 46
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = StringResources.StringResources.GetString(674098)
        Me.ToolTip1.SetToolTip(Me.LinkLabel11, StringResources.StringResources.GetString(674140))
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(1002, 560)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = StringResources.StringResources.GetString(1744)
        Me.Button2.Size = New System.Drawing.Size(166, 58)
        Me.Button2.TabIndex = 55
        Me.Button2.Text = StringResources.StringResources.GetString(1796)
        Me.ToolTip1.SetToolTip(Me.Button2, StringResources.StringResources.GetString(673222))
        Me.Button2.UseVisualStyleBackColor = True
        Me.SS_Text.BackColor = System.Drawing.SystemColors.Window
        Me.SS_Text.Location = New System.Drawing.Point(260, 18)
        Me.SS_Text.Margin = New System.Windows.Forms.Padding(6)
        Me.SS_Text.Name = StringResources.StringResources.GetString(674292)
        Me.SS_Text.Size = New System.Drawing.Size(600, 35)
        Me.SS_Text.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.SS_Text, StringResources.StringResources.GetString(237038))
        Me.SS_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SS_Find.Location = New System.Drawing.Point(872, 10)
        Me.SS_Find.Margin = New System.Windows.Forms.Padding(6)
        Me.SS_Find.Name = StringResources.StringResources.GetString(674310)
        Me.SS_Find.Size = New System.Drawing.Size(150, 48)
        Me.SS_Find.TabIndex = 11
        Me.SS_Find.Text = StringResources.StringResources.GetString(237450)
        Me.ToolTip1.SetToolTip(Me.SS_Find, StringResources.StringResources.GetString(674328))
        Me.SS_Find.UseVisualStyleBackColor = True
        Me.SS_Combox.BackColor = System.Drawing.SystemColors.Window
        Me.SS_Combox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SS_Combox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SS_Combox.FormattingEnabled = True
        Me.SS_Combox.ItemHeight = 24
        Me.SS_Combox.Location = New System.Drawing.Point(234, 36)
        Me.SS_Combox.Margin = New System.Windows.Forms.Padding(6)
        Me.SS_Combox.Name = StringResources.StringResources.GetString(674398)
        Me.SS_Combox.Size = New System.Drawing.Size(600, 32)
        Me.SS_Combox.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.SS_Combox, StringResources.StringResources.GetString(237094))
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button5.Location = New System.Drawing.Point(1002, 560)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = StringResources.StringResources.GetString(15634)
        Me.Button5.Size = New System.Drawing.Size(166, 58)
        Me.Button5.TabIndex = 32
        Me.Button5.Text = StringResources.StringResources.GetString(1796)
        Me.ToolTip1.SetToolTip(Me.Button5, StringResources.StringResources.GetString(673222))
        Me.Button5.UseVisualStyleBackColor = True
        Me.SS_ZCHE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SS_ZCHE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SS_ZCHE.Location = New System.Drawing.Point(788, 564)
        Me.SS_ZCHE.Margin = New System.Windows.Forms.Padding(4)
        Me.SS_ZCHE.Name = StringResources.StringResources.GetString(674420)
        Me.SS_ZCHE.Size = New System.Drawing.Size(206, 56)
        Me.SS_ZCHE.TabIndex = 33
        Me.SS_ZCHE.Text = StringResources.StringResources.GetString(624444)
        Me.ToolTip1.SetToolTip(Me.SS_ZCHE, StringResources.StringResources.GetString(673278))
        Me.SS_ZCHE.UseVisualStyleBackColor = False
        Me.GD_ZCHE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GD_ZCHE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GD_ZCHE.Location = New System.Drawing.Point(788, 564)
        Me.GD_ZCHE.Margin = New System.Windows.Forms.Padding(4)
        Me.GD_ZCHE.Name = StringResources.StringResources.GetString(674438)
        Me.GD_ZCHE.Size = New System.Drawing.Size(206, 56)
        Me.GD_ZCHE.TabIndex = 47
        Me.GD_ZCHE.Text = StringResources.StringResources.GetString(624444)
        Me.ToolTip1.SetToolTip(Me.GD_ZCHE, StringResources.StringResources.GetString(673278))
        Me.GD_ZCHE.UseVisualStyleBackColor = False
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 34)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = StringResources.StringResources.GetString(1812)
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1114, 80)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 34)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = StringResources.StringResources.GetString(11680)
        Me.Label14.Size = New System.Drawing.Size(202, 24)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = StringResources.StringResources.GetString(674456)
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Purple
        Me.Label15.Location = New System.Drawing.Point(22, 380)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = StringResources.StringResources.GetString(11272)
        Me.Label15.Size = New System.Drawing.Size(802, 24)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = StringResources.StringResources.GetString(674476)
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Green
        Me.Label16.Location = New System.Drawing.Point(22, 492)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = StringResources.StringResources.GetString(11782)
        Me.Label16.Size = New System.Drawing.Size(178, 24)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = StringResources.StringResources.GetString(674558)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(1020, 508)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = StringResources.StringResources.GetString(2106)
        Me.Label4.Size = New System.Drawing.Size(778, 24)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = StringResources.StringResources.GetString(674576)
        Me.Label4.Visible = False
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(616, 40)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = StringResources.StringResources.GetString(3380)
        Me.Label7.Size = New System.Drawing.Size(154, 24)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = StringResources.StringResources.GetString(674660)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(606, 76)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = StringResources.StringResources.GetString(3202)
        Me.Label10.Size = New System.Drawing.Size(213, 24)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = StringResources.StringResources.GetString(674676)
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = CType(resources.GetObject(StringResources.StringResources.GetString(674702)), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(600, 116)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox3.Name = StringResources.StringResources.GetString(264112)
        Me.PictureBox3.Size = New System.Drawing.Size(280, 256)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 50
        Me.PictureBox3.TabStop = False
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(420, 520)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = StringResources.StringResources.GetString(101846)
        Me.Label17.Size = New System.Drawing.Size(228, 24)
        Me.Label17.TabIndex = 51
        Me.Label17.Text = StringResources.StringResources.GetString(674740)
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = CType(resources.GetObject(StringResources.StringResources.GetString(674772)), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(888, 116)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox4.Name = StringResources.StringResources.GetString(264086)
        Me.PictureBox4.Size = New System.Drawing.Size(280, 256)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 54
        Me.PictureBox4.TabStop = False
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(904, 76)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = StringResources.StringResources.GetString(102288)
        Me.Label18.Size = New System.Drawing.Size(127, 24)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = StringResources.StringResources.GetString(226222)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(904, 40)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = StringResources.StringResources.GetString(116398)
        Me.Label19.Size = New System.Drawing.Size(154, 24)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = StringResources.StringResources.GetString(674810)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 12)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = StringResources.StringResources.GetString(11088)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1220, 704)
        Me.TabControl1.TabIndex = 55
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.BB)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.ZCHE)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.LinkLabel2)
        Me.TabPage1.Controls.Add(Me.LinkLabel3)
        Me.TabPage1.Controls.Add(Me.LinkLabel4)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.LinkLabel5)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Location = New System.Drawing.Point(8, 39)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = StringResources.StringResources.GetString(11114)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1204, 657)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = StringResources.StringResources.GetString(99968)
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Green
        Me.Label13.Location = New System.Drawing.Point(32, 576)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = StringResources.StringResources.GetString(11662)
        Me.Label13.Size = New System.Drawing.Size(730, 24)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = StringResources.StringResources.GetString(674826)
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.SS_ZCHE)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.LinkLabel6)
        Me.TabPage2.Controls.Add(Me.SS_Text)
        Me.TabPage2.Controls.Add(Me.SS_Find)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Location = New System.Drawing.Point(8, 39)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = StringResources.StringResources.GetString(11150)
        Me.TabPage2.Size = New System.Drawing.Size(1204, 657)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = StringResources.StringResources.GetString(674892)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(24, 80)
        Me.Label21.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label21.Name = StringResources.StringResources.GetString(220178)
        Me.Label21.Size = New System.Drawing.Size(1042, 24)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = StringResources.StringResources.GetString(674900)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.SS_JG)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.SS_Combox)
        Me.GroupBox2.Controls.Add(Me.ZCTS)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Location = New System.Drawing.Point(28, 134)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Name = StringResources.StringResources.GetString(1942)
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(1156, 416)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = StringResources.StringResources.GetString(237080)
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(576, 376)
        Me.Label25.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label25.Name = StringResources.StringResources.GetString(220284)
        Me.Label25.Size = New System.Drawing.Size(298, 24)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = StringResources.StringResources.GetString(674996)
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(14, 376)
        Me.Label23.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label23.Name = StringResources.StringResources.GetString(220220)
        Me.Label23.Size = New System.Drawing.Size(514, 24)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = StringResources.StringResources.GetString(675024)
        Me.SS_JG.BackColor = System.Drawing.SystemColors.Window
        Me.SS_JG.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 10.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SS_JG.Location = New System.Drawing.Point(8, 144)
        Me.SS_JG.Margin = New System.Windows.Forms.Padding(4)
        Me.SS_JG.Name = StringResources.StringResources.GetString(675070)
        Me.SS_JG.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.SS_JG.Size = New System.Drawing.Size(1132, 216)
        Me.SS_JG.TabIndex = 10
        Me.SS_JG.Text = ""
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 92)
        Me.Label22.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label22.Name = StringResources.StringResources.GetString(193322)
        Me.Label22.Size = New System.Drawing.Size(130, 24)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = StringResources.StringResources.GetString(675084)
        Me.ZCTS.AutoSize = True
        Me.ZCTS.ForeColor = System.Drawing.Color.Red
        Me.ZCTS.Location = New System.Drawing.Point(240, 92)
        Me.ZCTS.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ZCTS.Name = StringResources.StringResources.GetString(237208)
        Me.ZCTS.Size = New System.Drawing.Size(0, 24)
        Me.ZCTS.TabIndex = 8
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 46)
        Me.Label24.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label24.Name = StringResources.StringResources.GetString(220256)
        Me.Label24.Size = New System.Drawing.Size(202, 24)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = StringResources.StringResources.GetString(675098)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(24, 28)
        Me.Label20.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label20.Name = StringResources.StringResources.GetString(136686)
        Me.Label20.Size = New System.Drawing.Size(226, 24)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = StringResources.StringResources.GetString(675118)
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.GD_ZCHE)
        Me.TabPage3.Controls.Add(Me.LinkLabel11)
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Controls.Add(Me.LinkLabel10)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.LinkLabel7)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.LinkLabel8)
        Me.TabPage3.Controls.Add(Me.LinkLabel9)
        Me.TabPage3.Location = New System.Drawing.Point(8, 39)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = StringResources.StringResources.GetString(42826)
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(1204, 657)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = StringResources.StringResources.GetString(472678)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(22, 286)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = StringResources.StringResources.GetString(3172)
        Me.Label11.Size = New System.Drawing.Size(922, 24)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = StringResources.StringResources.GetString(675140)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(1210, 700)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.Name = StringResources.StringResources.GetString(675226)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.StringResources.GetString(675240)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
