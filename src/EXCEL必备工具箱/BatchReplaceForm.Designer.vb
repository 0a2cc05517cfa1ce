Namespace EXCEL必备工具箱
    Partial Class BatchReplaceForm
        Inherits System.Windows.Forms.Form

        '注意:  以下过程是 Windows 窗体设计器所必需的
        '可以使用 Windows 窗体设计器修改它。  
        '不要使用代码编辑器修改它。
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BatchReplaceForm))
            Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Button1 = New System.Windows.Forms.Button()
            Button2 = New System.Windows.Forms.Button()
            对照表 = New System.Windows.Forms.TabPage()
            DZB_HLDXX = New System.Windows.Forms.CheckBox()
            PictureBox1 = New System.Windows.Forms.PictureBox()
            Label4 = New System.Windows.Forms.Label()
            ProgressBar1 = New System.Windows.Forms.ProgressBar()
            DZBdyg = New System.Windows.Forms.CheckBox()
            DZBxsz = New System.Windows.Forms.CheckBox()
            Button3 = New System.Windows.Forms.Button()
            DataGridView1 = New System.Windows.Forms.DataGridView()
            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(components)
            保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            增加行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            删除当前行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            清除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            普通 = New System.Windows.Forms.TabPage()
            PT_HLDXX = New System.Windows.Forms.CheckBox()
            ZZ_TestTool = New System.Windows.Forms.LinkLabel()
            multiLineCheckBox = New System.Windows.Forms.CheckBox()
            cDYG = New System.Windows.Forms.CheckBox()
            ZenZi = New System.Windows.Forms.CheckBox()
            CZ = New System.Windows.Forms.TextBox()
            TH = New System.Windows.Forms.TextBox()
            Label1 = New System.Windows.Forms.Label()
            GroupBox1 = New System.Windows.Forms.GroupBox()
            XSZ = New System.Windows.Forms.CheckBox()
            RadioButton2 = New System.Windows.Forms.RadioButton()
            RadioButton1 = New System.Windows.Forms.RadioButton()
            Label2 = New System.Windows.Forms.Label()
            TabControl1 = New System.Windows.Forms.TabControl()
            FW = New System.Windows.Forms.ComboBox()
            Label3 = New System.Windows.Forms.Label()
            Button4 = New System.Windows.Forms.Button()
            ToolTip1 = New System.Windows.Forms.ToolTip(components)
            对照表.SuspendLayout()
            CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            ContextMenuStrip1.SuspendLayout()
            普通.SuspendLayout()
            GroupBox1.SuspendLayout()
            TabControl1.SuspendLayout()
            SuspendLayout()
            ' 
            ' Button1
            ' 
            Button1.Cursor = System.Windows.Forms.Cursors.Hand
            Button1.Location = New System.Drawing.Point(428, 524)
            Button1.Margin = New System.Windows.Forms.Padding(6)
            Button1.Name = ResourceStrings.StringTable.GetString(1710)
            Button1.Size = New System.Drawing.Size(176, 58)
            Button1.TabIndex = 8
            Button1.Text = ResourceStrings.StringTable.GetString(257890)
            ToolTip1.SetToolTip(Button1, ResourceStrings.StringTable.GetString(257906))
            Button1.UseVisualStyleBackColor = True
            ' 
            ' Button2
            ' 
            Button2.Cursor = System.Windows.Forms.Cursors.Hand
            Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Button2.Location = New System.Drawing.Point(794, 524)
            Button2.Margin = New System.Windows.Forms.Padding(6)
            Button2.Name = ResourceStrings.StringTable.GetString(1744)
            Button2.Size = New System.Drawing.Size(138, 58)
            Button2.TabIndex = 9
            Button2.Text = CStr(GetResourceString(6566))
            ToolTip1.SetToolTip(Button2, CStr(GetResourceString(147260)))
            Button2.UseVisualStyleBackColor = True
            ' 
            ' 对照表
            ' 
            对照表.BackColor = System.Drawing.SystemColors.ButtonFace
            对照表.Controls.Add(DZB_HLDXX)
            对照表.Controls.Add(PictureBox1)
            对照表.Controls.Add(Label4)
            对照表.Controls.Add(ProgressBar1)
            对照表.Controls.Add(DZBdyg)
            对照表.Controls.Add(DZBxsz)
            对照表.Controls.Add(Button3)
            对照表.Controls.Add(DataGridView1)
            对照表.Location = New System.Drawing.Point(8, 39)
            对照表.Margin = New System.Windows.Forms.Padding(6)
            对照表.Name = ResourceStrings.StringTable.GetString(257918)
            对照表.Padding = New System.Windows.Forms.Padding(6)
            对照表.Size = New System.Drawing.Size(930, 469)
            对照表.TabIndex = 1
            对照表.Text = CStr(GetResourceString(257928))
            对照表.ToolTipText = CStr(GetResourceString(257942))
            ' 
            ' DZB_HLDXX
            ' 
            DZB_HLDXX.AutoSize = True
            DZB_HLDXX.Checked = True
            DZB_HLDXX.CheckState = System.Windows.Forms.CheckState.Checked
            DZB_HLDXX.Cursor = System.Windows.Forms.Cursors.Hand
            DZB_HLDXX.Location = New System.Drawing.Point(261, 407)
            DZB_HLDXX.Margin = New System.Windows.Forms.Padding(6)
            DZB_HLDXX.Name = ResourceStrings.StringTable.GetString(257962)
            DZB_HLDXX.Size = New System.Drawing.Size(210, 28)
            DZB_HLDXX.TabIndex = 69
            DZB_HLDXX.Text = ResourceStrings.StringTable.GetString(257984)
            ToolTip1.SetToolTip(DZB_HLDXX, ResourceStrings.StringTable.GetString(258002))
            DZB_HLDXX.UseVisualStyleBackColor = True
            ' 
            ' PictureBox1
            ' 
            PictureBox1.Image = CType(resources.GetObject(ResourceStrings.StringTable.GetString(6472)), System.Drawing.Image)
            PictureBox1.Location = New System.Drawing.Point(872, 10)
            PictureBox1.Margin = New System.Windows.Forms.Padding(6)
            PictureBox1.Name = CStr(GetResourceString(6510))
            PictureBox1.Size = New System.Drawing.Size(40, 44)
            PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            PictureBox1.TabIndex = 19
            PictureBox1.TabStop = False
            ToolTip1.SetToolTip(PictureBox1, ResourceStrings.StringTable.GetString(258076))
            ' 
            ' Label4
            ' 
            Label4.AutoSize = True
            Label4.Location = New System.Drawing.Point(12, 16)
            Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Label4.Name = CStr(GetResourceString(2106))
            Label4.Size = New System.Drawing.Size(370, 24)
            Label4.TabIndex = 18
            Label4.Text = CStr(GetResourceString(258140))
            ' 
            ' ProgressBar1
            ' 
            ProgressBar1.Location = New System.Drawing.Point(0, 444)
            ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
            ProgressBar1.Name = CStr(GetResourceString(10042))
            ProgressBar1.Size = New System.Drawing.Size(924, 16)
            ProgressBar1.TabIndex = 17
            ProgressBar1.Visible = False
            ' 
            ' DZBdyg
            ' 
            DZBdyg.AutoSize = True
            DZBdyg.Location = New System.Drawing.Point(26, 406)
            DZBdyg.Margin = New System.Windows.Forms.Padding(6)
            DZBdyg.Name = CStr(GetResourceString(258174))
            DZBdyg.Size = New System.Drawing.Size(162, 28)
            DZBdyg.TabIndex = 16
            DZBdyg.Text = CStr(GetResourceString(258190))
            DZBdyg.UseVisualStyleBackColor = True
            ' 
            ' DZBxsz
            ' 
            DZBxsz.AutoSize = True
            DZBxsz.Location = New System.Drawing.Point(26, 368)
            DZBxsz.Margin = New System.Windows.Forms.Padding(6)
            DZBxsz.Name = CStr(GetResourceString(258204))
            DZBxsz.Size = New System.Drawing.Size(786, 28)
            DZBxsz.TabIndex = 15
            DZBxsz.Text = ResourceStrings.StringTable.GetString(258220)
            DZBxsz.UseVisualStyleBackColor = True
            ' 
            ' Button3
            ' 
            Button3.Cursor = System.Windows.Forms.Cursors.Hand
            Button3.Location = New System.Drawing.Point(630, 6)
            Button3.Margin = New System.Windows.Forms.Padding(6)
            Button3.Name = ResourceStrings.StringTable.GetString(1778)
            Button3.Size = New System.Drawing.Size(200, 50)
            Button3.TabIndex = 11
            Button3.Text = CStr(GetResourceString(258288))
            ToolTip1.SetToolTip(Button3, CStr(GetResourceString(258310)))
            Button3.UseVisualStyleBackColor = True
            ' 
            ' DataGridView1
            ' 
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
            dataGridViewCellStyle1.Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(134))
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True
            DataGridView1.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1
            DataGridView1.ColumnHeadersHeight = 46
            DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Column1, Column2})
            DataGridView1.ContextMenuStrip = ContextMenuStrip1
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
            dataGridViewCellStyle2.Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(134))
            dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.False
            DataGridView1.DefaultCellStyle = dataGridViewCellStyle2
            DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
            DataGridView1.Location = New System.Drawing.Point(6, 62)
            DataGridView1.Margin = New System.Windows.Forms.Padding(6)
            DataGridView1.MultiSelect = False
            DataGridView1.Name = ResourceStrings.StringTable.GetString(258380)
            DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
            dataGridViewCellStyle3.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(134))
            dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.True
            DataGridView1.RowHeadersDefaultCellStyle = dataGridViewCellStyle3
            DataGridView1.RowHeadersWidth = 82
            DataGridView1.RowTemplate.Height = 23
            DataGridView1.Size = New System.Drawing.Size(918, 292)
            DataGridView1.TabIndex = 3
            ToolTip1.SetToolTip(DataGridView1, ResourceStrings.StringTable.GetString(258410))
            ' 
            ' Column1
            ' 
            Column1.HeaderText = CStr(GetResourceString(258482))
            Column1.MinimumWidth = 10
            Column1.Name = ResourceStrings.StringTable.GetString(41250)
            Column1.Width = 200
            ' 
            ' Column2
            ' 
            Column2.HeaderText = ResourceStrings.StringTable.GetString(258496)
            Column2.MinimumWidth = 10
            Column2.Name = CStr(GetResourceString(41278))
            Column2.Resizable = System.Windows.Forms.DataGridViewTriState.True
            Column2.Width = 220
            ' 
            ' ContextMenuStrip1
            ' 
            ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
            ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {保存ToolStripMenuItem, 导入ToolStripMenuItem, 导出ToolStripMenuItem, ToolStripSeparator1, 增加行ToolStripMenuItem, 删除当前行ToolStripMenuItem, 清除ToolStripMenuItem})
            ContextMenuStrip1.Name = CStr(GetResourceString(147068))
            ContextMenuStrip1.Size = New System.Drawing.Size(209, 238)
            ' 
            ' 保存ToolStripMenuItem
            ' 
            保存ToolStripMenuItem.Name = ResourceStrings.StringTable.GetString(258506)
            保存ToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
            保存ToolStripMenuItem.Text = CStr(GetResourceString(258548))
            ' 
            ' 导入ToolStripMenuItem
            ' 
            导入ToolStripMenuItem.Name = ResourceStrings.StringTable.GetString(258556)
            导入ToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
            导入ToolStripMenuItem.Text = ResourceStrings.StringTable.GetString(258598)
            ' 
            ' 导出ToolStripMenuItem
            ' 
            导出ToolStripMenuItem.Name = ResourceStrings.StringTable.GetString(258606)
            导出ToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
            导出ToolStripMenuItem.Text = ResourceStrings.StringTable.GetString(258648)
            ' 
            ' ToolStripSeparator1
            ' 
            ToolStripSeparator1.Name = ResourceStrings.StringTable.GetString(189512)
            ToolStripSeparator1.Size = New System.Drawing.Size(205, 6)
            ' 
            ' 增加行ToolStripMenuItem
            ' 
            增加行ToolStripMenuItem.Name = CStr(GetResourceString(258656))
            增加行ToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
            增加行ToolStripMenuItem.Text = ResourceStrings.StringTable.GetString(258700)
            ' 
            ' 删除当前行ToolStripMenuItem
            ' 
            删除当前行ToolStripMenuItem.Name = CStr(GetResourceString(258710))
            删除当前行ToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
            删除当前行ToolStripMenuItem.Text = ResourceStrings.StringTable.GetString(258758)
            ' 
            ' 清除ToolStripMenuItem
            ' 
            清除ToolStripMenuItem.Name = CStr(GetResourceString(258772))
            清除ToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
            清除ToolStripMenuItem.Text = CStr(GetResourceString(258814))
            ' 
            ' 普通
            ' 
            普通.BackColor = System.Drawing.SystemColors.ButtonFace
            普通.Controls.Add(PT_HLDXX)
            普通.Controls.Add(ZZ_TestTool)
            普通.Controls.Add(multiLineCheckBox)
            普通.Controls.Add(cDYG)
            普通.Controls.Add(ZenZi)
            普通.Controls.Add(CZ)
            普通.Controls.Add(TH)
            普通.Controls.Add(Label1)
            普通.Controls.Add(GroupBox1)
            普通.Controls.Add(Label2)
            普通.ForeColor = System.Drawing.SystemColors.ControlText
            普通.Location = New System.Drawing.Point(8, 39)
            普通.Margin = New System.Windows.Forms.Padding(6)
            普通.Name = ResourceStrings.StringTable.GetString(258828)
            普通.Padding = New System.Windows.Forms.Padding(6)
            普通.Size = New System.Drawing.Size(930, 469)
            普通.TabIndex = 0
            普通.Text = ResourceStrings.StringTable.GetString(258836)
            ToolTip1.SetToolTip(普通, CStr(GetResourceString(258848)))
            ' 
            ' PT_HLDXX
            ' 
            PT_HLDXX.AutoSize = True
            PT_HLDXX.Checked = True
            PT_HLDXX.CheckState = System.Windows.Forms.CheckState.Checked
            PT_HLDXX.Cursor = System.Windows.Forms.Cursors.Hand
            PT_HLDXX.Location = New System.Drawing.Point(36, 136)
            PT_HLDXX.Margin = New System.Windows.Forms.Padding(6)
            PT_HLDXX.Name = CStr(GetResourceString(258866))
            PT_HLDXX.Size = New System.Drawing.Size(210, 28)
            PT_HLDXX.TabIndex = 68
            PT_HLDXX.Text = CStr(GetResourceString(257984))
            ToolTip1.SetToolTip(PT_HLDXX, ResourceStrings.StringTable.GetString(258002))
            PT_HLDXX.UseVisualStyleBackColor = True
            ' 
            ' ZZ_TestTool
            ' 
            ZZ_TestTool.AutoSize = True
            ZZ_TestTool.Location = New System.Drawing.Point(299, 140)
            ZZ_TestTool.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            ZZ_TestTool.Name = CStr(GetResourceString(199870))
            ZZ_TestTool.Size = New System.Drawing.Size(346, 24)
            ZZ_TestTool.TabIndex = 67
            ZZ_TestTool.TabStop = True
            ZZ_TestTool.Text = CStr(GetResourceString(199896))
            ' 
            ' multiLineCheckBox
            ' 
            multiLineCheckBox.AutoSize = True
            multiLineCheckBox.Enabled = False
            multiLineCheckBox.Location = New System.Drawing.Point(732, 88)
            multiLineCheckBox.Margin = New System.Windows.Forms.Padding(6)
            multiLineCheckBox.Name = ResourceStrings.StringTable.GetString(147906)
            multiLineCheckBox.Size = New System.Drawing.Size(186, 28)
            multiLineCheckBox.TabIndex = 16
            multiLineCheckBox.Text = ResourceStrings.StringTable.GetString(258886)
            ToolTip1.SetToolTip(multiLineCheckBox, ResourceStrings.StringTable.GetString(258902))
            multiLineCheckBox.UseVisualStyleBackColor = True
            ' 
            ' cDYG
            ' 
            cDYG.AutoSize = True
            cDYG.Cursor = System.Windows.Forms.Cursors.Hand
            cDYG.Location = New System.Drawing.Point(36, 90)
            cDYG.Margin = New System.Windows.Forms.Padding(6)
            cDYG.Name = ResourceStrings.StringTable.GetString(259172)
            cDYG.Size = New System.Drawing.Size(162, 28)
            cDYG.TabIndex = 15
            cDYG.Text = ResourceStrings.StringTable.GetString(258190)
            ToolTip1.SetToolTip(cDYG, CStr(GetResourceString(258002)))
            cDYG.UseVisualStyleBackColor = True
            ' 
            ' ZenZi
            ' 
            ZenZi.AutoSize = True
            ZenZi.Cursor = System.Windows.Forms.Cursors.Hand
            ZenZi.Location = New System.Drawing.Point(246, 88)
            ZenZi.Margin = New System.Windows.Forms.Padding(6)
            ZenZi.Name = ResourceStrings.StringTable.GetString(259184)
            ZenZi.Size = New System.Drawing.Size(474, 28)
            ZenZi.TabIndex = 14
            ZenZi.Text = ResourceStrings.StringTable.GetString(259198)
            ToolTip1.SetToolTip(ZenZi, ResourceStrings.StringTable.GetString(259240))
            ZenZi.UseVisualStyleBackColor = True
            ' 
            ' CZ
            ' 
            CZ.Location = New System.Drawing.Point(142, 34)
            CZ.Margin = New System.Windows.Forms.Padding(6)
            CZ.Name = CStr(GetResourceString(259290))
            CZ.Size = New System.Drawing.Size(772, 35)
            CZ.TabIndex = 8
            ' 
            ' TH
            ' 
            TH.Location = New System.Drawing.Point(142, 186)
            TH.Margin = New System.Windows.Forms.Padding(6)
            TH.Name = ResourceStrings.StringTable.GetString(259298)
            TH.Size = New System.Drawing.Size(772, 35)
            TH.TabIndex = 10
            ' 
            ' Label1
            ' 
            Label1.AutoSize = True
            Label1.Location = New System.Drawing.Point(20, 42)
            Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Label1.Name = ResourceStrings.StringTable.GetString(4030)
            Label1.Size = New System.Drawing.Size(130, 24)
            Label1.TabIndex = 7
            Label1.Text = ResourceStrings.StringTable.GetString(259306)
            ' 
            ' GroupBox1
            ' 
            GroupBox1.Controls.Add(XSZ)
            GroupBox1.Controls.Add(RadioButton2)
            GroupBox1.Controls.Add(RadioButton1)
            GroupBox1.Location = New System.Drawing.Point(16, 244)
            GroupBox1.Margin = New System.Windows.Forms.Padding(6)
            GroupBox1.Name = CStr(GetResourceString(1812))
            GroupBox1.Padding = New System.Windows.Forms.Padding(6)
            GroupBox1.Size = New System.Drawing.Size(908, 194)
            GroupBox1.TabIndex = 13
            GroupBox1.TabStop = False
            GroupBox1.Text = ResourceStrings.StringTable.GetString(259320)
            ' 
            ' XSZ
            ' 
            XSZ.AutoSize = True
            XSZ.Cursor = System.Windows.Forms.Cursors.Hand
            XSZ.Location = New System.Drawing.Point(60, 92)
            XSZ.Margin = New System.Windows.Forms.Padding(6)
            XSZ.Name = ResourceStrings.StringTable.GetString(259334)
            XSZ.Size = New System.Drawing.Size(786, 28)
            XSZ.TabIndex = 2
            XSZ.Text = CStr(GetResourceString(258220))
            XSZ.UseVisualStyleBackColor = True
            ' 
            ' RadioButton2
            ' 
            RadioButton2.AutoSize = True
            RadioButton2.Cursor = System.Windows.Forms.Cursors.Hand
            RadioButton2.Location = New System.Drawing.Point(16, 142)
            RadioButton2.Margin = New System.Windows.Forms.Padding(6)
            RadioButton2.Name = CStr(GetResourceString(1852))
            RadioButton2.Size = New System.Drawing.Size(137, 28)
            RadioButton2.TabIndex = 1
            RadioButton2.Text = CStr(GetResourceString(259344))
            RadioButton2.UseVisualStyleBackColor = True
            ' 
            ' RadioButton1
            ' 
            RadioButton1.AutoSize = True
            RadioButton1.Checked = True
            RadioButton1.Cursor = System.Windows.Forms.Cursors.Hand
            RadioButton1.Location = New System.Drawing.Point(12, 48)
            RadioButton1.Margin = New System.Windows.Forms.Padding(6)
            RadioButton1.Name = CStr(GetResourceString(1898))
            RadioButton1.Size = New System.Drawing.Size(617, 28)
            RadioButton1.TabIndex = 0
            RadioButton1.TabStop = True
            RadioButton1.Text = CStr(GetResourceString(259356))
            RadioButton1.UseVisualStyleBackColor = True
            ' 
            ' Label2
            ' 
            Label2.AutoSize = True
            Label2.Location = New System.Drawing.Point(24, 192)
            Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Label2.Name = ResourceStrings.StringTable.GetString(2176)
            Label2.Size = New System.Drawing.Size(106, 24)
            Label2.TabIndex = 9
            Label2.Text = ResourceStrings.StringTable.GetString(173006)
            ' 
            ' TabControl1
            ' 
            TabControl1.Controls.Add(普通)
            TabControl1.Controls.Add(对照表)
            TabControl1.Location = New System.Drawing.Point(6, 4)
            TabControl1.Margin = New System.Windows.Forms.Padding(6)
            TabControl1.Name = ResourceStrings.StringTable.GetString(11088)
            TabControl1.SelectedIndex = 0
            TabControl1.Size = New System.Drawing.Size(946, 516)
            TabControl1.TabIndex = 7
            ToolTip1.SetToolTip(TabControl1, ResourceStrings.StringTable.GetString(259414))
            ' 
            ' FW
            ' 
            FW.Cursor = System.Windows.Forms.Cursors.Hand
            FW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            FW.FormattingEnabled = True
            FW.Items.AddRange(New Object() {ResourceStrings.StringTable.GetString(120780), ResourceStrings.StringTable.GetString(16058), GetResourceString(259466)})
            FW.Location = New System.Drawing.Point(170, 532)
            FW.Margin = New System.Windows.Forms.Padding(6)
            FW.Name = ResourceStrings.StringTable.GetString(199778)
            FW.Size = New System.Drawing.Size(192, 32)
            FW.TabIndex = 14
            ToolTip1.SetToolTip(FW, ResourceStrings.StringTable.GetString(259480))
            ' 
            ' Label3
            ' 
            Label3.AutoSize = True
            Label3.Location = New System.Drawing.Point(36, 538)
            Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Label3.Name = ResourceStrings.StringTable.GetString(2142)
            Label3.Size = New System.Drawing.Size(130, 24)
            Label3.TabIndex = 13
            Label3.Text = ResourceStrings.StringTable.GetString(259546)
            ' 
            ' Button4
            ' 
            Button4.Cursor = System.Windows.Forms.Cursors.Hand
            Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Button4.Location = New System.Drawing.Point(644, 524)
            Button4.Margin = New System.Windows.Forms.Padding(6)
            Button4.Name = CStr(GetResourceString(15302))
            Button4.Size = New System.Drawing.Size(138, 58)
            Button4.TabIndex = 15
            Button4.Text = ResourceStrings.StringTable.GetString(5988)
            ToolTip1.SetToolTip(Button4, ResourceStrings.StringTable.GetString(132482))
            Button4.UseVisualStyleBackColor = True
            ' 
            ' ToolTip1
            ' 
            ToolTip1.IsBalloon = True
            ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
            ToolTip1.ToolTipTitle = CStr(GetResourceString(380))
            ' 
            ' BatchReplaceForm
            ' 
            AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            CancelButton = Button2
            ClientSize = New System.Drawing.Size(958, 592)
            Controls.Add(Button4)
            Controls.Add(FW)
            Controls.Add(Label3)
            Controls.Add(Button2)
            Controls.Add(Button1)
            Controls.Add(TabControl1)
            Cursor = System.Windows.Forms.Cursors.Hand
            Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(134))
            Margin = New System.Windows.Forms.Padding(4)
            MaximizeBox = False
            MinimizeBox = False
            Name = CStr(GetResourceString(259560))
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Text = ResourceStrings.StringTable.GetString(259572)
            对照表.ResumeLayout(False)
            对照表.PerformLayout()
            CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            ContextMenuStrip1.ResumeLayout(False)
            普通.ResumeLayout(False)
            普通.PerformLayout()
            GroupBox1.ResumeLayout(False)
            GroupBox1.PerformLayout()
            TabControl1.ResumeLayout(False)
            ResumeLayout(False)
            PerformLayout()
        End Sub

    End Class
End Namespace
