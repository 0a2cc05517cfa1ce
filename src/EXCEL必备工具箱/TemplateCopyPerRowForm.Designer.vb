Namespace EXCEL必备工具箱
Partial Class TemplateCopyPerRowForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Option4 = New RadioButton()
        Label3 = New Label()
        Option2 = New RadioButton()
        Option1 = New RadioButton()
        ToolTip1 = New ToolTip(components)
        Option3 = New RadioButton()
        Frame1 = New GroupBox()
        NumericUpDown2 = New NumericUpDown()
        NumericUpDown1 = New NumericUpDown()
        VScroll2 = New VScrollBar()
        VScroll1 = New VScrollBar()
        Label2 = New Label()
        Label1 = New Label()
        Label4 = New Label()
        Command2 = New Button()
        Command1 = New Button()
        Frame3 = New GroupBox()
        Label5 = New Label()
        Frame2 = New GroupBox()
        Button1 = New Button()
        GroupBox1 = New GroupBox()
        LinkLabel1 = New LinkLabel()
        TextWB = New TextBox()
        RadioButton2 = New RadioButton()
        RadioButton1 = New RadioButton()
        Frame1.SuspendLayout()
        CType(NumericUpDown2, ComponentModel.ISupportInitialize).BeginInit()
        CType(NumericUpDown1, ComponentModel.ISupportInitialize).BeginInit()
        Frame3.SuspendLayout()
        Frame2.SuspendLayout()
        GroupBox1.SuspendLayout()
        SuspendLayout()
        ' 
        ' Option4
        ' 
        Option4.AutoSize = True
        Option4.BackColor = SystemColors.Control
        Option4.Cursor = Cursors.Default
        Option4.ForeColor = SystemColors.ControlText
        Option4.Location = New Point(540, 32)
        Option4.Margin = New Padding(4)
        Option4.Name = "Option4"
        Option4.RightToLeft = RightToLeft.No
        Option4.Size = New Size(377, 28)
        Option4.TabIndex = 15
        Option4.TabStop = True
        Option4.Text = "生成证件插入点需标记"
        Option4.UseVisualStyleBackColor = False
        ' 
        ' Label3
        ' 
        Label3.BackColor = SystemColors.Control
        Label3.Cursor = Cursors.Default
        Label3.Font = New Font(CStr(GetResourceString(5902)), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
        Label3.ForeColor = SystemColors.ControlText
        Label3.Location = New Point(8, 452)
        Label3.Margin = New Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.RightToLeft = RightToLeft.No
        Label3.Size = New Size(652, 34)
        Label3.TabIndex = 31
        Label3.Text = "网盘表有几个Sheet(数量、行业、大类)?"
        ' 
        ' Option2
        ' 
        Option2.AutoSize = True
        Option2.BackColor = SystemColors.Control
        Option2.Cursor = Cursors.Default
        Option2.ForeColor = SystemColors.ControlText
        Option2.Location = New Point(540, 32)
        Option2.Margin = New Padding(4)
        Option2.Name = "Option2"
        Option2.RightToLeft = RightToLeft.No
        Option2.Size = New Size(281, 28)
        Option2.TabIndex = 12
        Option2.TabStop = True
        Option2.Text = "文件确认时已转换成pdf也包含[pdf_wordconvert]"
        Option2.UseVisualStyleBackColor = False
        ' 
        ' Option1
        ' 
        Option1.AutoSize = True
        Option1.BackColor = SystemColors.Control
        Option1.Checked = True
        Option1.Cursor = Cursors.Default
        Option1.ForeColor = SystemColors.ControlText
        Option1.Location = New Point(22, 32)
        Option1.Margin = New Padding(4)
        Option1.Name = "Option1"
        Option1.RightToLeft = RightToLeft.No
        Option1.Size = New Size(281, 28)
        Option1.TabIndex = 11
        Option1.TabStop = True
        Option1.Text = "证照包生成类型选择"
        Option1.UseVisualStyleBackColor = False
        ' 
        ' Option3
        ' 
        Option3.AutoSize = True
        Option3.BackColor = SystemColors.Control
        Option3.Checked = True
        Option3.Cursor = Cursors.Default
        Option3.ForeColor = SystemColors.ControlText
        Option3.Location = New Point(20, 32)
        Option3.Margin = New Padding(4)
        Option3.Name = "Option3"
        Option3.RightToLeft = RightToLeft.No
        Option3.Size = New Size(281, 28)
        Option3.TabIndex = 16
        Option3.TabStop = True
        Option3.Text = "生成组文件名加密码"
        Option3.UseVisualStyleBackColor = False
        ' 
        ' Frame1
        ' 
        Frame1.BackColor = SystemColors.Control
        Frame1.Controls.Add(NumericUpDown2)
        Frame1.Controls.Add(NumericUpDown1)
        Frame1.Controls.Add(VScroll2)
        Frame1.Controls.Add(VScroll1)
        Frame1.Controls.Add(Label2)
        Frame1.Controls.Add(Label1)
        Frame1.ForeColor = SystemColors.ControlText
        Frame1.Location = New Point(4, 4)
        Frame1.Margin = New Padding(4)
        Frame1.Name = "Frame1"
        Frame1.Padding = New Padding(0)
        Frame1.RightToLeft = RightToLeft.No
        Frame1.Size = New Size(1084, 98)
        Frame1.TabIndex = 28
        Frame1.TabStop = False
        Frame1.Text = "PDF"
        ' 
        ' NumericUpDown2
        ' 
        NumericUpDown2.Location = New Point(475, 39)
        NumericUpDown2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown2.Name = "NumericUpDown2"
        NumericUpDown2.Size = New Size(120, 35)
        NumericUpDown2.TabIndex = 8
        NumericUpDown2.TextAlign = HorizontalAlignment.Center
        NumericUpDown2.Value = New Decimal(New Integer() {6, 0, 0, 0})
        ' 
        ' NumericUpDown1
        ' 
        NumericUpDown1.Location = New Point(169, 39)
        NumericUpDown1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown1.Name = "NumericUpDown1"
        NumericUpDown1.Size = New Size(120, 35)
        NumericUpDown1.TabIndex = 7
        NumericUpDown1.TextAlign = HorizontalAlignment.Center
        NumericUpDown1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        ' 
        ' VScroll2
        ' 
        VScroll2.Cursor = Cursors.Default
        VScroll2.LargeChange = 1
        VScroll2.Location = New Point(576, 36)
        VScroll2.Maximum = 32767
        VScroll2.Minimum = 2
        VScroll2.Name = "VScroll2"
        VScroll2.Size = New Size(19, 40)
        VScroll2.TabIndex = 6
        VScroll2.TabStop = True
        VScroll2.Value = 6
        ' 
        ' VScroll1
        ' 
        VScroll1.Cursor = Cursors.Default
        VScroll1.LargeChange = 1
        VScroll1.Location = New Point(270, 36)
        VScroll1.Maximum = 32767
        VScroll1.Minimum = 2
        VScroll1.Name = "VScroll1"
        VScroll1.Size = New Size(19, 40)
        VScroll1.TabIndex = 3
        VScroll1.TabStop = True
        VScroll1.Value = 2
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = SystemColors.Control
        Label2.Cursor = Cursors.Default
        Label2.ForeColor = SystemColors.ControlText
        Label2.Location = New Point(320, 44)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.RightToLeft = RightToLeft.No
        Label2.Size = New Size(154, 24)
        Label2.TabIndex = 4
        Label2.Text = "保存路径和姓名列叫什么[注意大小写，以实际建行为准]:"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = SystemColors.Control
        Label1.Cursor = Cursors.Default
        Label1.ForeColor = SystemColors.ControlText
        Label1.Location = New Point(16, 44)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.RightToLeft = RightToLeft.No
        Label1.Size = New Size(154, 24)
        Label1.TabIndex = 1
        Label1.Text = "需要生成多少份PDF:"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.BackColor = SystemColors.Control
        Label4.Cursor = Cursors.Default
        Label4.Font = New Font(CStr(GetResourceString(5902)), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
        Label4.ForeColor = SystemColors.ControlText
        Label4.Location = New Point(22, 484)
        Label4.Margin = New Padding(4, 0, 4, 0)
        Label4.Name = "Label4"
        Label4.RightToLeft = RightToLeft.No
        Label4.Size = New Size(1030, 24)
        Label4.TabIndex = 32
        Label4.Text = "证照账号（只输入账号不含密码多个用英文逗号隔开）："
        ' 
        ' Command2
        ' 
        Command2.BackColor = SystemColors.Control
        Command2.Cursor = Cursors.Default
        Command2.DialogResult = DialogResult.Cancel
        Command2.ForeColor = SystemColors.ControlText
        Command2.Location = New Point(926, 640)
        Command2.Margin = New Padding(4)
        Command2.Name = "Command2"
        Command2.RightToLeft = RightToLeft.No
        Command2.Size = New Size(140, 56)
        Command2.TabIndex = 35
        Command2.Text = "开始工具"
        Command2.UseVisualStyleBackColor = False
        ' 
        ' Command1
        ' 
        Command1.BackColor = SystemColors.Control
        Command1.Cursor = Cursors.Default
        Command1.ForeColor = SystemColors.ControlText
        Command1.Location = New Point(154, 640)
        Command1.Margin = New Padding(4)
        Command1.Name = "Command1"
        Command1.RightToLeft = RightToLeft.No
        Command1.Size = New Size(184, 56)
        Command1.TabIndex = 34
        Command1.Text = "替换转换法"
        Command1.UseVisualStyleBackColor = False
        ' 
        ' Frame3
        ' 
        Frame3.BackColor = SystemColors.Control
        Frame3.Controls.Add(Option4)
        Frame3.Controls.Add(Option3)
        Frame3.ForeColor = SystemColors.ControlText
        Frame3.Location = New Point(4, 347)
        Frame3.Margin = New Padding(4)
        Frame3.Name = "Frame3"
        Frame3.Padding = New Padding(0)
        Frame3.RightToLeft = RightToLeft.No
        Frame3.Size = New Size(1084, 78)
        Frame3.TabIndex = 30
        Frame3.TabStop = False
        Frame3.Text = "2或3份"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.BackColor = SystemColors.Control
        Label5.Cursor = Cursors.Default
        Label5.Font = New Font(CStr(GetResourceString(5902)), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
        Label5.ForeColor = SystemColors.ControlText
        Label5.Location = New Point(21, 536)
        Label5.Margin = New Padding(4, 0, 4, 0)
        Label5.Name = "Label5"
        Label5.RightToLeft = RightToLeft.No
        Label5.Size = New Size(946, 72)
        Label5.TabIndex = 33
        Label5.Text = "如何获取的路径（必须沿用主账户的路径）以及知像链接,例如http://ssl.micode.cn/cms/Detail.aspx?doc_id="
        ' 
        ' Frame2
        ' 
        Frame2.BackColor = SystemColors.Control
        Frame2.Controls.Add(Option2)
        Frame2.Controls.Add(Option1)
        Frame2.ForeColor = SystemColors.ControlText
        Frame2.Location = New Point(4, 265)
        Frame2.Margin = New Padding(4)
        Frame2.Name = "Frame2"
        Frame2.Padding = New Padding(0)
        Frame2.RightToLeft = RightToLeft.No
        Frame2.Size = New Size(1084, 78)
        Frame2.TabIndex = 29
        Frame2.TabStop = False
        Frame2.Text = "网盘表"
        ' 
        ' Button1
        ' 
        Button1.BackColor = SystemColors.Control
        Button1.Cursor = Cursors.Default
        Button1.DialogResult = DialogResult.Cancel
        Button1.Font = New Font("Microsoft YaHei", 8.25F)
        Button1.ForeColor = SystemColors.ControlText
        Button1.Location = New Point(430, 640)
        Button1.Margin = New Padding(4)
        Button1.Name = "Button1"
        Button1.RightToLeft = RightToLeft.No
        Button1.Size = New Size(140, 56)
        Button1.TabIndex = 36
        Button1.Text = "下一步"
        Button1.UseVisualStyleBackColor = False
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(LinkLabel1)
        GroupBox1.Controls.Add(TextWB)
        GroupBox1.Controls.Add(RadioButton2)
        GroupBox1.Controls.Add(RadioButton1)
        GroupBox1.Location = New Point(4, 110)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(1084, 127)
        GroupBox1.TabIndex = 37
        GroupBox1.TabStop = False
        GroupBox1.Text = CStr(GetResourceString(145136))
        ' 
        ' LinkLabel1
        ' 
        LinkLabel1.AutoSize = True
        LinkLabel1.Location = New Point(1020, 79)
        LinkLabel1.Name = "LinkLabel1"
        LinkLabel1.Size = New Size(58, 24)
        LinkLabel1.TabIndex = 3
        LinkLabel1.TabStop = True
        LinkLabel1.Text = "下载>>"
        ' 
        ' TextWB
        ' 
        TextWB.Location = New Point(214, 76)
        TextWB.Name = "TextWB"
        TextWB.Size = New Size(800, 35)
        TextWB.TabIndex = 2
        ' 
        ' RadioButton2
        ' 
        RadioButton2.AutoSize = True
        RadioButton2.Location = New Point(22, 79)
        RadioButton2.Name = "RadioButton2"
        RadioButton2.Size = New Size(197, 28)
        RadioButton2.TabIndex = 1
        RadioButton2.Text = "证照账户"
        RadioButton2.UseVisualStyleBackColor = True
        ' 
        ' RadioButton1
        ' 
        RadioButton1.AutoSize = True
        RadioButton1.Checked = True
        RadioButton1.Location = New Point(22, 35)
        RadioButton1.Name = "RadioButton1"
        RadioButton1.Size = New Size(377, 28)
        RadioButton1.TabIndex = 0
        RadioButton1.TabStop = True
        RadioButton1.Text = "主账户"
        RadioButton1.UseVisualStyleBackColor = True
        ' 
        ' ZDPLTB
        ' 
        AutoScaleDimensions = New SizeF(12.0F, 24.0F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = Command2
        ClientSize = New Size(1093, 712)
        Controls.Add(GroupBox1)
        Controls.Add(Button1)
        Controls.Add(Label3)
        Controls.Add(Frame1)
        Controls.Add(Label4)
        Controls.Add(Command2)
        Controls.Add(Command1)
        Controls.Add(Frame3)
        Controls.Add(Label5)
        Controls.Add(Frame2)
        Cursor = Cursors.Default
        Margin = New Padding(6)
        MaximizeBox = False
        MinimizeBox = False
        Name = "ZDPLTB"
        StartPosition = FormStartPosition.CenterScreen
        Text = "证书批量转换"
        Frame1.ResumeLayout(False)
        Frame1.PerformLayout()
        CType(NumericUpDown2, ComponentModel.ISupportInitialize).EndInit()
        CType(NumericUpDown1, ComponentModel.ISupportInitialize).EndInit()
        Frame3.ResumeLayout(False)
        Frame3.PerformLayout()
        Frame2.ResumeLayout(False)
        Frame2.PerformLayout()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
End Namespace
