Namespace EXCEL必备工具箱
Partial Class PLDYword
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.Container

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用窗体设计器修改它。  不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        GroupBox1 = New GroupBox()
        FileMask_Box = New TextBox()
        Label3 = New Label()
        Label1 = New Label()
        GroupBox2 = New GroupBox()
        Label4 = New Label()
        Label5 = New Label()
        Search_Subdir = New CheckBox()
        Command3 = New Button()
        LinkLabel1 = New LinkLabel()
        DG = New DataGridView()
        Column1 = New DataGridViewTextBoxColumn()
        Column2 = New DataGridViewTextBoxColumn()
        上移 = New Button()
        下移 = New Button()
        ToolTip1 = New ToolTip(components)
        Button3 = New Button()
        全部清除 = New Button()
        清除 = New Button()
        Button4 = New Button()
        Button1 = New Button()
        Button2 = New Button()
        cPrint = New ComboBox()
        NumericUpDown2 = New NumericUpDown()
        SkipBlankCheck = New CheckBox()
        RadioButton1 = New RadioButton()
        RadioButton2 = New RadioButton()
        TextBox1 = New TextBox()
        ExportModeRadio = New RadioButton()
        ExportModeAltRadio = New RadioButton()
        cPDFpath = New CheckBox()
        FolderBrowserDialog1 = New FolderBrowserDialog()
        Label2 = New Label()
        LinkLabel2 = New LinkLabel()
        GroupBox4 = New GroupBox()
        LinkLabel3 = New LinkLabel()
        Panel1 = New Panel()
        Label7 = New Label()
        Label6 = New Label()
        Label9 = New Label()
        Label8 = New Label()
        GroupBox1.SuspendLayout()
        GroupBox2.SuspendLayout()
        CType(DG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBox4.SuspendLayout()
        Panel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(FileMask_Box)
        GroupBox1.Controls.Add(Label3)
        GroupBox1.Controls.Add(Label1)
        GroupBox1.Controls.Add(GroupBox2)
        GroupBox1.Location = New Point(2, -10)
        GroupBox1.Margin = New Padding(6)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Padding = New Padding(6)
        GroupBox1.Size = New Size(1360, 160)
        GroupBox1.TabIndex = 0
        GroupBox1.TabStop = False
        ' 
        ' FileMask_Box
        ' 
        FileMask_Box.Location = New Point(314, 114)
        FileMask_Box.Margin = New Padding(6)
        FileMask_Box.Multiline = True
        FileMask_Box.Name = "FileMask_Box"
        FileMask_Box.Size = New Size(454, 34)
        FileMask_Box.TabIndex = 16
        ToolTip1.SetToolTip(FileMask_Box, "文字过滤，筛选文件夹下的指定文件，留下指定的文件，排除其它文件，留空表示不过滤，多个条件请用英文逗号隔开，支持通配符XLS?，表明将筛选XLS、XLST、XLSX开头的文件。")
        ' 
        ' Label3
        ' 
        Label3.Location = New Point(22, 116)
        Label3.Margin = New Padding(6, 0, 6, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(334, 42)
        Label3.TabIndex = 15
        Label3.Text = "文件名含文字:"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(796, 120)
        Label1.Margin = New Padding(6, 0, 6, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(514, 24)
        Label1.TabIndex = 3
        Label1.Text = "深度设置，子文件中还包含子文件夹，可设置查询深度，最多为1000层"
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Controls.Add(Label4)
        GroupBox2.Controls.Add(Label5)
        GroupBox2.Controls.Add(Search_Subdir)
        GroupBox2.Controls.Add(Command3)
        GroupBox2.Controls.Add(LinkLabel1)
        GroupBox2.Location = New Point(8, 26)
        GroupBox2.Margin = New Padding(6)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Padding = New Padding(6)
        GroupBox2.Size = New Size(1340, 78)
        GroupBox2.TabIndex = 2
        GroupBox2.TabStop = False
        GroupBox2.Text = ""
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(58, 38)
        Label4.Margin = New Padding(6, 0, 6, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(130, 24)
        Label4.TabIndex = 4
        Label4.Text = "文件拷贝至指定文件夹:"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(638, 34)
        Label5.Margin = New Padding(6, 0, 6, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(178, 24)
        Label5.TabIndex = 5
        Label5.Text = "清单列表文件夹："
        ' 
        ' Search_Subdir
        ' 
        Search_Subdir.AutoSize = True
        Search_Subdir.Checked = True
        Search_Subdir.CheckState = CheckState.Checked
        Search_Subdir.Cursor = Cursors.Hand
        Search_Subdir.Location = New Point(840, 34)
        Search_Subdir.Margin = New Padding(6)
        Search_Subdir.Name = "Search_Subdir"
        Search_Subdir.Size = New Size(138, 28)
        Search_Subdir.TabIndex = 18
        Search_Subdir.Text = "包含子文件夹"
        ToolTip1.SetToolTip(Search_Subdir, "勾选表示搜索指定文件夹下所有子文件夹，不勾选表明仅当前文件夹。")
        Search_Subdir.UseVisualStyleBackColor = True
        ' 
        ' Command3
        ' 
        Command3.BackColor = SystemColors.Control
        Command3.Cursor = Cursors.Hand
        Command3.Font = New Font("", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Command3.ForeColor = SystemColors.ControlText
        Command3.Location = New Point(996, 26)
        Command3.Margin = New Padding(6)
        Command3.Name = "Command3"
        Command3.RightToLeft = RightToLeft.No
        Command3.Size = New Size(130, 50)
        Command3.TabIndex = 17
        Command3.Text = "运行"
        ToolTip1.SetToolTip(Command3, "")
        Command3.UseVisualStyleBackColor = False
        ' 
        ' LinkLabel1
        ' 
        LinkLabel1.AutoSize = True
        LinkLabel1.Cursor = Cursors.Hand
        LinkLabel1.Location = New Point(206, 38)
        LinkLabel1.Margin = New Padding(6, 0, 6, 0)
        LinkLabel1.Name = "LinkLabel1"
        LinkLabel1.Size = New Size(274, 24)
        LinkLabel1.TabIndex = 0
        LinkLabel1.TabStop = True
        LinkLabel1.Text = "请选择一个默认接收文件的文件夹"
        ToolTip1.SetToolTip(LinkLabel1, "")
        ' 
        ' DG
        ' 
        DG.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = SystemColors.Control
        DataGridViewCellStyle1.Font = New Font("", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        DataGridViewCellStyle1.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.True
        DG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        DG.ColumnHeadersHeight = 46
        DG.Columns.AddRange(New DataGridViewColumn() {Column1, Column2})
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = SystemColors.Window
        DataGridViewCellStyle2.Font = New Font("", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        DataGridViewCellStyle2.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False
        DG.DefaultCellStyle = DataGridViewCellStyle2
        DG.EditMode = DataGridViewEditMode.EditOnEnter
        DG.Location = New Point(2, 154)
        DG.Margin = New Padding(6)
        DG.Name = "DG"
        DG.ReadOnly = True
        DG.RightToLeft = RightToLeft.No
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = SystemColors.Control
        DataGridViewCellStyle3.Font = New Font("", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        DataGridViewCellStyle3.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.True
        DG.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DG.RowHeadersWidth = 20
        DG.RowTemplate.Height = 23
        DG.Size = New Size(1310, 560)
        DG.TabIndex = 3
        ' 
        ' Column1
        ' 
        Column1.HeaderText = "Column1"
        Column1.MinimumWidth = 10
        Column1.Name = "Column1"
        Column1.ReadOnly = True
        Column1.Width = 200
        ' 
        ' Column2
        ' 
        Column2.HeaderText = "Column2"
        Column2.MinimumWidth = 10
        Column2.Name = "Column2"
        Column2.ReadOnly = True
        Column2.Resizable = DataGridViewTriState.True
        Column2.Width = 433
        ' 
        ' 上移
        ' 
        上移.Cursor = Cursors.Hand
        上移.Location = New Point(1320, 188)
        上移.Margin = New Padding(6)
        上移.Name = "上移"
        上移.Size = New Size(42, 46)
        上移.TabIndex = 4
        上移.Text = "▲"
        ToolTip1.SetToolTip(上移, "")
        上移.UseVisualStyleBackColor = True
        ' 
        ' 下移
        ' 
        下移.Cursor = Cursors.Hand
        下移.Location = New Point(1320, 298)
        下移.Margin = New Padding(6)
        下移.Name = "下移"
        下移.Size = New Size(42, 46)
        下移.TabIndex = 5
        下移.Text = "▼"
        ToolTip1.SetToolTip(下移, "")
        下移.UseVisualStyleBackColor = True
        ' 
        ' ToolTip1
        ' 
        ToolTip1.AutomaticDelay = 100
        ToolTip1.AutoPopDelay = 20000
        ToolTip1.InitialDelay = 100
        ToolTip1.IsBalloon = True
        ToolTip1.ReshowDelay = 20
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.ToolTipTitle = ""
        ' 
        ' Button3
        ' 
        Button3.Cursor = Cursors.Hand
        Button3.Location = New Point(18, 1016)
        Button3.Margin = New Padding(6)
        Button3.Name = "Button3"
        Button3.Size = New Size(210, 46)
        Button3.TabIndex = 8
        Button3.Text = "开始打印(快捷键TAB)"
        ToolTip1.SetToolTip(Button3, "")
        Button3.UseVisualStyleBackColor = True
        ' 
        ' 全部清除
        ' 
        全部清除.Cursor = Cursors.Hand
        全部清除.Location = New Point(1320, 536)
        全部清除.Margin = New Padding(6)
        全部清除.Name = "全部清除"
        全部清除.Size = New Size(42, 146)
        全部清除.TabIndex = 6
        全部清除.Text = "全部清除"
        ToolTip1.SetToolTip(全部清除, "")
        全部清除.UseVisualStyleBackColor = True
        ' 
        ' 清除
        ' 
        清除.Cursor = Cursors.Hand
        清除.Location = New Point(1320, 414)
        清除.Margin = New Padding(6)
        清除.Name = "清除"
        清除.Size = New Size(42, 86)
        清除.TabIndex = 7
        清除.Text = "清除"
        ToolTip1.SetToolTip(清除, "")
        清除.UseVisualStyleBackColor = True
        ' 
        ' Button4
        ' 
        Button4.Cursor = Cursors.Hand
        Button4.DialogResult = DialogResult.Cancel
        Button4.Location = New Point(1162, 1016)
        Button4.Margin = New Padding(6)
        Button4.Name = "Button4"
        Button4.Size = New Size(150, 46)
        Button4.TabIndex = 9
        Button4.Text = "…"
        ToolTip1.SetToolTip(Button4, "")
        Button4.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Button1.Cursor = Cursors.Hand
        Button1.DialogResult = DialogResult.Cancel
        Button1.Location = New Point(938, 1016)
        Button1.Margin = New Padding(6)
        Button1.Name = "Button1"
        Button1.Size = New Size(150, 46)
        Button1.TabIndex = 13
        Button1.Text = "+"
        ToolTip1.SetToolTip(Button1, "")
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button2
        ' 
        Button2.Cursor = Cursors.Hand
        Button2.Location = New Point(18, 958)
        Button2.Margin = New Padding(6)
        Button2.Name = "Button2"
        Button2.Size = New Size(274, 46)
        Button2.TabIndex = 14
        Button2.Text = "运行"
        ToolTip1.SetToolTip(Button2, "")
        Button2.UseVisualStyleBackColor = True
        ' 
        ' cPrint
        ' 
        cPrint.BackColor = SystemColors.Control
        cPrint.Cursor = Cursors.Hand
        cPrint.DropDownStyle = ComboBoxStyle.DropDownList
        cPrint.FormattingEnabled = True
        cPrint.Location = New Point(216, 28)
        cPrint.Margin = New Padding(6)
        cPrint.Name = "cPrint"
        cPrint.Size = New Size(566, 32)
        cPrint.TabIndex = 1
        ToolTip1.SetToolTip(cPrint, "")
        ' 
        ' NumericUpDown2
        ' 
        NumericUpDown2.Cursor = Cursors.Hand
        NumericUpDown2.Location = New Point(156, 132)
        NumericUpDown2.Margin = New Padding(6)
        NumericUpDown2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown2.Name = "NumericUpDown2"
        NumericUpDown2.Size = New Size(94, 35)
        NumericUpDown2.TabIndex = 3
        NumericUpDown2.TextAlign = HorizontalAlignment.Center
        ToolTip1.SetToolTip(NumericUpDown2, "搜索子文件夹的深度，最深深度为1000级。")
        NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        ' 
        ' SkipBlankCheck
        ' 
        SkipBlankCheck.AutoSize = True
        SkipBlankCheck.Checked = True
        SkipBlankCheck.CheckState = CheckState.Checked
        SkipBlankCheck.Location = New Point(1083, 34)
        SkipBlankCheck.Margin = New Padding(6)
        SkipBlankCheck.Name = "cXD"
        SkipBlankCheck.Size = New Size(210, 28)
        SkipBlankCheck.TabIndex = 4
        SkipBlankCheck.Text = "强行删除标题栏进度条"
        ToolTip1.SetToolTip(SkipBlankCheck, "")
        SkipBlankCheck.UseVisualStyleBackColor = True
        ' 
        ' RadioButton1
        ' 
        RadioButton1.AutoSize = True
        RadioButton1.Checked = True
        RadioButton1.Cursor = Cursors.Hand
        RadioButton1.Location = New Point(156, 84)
        RadioButton1.Margin = New Padding(6)
        RadioButton1.Name = "RadioButton1"
        RadioButton1.Size = New Size(113, 28)
        RadioButton1.TabIndex = 6
        RadioButton1.TabStop = True
        RadioButton1.Text = "复制文件"
        ToolTip1.SetToolTip(RadioButton1, "")
        RadioButton1.UseVisualStyleBackColor = True
        ' 
        ' RadioButton2
        ' 
        RadioButton2.AutoSize = True
        RadioButton2.Cursor = Cursors.Hand
        RadioButton2.Location = New Point(312, 86)
        RadioButton2.Margin = New Padding(6)
        RadioButton2.Name = "RadioButton2"
        RadioButton2.Size = New Size(137, 28)
        RadioButton2.TabIndex = 13
        RadioButton2.Text = "移动文件夹"
        ToolTip1.SetToolTip(RadioButton2, "")
        RadioButton2.UseVisualStyleBackColor = True
        ' 
        ' TextBox1
        ' 
        TextBox1.Location = New Point(444, 80)
        TextBox1.Margin = New Padding(6)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(250, 35)
        TextBox1.TabIndex = 14
        ToolTip1.SetToolTip(TextBox1, "")
        ' 
        ' ExportModeRadio
        ' 
        ExportModeRadio.AutoSize = True
        ExportModeRadio.Checked = True
        ExportModeRadio.Location = New Point(16, 6)
        ExportModeRadio.Margin = New Padding(6)
        ExportModeRadio.Name = "FSR1"
        ExportModeRadio.Size = New Size(449, 28)
        ExportModeRadio.TabIndex = 16
        ExportModeRadio.TabStop = True
        ExportModeRadio.Text = ""
        ToolTip1.SetToolTip(ExportModeRadio, "")
        ExportModeRadio.UseVisualStyleBackColor = True
        ' 
        ' ExportModeAltRadio
        ' 
        ExportModeAltRadio.AutoSize = True
        ExportModeAltRadio.Location = New Point(558, 6)
        ExportModeAltRadio.Margin = New Padding(6)
        ExportModeAltRadio.Name = "FSR2"
        ExportModeAltRadio.Size = New Size(473, 28)
        ExportModeAltRadio.TabIndex = 17
        ExportModeAltRadio.Text = ""
        ToolTip1.SetToolTip(ExportModeAltRadio, "")
        ExportModeAltRadio.UseVisualStyleBackColor = True
        ' 
        ' cPDFpath
        ' 
        cPDFpath.AutoSize = True
        cPDFpath.Checked = True
        cPDFpath.CheckState = CheckState.Checked
        cPDFpath.Location = New Point(316, 966)
        cPDFpath.Margin = New Padding(6)
        cPDFpath.Name = "cPDFpath"
        cPDFpath.Size = New Size(558, 28)
        cPDFpath.TabIndex = 18
        cPDFpath.Text = "拷贝或移动完成后，自动生成一个含完整路径清单的同名TXT记事本文件于同目录"
        ToolTip1.SetToolTip(cPDFpath, "")
        cPDFpath.UseVisualStyleBackColor = True
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(870, 726)
        Label2.Margin = New Padding(6, 0, 6, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(442, 24)
        Label2.TabIndex = 10
        Label2.Text = "全选/反选，结合勾选右键鼠标即可变换选择模式，如果已选空白表隐藏列表，再次右键鼠标显示列表"
        ' 
        ' LinkLabel2
        ' 
        LinkLabel2.AutoSize = True
        LinkLabel2.Cursor = Cursors.Hand
        LinkLabel2.Location = New Point(934, 968)
        LinkLabel2.Margin = New Padding(6, 0, 6, 0)
        LinkLabel2.Name = "LinkLabel2"
        LinkLabel2.Size = New Size(322, 24)
        LinkLabel2.TabIndex = 15
        LinkLabel2.TabStop = True
        LinkLabel2.Text = "更多其它设置->"
        ' 
        ' GroupBox4
        ' 
        GroupBox4.Controls.Add(LinkLabel3)
        GroupBox4.Controls.Add(Panel1)
        GroupBox4.Controls.Add(Label7)
        GroupBox4.Controls.Add(TextBox1)
        GroupBox4.Controls.Add(RadioButton2)
        GroupBox4.Controls.Add(RadioButton1)
        GroupBox4.Controls.Add(Label6)
        GroupBox4.Controls.Add(SkipBlankCheck)
        GroupBox4.Controls.Add(NumericUpDown2)
        GroupBox4.Controls.Add(Label9)
        GroupBox4.Controls.Add(cPrint)
        GroupBox4.Controls.Add(Label8)
        GroupBox4.Location = New Point(2, 754)
        GroupBox4.Margin = New Padding(6)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Padding = New Padding(6)
        GroupBox4.Size = New Size(1360, 186)
        GroupBox4.TabIndex = 17
        GroupBox4.TabStop = False
        GroupBox4.Text = "子文件夹深度与文件过滤条件设置"
        ' 
        ' LinkLabel3
        ' 
        LinkLabel3.AutoSize = True
        LinkLabel3.Location = New Point(831, 34)
        LinkLabel3.Name = "LinkLabel3"
        LinkLabel3.Size = New Size(178, 24)
        LinkLabel3.TabIndex = 21
        LinkLabel3.TabStop = True
        LinkLabel3.Text = "运行日期设置(Beta)"
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(ExportModeAltRadio)
        Panel1.Controls.Add(ExportModeRadio)
        Panel1.Location = New Point(262, 128)
        Panel1.Margin = New Padding(6)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(1080, 46)
        Panel1.TabIndex = 19
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Point(710, 90)
        Label7.Margin = New Padding(6, 0, 6, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(514, 24)
        Label7.TabIndex = 15
        Label7.Text = "提示：可以把本表文件拖拽到窗体中，可执行批量操作"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(22, 94)
        Label6.Margin = New Padding(6, 0, 6, 0)
        Label6.Name = "Label6"
        Label6.Size = New Size(118, 24)
        Label6.TabIndex = 5
        Label6.Text = "拷贝后处理："
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Location = New Point(24, 142)
        Label9.Margin = New Padding(6, 0, 6, 0)
        Label9.Name = "Label9"
        Label9.Size = New Size(118, 24)
        Label9.TabIndex = 2
        Label9.Text = "强行改容量:"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(20, 38)
        Label8.Margin = New Padding(6, 0, 6, 0)
        Label8.Name = "Label8"
        Label8.Size = New Size(202, 24)
        Label8.TabIndex = 0
        Label8.Text = "拷贝目标："
        ' 
        ' PLDYword
        ' 
        AutoScaleDimensions = New SizeF(12.0F, 24.0F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = Button4
        ClientSize = New Size(1368, 1072)
        Controls.Add(cPDFpath)
        Controls.Add(GroupBox4)
        Controls.Add(LinkLabel2)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Controls.Add(Label2)
        Controls.Add(Button4)
        Controls.Add(Button3)
        Controls.Add(清除)
        Controls.Add(全部清除)
        Controls.Add(下移)
        Controls.Add(上移)
        Controls.Add(DG)
        Controls.Add(GroupBox1)
        Cursor = Cursors.Hand
        Font = New Font("", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Margin = New Padding(4)
        MaximizeBox = False
        MinimizeBox = False
        Name = "PLDYword"
        StartPosition = FormStartPosition.CenterScreen
        Text = "批量复制文件或移动文件夹"
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        CType(DG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox4.ResumeLayout(False)
        GroupBox4.PerformLayout()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()

    End Sub
    Friend WithEvents Search_Subdir As System.Windows.Forms.CheckBox
    Friend WithEvents FileMask_Box As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents 清除 As System.Windows.Forms.Button
    Private WithEvents 上移 As System.Windows.Forms.Button
    Private WithEvents 下移 As System.Windows.Forms.Button
    Friend WithEvents 全部清除 As System.Windows.Forms.Button
    Friend WithEvents cPDFpath As System.Windows.Forms.CheckBox
    Public WithEvents cPrint As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents DG As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents SkipBlankCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ExportModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ExportModeAltRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

End Class
End Namespace
