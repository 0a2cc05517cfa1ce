Namespace EXCEL必备工具箱
Partial Class CsvConverterForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CSV_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.CSV_GRP2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.CSVcom1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CSV_chkHLSH = New System.Windows.Forms.CheckBox()
        Me.CSV_GRP1 = New System.Windows.Forms.GroupBox()
        Me.CSV_R2 = New System.Windows.Forms.RadioButton()
        Me.CSV_R1 = New System.Windows.Forms.RadioButton()
        Me.CSV_ZML = New System.Windows.Forms.CheckBox()
        Me.CSV_Button3 = New System.Windows.Forms.Button()
        Me.CSV_Button2 = New System.Windows.Forms.Button()
        Me.CSV_Button1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TXT_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TXT_GRP2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TXTcom1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXTr2 = New System.Windows.Forms.RadioButton()
        Me.TXT_GRP3 = New System.Windows.Forms.GroupBox()
        Me.TXTcomFGF = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TXToneSheet = New System.Windows.Forms.CheckBox()
        Me.TXTr1 = New System.Windows.Forms.RadioButton()
        Me.TXT_GRP1 = New System.Windows.Forms.GroupBox()
        Me.RadioFold = New System.Windows.Forms.RadioButton()
        Me.Radiofiles = New System.Windows.Forms.RadioButton()
        Me.Czml = New System.Windows.Forms.CheckBox()
        Me.TXT_Button3 = New System.Windows.Forms.Button()
        Me.TXT_Button2 = New System.Windows.Forms.Button()
        Me.TXT_Button1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.CSV_GRP2.SuspendLayout()
        Me.CSV_GRP1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TXT_GRP2.SuspendLayout()
        Me.TXT_GRP3.SuspendLayout()
        Me.TXT_GRP1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(78, 25)
        Me.TabControl1.Location = New System.Drawing.Point(8, 6)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(928, 574)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.CSV_ProgressBar1)
        Me.TabPage1.Controls.Add(Me.CSV_GRP2)
        Me.TabPage1.Controls.Add(Me.CSV_GRP1)
        Me.TabPage1.Controls.Add(Me.CSV_Button3)
        Me.TabPage1.Controls.Add(Me.CSV_Button2)
        Me.TabPage1.Controls.Add(Me.CSV_Button1)
        Me.TabPage1.Location = New System.Drawing.Point(8, 33)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage1.Size = New System.Drawing.Size(912, 533)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "多个CSV文件合并"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 342)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(598, 24)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 292)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(838, 24)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "数据从第 2行开始，筛选重复项结果数据从第1行开始，第1行为标题行"
        '
        'CSV_ProgressBar1
        '
        Me.CSV_ProgressBar1.Location = New System.Drawing.Point(8, 398)
        Me.CSV_ProgressBar1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_ProgressBar1.Name = "CSV_ProgressBar1"
        Me.CSV_ProgressBar1.Size = New System.Drawing.Size(892, 20)
        Me.CSV_ProgressBar1.TabIndex = 48
        Me.CSV_ProgressBar1.Visible = False
        '
        'CSV_GRP2
        '
        Me.CSV_GRP2.Controls.Add(Me.LinkLabel2)
        Me.CSV_GRP2.Controls.Add(Me.CSVcom1)
        Me.CSV_GRP2.Controls.Add(Me.Label5)
        Me.CSV_GRP2.Controls.Add(Me.CSV_chkHLSH)
        Me.CSV_GRP2.Location = New System.Drawing.Point(12, 118)
        Me.CSV_GRP2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_GRP2.Name = "CSV_GRP2"
        Me.CSV_GRP2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_GRP2.Size = New System.Drawing.Size(894, 150)
        Me.CSV_GRP2.TabIndex = 47
        Me.CSV_GRP2.TabStop = False
        Me.CSV_GRP2.Text = "第 2 步  执行合并"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(304, 104)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel2.TabIndex = 11
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "操作"
        '
        'CSVcom1
        '
        Me.CSVcom1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CSVcom1.FormattingEnabled = True
        Me.CSVcom1.Items.AddRange(New Object() {"", ""})
        Me.CSVcom1.Location = New System.Drawing.Point(150, 96)
        Me.CSVcom1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSVcom1.Name = "CSVcom1"
        Me.CSVcom1.Size = New System.Drawing.Size(134, 32)
        Me.CSVcom1.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 104)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 24)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "分隔符号："
        '
        'CSV_chkHLSH
        '
        Me.CSV_chkHLSH.AutoSize = True
        Me.CSV_chkHLSH.Checked = True
        Me.CSV_chkHLSH.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CSV_chkHLSH.Location = New System.Drawing.Point(28, 52)
        Me.CSV_chkHLSH.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_chkHLSH.Name = "CSV_chkHLSH"
        Me.CSV_chkHLSH.Size = New System.Drawing.Size(522, 28)
        Me.CSV_chkHLSH.TabIndex = 0
        Me.CSV_chkHLSH.Text = "在合并的数据列前自动添加列号"
        Me.CSV_chkHLSH.UseVisualStyleBackColor = True
        '
        'CSV_GRP1
        '
        Me.CSV_GRP1.Controls.Add(Me.CSV_R2)
        Me.CSV_GRP1.Controls.Add(Me.CSV_R1)
        Me.CSV_GRP1.Controls.Add(Me.CSV_ZML)
        Me.CSV_GRP1.Location = New System.Drawing.Point(12, 16)
        Me.CSV_GRP1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_GRP1.Name = "CSV_GRP1"
        Me.CSV_GRP1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_GRP1.Size = New System.Drawing.Size(894, 88)
        Me.CSV_GRP1.TabIndex = 46
        Me.CSV_GRP1.TabStop = False
        Me.CSV_GRP1.Text = "第 1 步 数字格式设置（可选）"
        '
        'CSV_R2
        '
        Me.CSV_R2.AutoSize = True
        Me.CSV_R2.Location = New System.Drawing.Point(426, 36)
        Me.CSV_R2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_R2.Name = "CSV_R2"
        Me.CSV_R2.Size = New System.Drawing.Size(161, 28)
        Me.CSV_R2.TabIndex = 3
        Me.CSV_R2.Text = "其中的最大值"
        Me.CSV_R2.UseVisualStyleBackColor = True
        '
        'CSV_R1
        '
        Me.CSV_R1.AutoSize = True
        Me.CSV_R1.Checked = True
        Me.CSV_R1.Location = New System.Drawing.Point(28, 36)
        Me.CSV_R1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_R1.Name = "CSV_R1"
        Me.CSV_R1.Size = New System.Drawing.Size(185, 28)
        Me.CSV_R1.TabIndex = 2
        Me.CSV_R1.TabStop = True
        Me.CSV_R1.Text = "将第1个sheet合并"
        Me.CSV_R1.UseVisualStyleBackColor = True
        '
        'CSV_ZML
        '
        Me.CSV_ZML.AutoSize = True
        Me.CSV_ZML.Enabled = False
        Me.CSV_ZML.Location = New System.Drawing.Point(636, 38)
        Me.CSV_ZML.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_ZML.Name = "CSV_ZML"
        Me.CSV_ZML.Size = New System.Drawing.Size(162, 28)
        Me.CSV_ZML.TabIndex = 1
        Me.CSV_ZML.Text = "自定义命名"
        Me.CSV_ZML.UseVisualStyleBackColor = True
        '
        'CSV_Button3
        '
        Me.CSV_Button3.Location = New System.Drawing.Point(708, 430)
        Me.CSV_Button3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_Button3.Name = "CSV_Button3"
        Me.CSV_Button3.Size = New System.Drawing.Size(186, 68)
        Me.CSV_Button3.TabIndex = 45
        Me.CSV_Button3.Text = "编辑自定义格式"
        Me.CSV_Button3.UseVisualStyleBackColor = True
        '
        'CSV_Button2
        '
        Me.CSV_Button2.Location = New System.Drawing.Point(472, 430)
        Me.CSV_Button2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_Button2.Name = "CSV_Button2"
        Me.CSV_Button2.Size = New System.Drawing.Size(186, 68)
        Me.CSV_Button2.TabIndex = 44
        Me.CSV_Button2.Text = "取消"
        Me.CSV_Button2.UseVisualStyleBackColor = True
        '
        'CSV_Button1
        '
        Me.CSV_Button1.Location = New System.Drawing.Point(252, 430)
        Me.CSV_Button1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CSV_Button1.Name = "CSV_Button1"
        Me.CSV_Button1.Size = New System.Drawing.Size(186, 68)
        Me.CSV_Button1.TabIndex = 43
        Me.CSV_Button1.Text = "开始合并"
        Me.CSV_Button1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.TXT_ProgressBar1)
        Me.TabPage2.Controls.Add(Me.TXT_GRP2)
        Me.TabPage2.Controls.Add(Me.TXT_GRP1)
        Me.TabPage2.Controls.Add(Me.TXT_Button3)
        Me.TabPage2.Controls.Add(Me.TXT_Button2)
        Me.TabPage2.Controls.Add(Me.TXT_Button1)
        Me.TabPage2.Location = New System.Drawing.Point(8, 33)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage2.Size = New System.Drawing.Size(912, 533)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "多个TXT文本合并"
        '
        'TXT_ProgressBar1
        '
        Me.TXT_ProgressBar1.Location = New System.Drawing.Point(8, 400)
        Me.TXT_ProgressBar1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_ProgressBar1.Name = "TXT_ProgressBar1"
        Me.TXT_ProgressBar1.Size = New System.Drawing.Size(892, 20)
        Me.TXT_ProgressBar1.TabIndex = 42
        Me.TXT_ProgressBar1.Visible = False
        '
        'TXT_GRP2
        '
        Me.TXT_GRP2.Controls.Add(Me.LinkLabel1)
        Me.TXT_GRP2.Controls.Add(Me.TXTcom1)
        Me.TXT_GRP2.Controls.Add(Me.Label4)
        Me.TXT_GRP2.Controls.Add(Me.TXTr2)
        Me.TXT_GRP2.Controls.Add(Me.TXT_GRP3)
        Me.TXT_GRP2.Controls.Add(Me.TXTr1)
        Me.TXT_GRP2.Location = New System.Drawing.Point(12, 118)
        Me.TXT_GRP2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_GRP2.Name = "TXT_GRP2"
        Me.TXT_GRP2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_GRP2.Size = New System.Drawing.Size(894, 276)
        Me.TXT_GRP2.TabIndex = 41
        Me.TXT_GRP2.TabStop = False
        Me.TXT_GRP2.Text = "第 2 步  执行合并"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(740, 68)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "操作"
        '
        'TXTcom1
        '
        Me.TXTcom1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TXTcom1.FormattingEnabled = True
        Me.TXTcom1.Items.AddRange(New Object() {"", ""})
        Me.TXTcom1.Location = New System.Drawing.Point(586, 60)
        Me.TXTcom1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXTcom1.Name = "TXTcom1"
        Me.TXTcom1.Size = New System.Drawing.Size(134, 32)
        Me.TXTcom1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(466, 68)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 24)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "分隔符号："
        '
        'TXTr2
        '
        Me.TXTr2.AutoSize = True
        Me.TXTr2.Location = New System.Drawing.Point(28, 86)
        Me.TXTr2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXTr2.Name = "TXTr2"
        Me.TXTr2.Size = New System.Drawing.Size(245, 28)
        Me.TXTr2.TabIndex = 1
        Me.TXTr2.Text = "用指定的分隔符号"
        Me.TXTr2.UseVisualStyleBackColor = True
        '
        'TXT_GRP3
        '
        Me.TXT_GRP3.Controls.Add(Me.TXTcomFGF)
        Me.TXT_GRP3.Controls.Add(Me.Label1)
        Me.TXT_GRP3.Controls.Add(Me.TXToneSheet)
        Me.TXT_GRP3.Location = New System.Drawing.Point(58, 114)
        Me.TXT_GRP3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_GRP3.Name = "TXT_GRP3"
        Me.TXT_GRP3.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_GRP3.Size = New System.Drawing.Size(816, 134)
        Me.TXT_GRP3.TabIndex = 2
        Me.TXT_GRP3.TabStop = False
        Me.TXT_GRP3.Text = "第 3 步 行标题（可选）"
        '
        'TXTcomFGF
        '
        Me.TXTcomFGF.FormattingEnabled = True
        Me.TXTcomFGF.Items.AddRange(New Object() {"", "", "", "", "", "", "", "", ""})
        Me.TXTcomFGF.Location = New System.Drawing.Point(336, 78)
        Me.TXTcomFGF.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXTcomFGF.Name = "TXTcomFGF"
        Me.TXTcomFGF.Size = New System.Drawing.Size(238, 32)
        Me.TXTcomFGF.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 86)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "百＋ 十＋ 个"
        '
        'TXToneSheet
        '
        Me.TXToneSheet.AutoSize = True
        Me.TXToneSheet.Location = New System.Drawing.Point(24, 34)
        Me.TXToneSheet.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXToneSheet.Name = "TXToneSheet"
        Me.TXToneSheet.Size = New System.Drawing.Size(426, 28)
        Me.TXToneSheet.TabIndex = 0
        Me.TXToneSheet.Text = "仅处理 Sheet1"
        Me.TXToneSheet.UseVisualStyleBackColor = True
        '
        'TXTr1
        '
        Me.TXTr1.AutoSize = True
        Me.TXTr1.Checked = True
        Me.TXTr1.Location = New System.Drawing.Point(28, 42)
        Me.TXTr1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXTr1.Name = "TXTr1"
        Me.TXTr1.Size = New System.Drawing.Size(317, 28)
        Me.TXTr1.TabIndex = 0
        Me.TXTr1.TabStop = True
        Me.TXTr1.Text = "用制表符"
        Me.TXTr1.UseVisualStyleBackColor = True
        '
        'TXT_GRP1
        '
        Me.TXT_GRP1.Controls.Add(Me.RadioFold)
        Me.TXT_GRP1.Controls.Add(Me.Radiofiles)
        Me.TXT_GRP1.Controls.Add(Me.Czml)
        Me.TXT_GRP1.Location = New System.Drawing.Point(12, 16)
        Me.TXT_GRP1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_GRP1.Name = "TXT_GRP1"
        Me.TXT_GRP1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_GRP1.Size = New System.Drawing.Size(894, 88)
        Me.TXT_GRP1.TabIndex = 40
        Me.TXT_GRP1.TabStop = False
        Me.TXT_GRP1.Text = "第 1 步 数字格式设置（可选）"
        '
        'RadioFold
        '
        Me.RadioFold.AutoSize = True
        Me.RadioFold.Location = New System.Drawing.Point(426, 36)
        Me.RadioFold.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioFold.Name = "RadioFold"
        Me.RadioFold.Size = New System.Drawing.Size(161, 28)
        Me.RadioFold.TabIndex = 3
        Me.RadioFold.Text = "其中的最大值"
        Me.RadioFold.UseVisualStyleBackColor = True
        '
        'Radiofiles
        '
        Me.Radiofiles.AutoSize = True
        Me.Radiofiles.Checked = True
        Me.Radiofiles.Location = New System.Drawing.Point(28, 36)
        Me.Radiofiles.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Radiofiles.Name = "Radiofiles"
        Me.Radiofiles.Size = New System.Drawing.Size(185, 28)
        Me.Radiofiles.TabIndex = 2
        Me.Radiofiles.TabStop = True
        Me.Radiofiles.Text = "将第1个sheet合并"
        Me.Radiofiles.UseVisualStyleBackColor = True
        '
        'Czml
        '
        Me.Czml.AutoSize = True
        Me.Czml.Enabled = False
        Me.Czml.Location = New System.Drawing.Point(636, 38)
        Me.Czml.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Czml.Name = "Czml"
        Me.Czml.Size = New System.Drawing.Size(162, 28)
        Me.Czml.TabIndex = 1
        Me.Czml.Text = "自定义命名"
        Me.Czml.UseVisualStyleBackColor = True
        '
        'TXT_Button3
        '
        Me.TXT_Button3.Location = New System.Drawing.Point(708, 430)
        Me.TXT_Button3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_Button3.Name = "TXT_Button3"
        Me.TXT_Button3.Size = New System.Drawing.Size(186, 68)
        Me.TXT_Button3.TabIndex = 2
        Me.TXT_Button3.Text = "编辑自定义格式"
        Me.TXT_Button3.UseVisualStyleBackColor = True
        '
        'TXT_Button2
        '
        Me.TXT_Button2.Location = New System.Drawing.Point(472, 430)
        Me.TXT_Button2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_Button2.Name = "TXT_Button2"
        Me.TXT_Button2.Size = New System.Drawing.Size(186, 68)
        Me.TXT_Button2.TabIndex = 1
        Me.TXT_Button2.Text = "取消"
        Me.TXT_Button2.UseVisualStyleBackColor = True
        '
        'TXT_Button1
        '
        Me.TXT_Button1.Location = New System.Drawing.Point(252, 430)
        Me.TXT_Button1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TXT_Button1.Name = "TXT_Button1"
        Me.TXT_Button1.Size = New System.Drawing.Size(186, 68)
        Me.TXT_Button1.TabIndex = 0
        Me.TXT_Button1.Text = "开始合并"
        Me.TXT_Button1.UseVisualStyleBackColor = True
        '
        'CsvConverterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 582)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.MaximizeBox = False
        Me.Name = "CsvConverterForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "文本文件"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.CSV_GRP2.ResumeLayout(False)
        Me.CSV_GRP2.PerformLayout()
        Me.CSV_GRP1.ResumeLayout(False)
        Me.CSV_GRP1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TXT_GRP2.ResumeLayout(False)
        Me.TXT_GRP2.PerformLayout()
        Me.TXT_GRP3.ResumeLayout(False)
        Me.TXT_GRP3.PerformLayout()
        Me.TXT_GRP1.ResumeLayout(False)
        Me.TXT_GRP1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CSV_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CSV_GRP2 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents CSVcom1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CSV_chkHLSH As System.Windows.Forms.CheckBox
    Friend WithEvents CSV_GRP1 As System.Windows.Forms.GroupBox
    Friend WithEvents CSV_R2 As System.Windows.Forms.RadioButton
    Friend WithEvents CSV_R1 As System.Windows.Forms.RadioButton
    Friend WithEvents CSV_ZML As System.Windows.Forms.CheckBox
    Friend WithEvents CSV_Button3 As System.Windows.Forms.Button
    Friend WithEvents CSV_Button2 As System.Windows.Forms.Button
    Friend WithEvents CSV_Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TXT_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TXT_GRP2 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TXTcom1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXTr2 As System.Windows.Forms.RadioButton
    Friend WithEvents TXT_GRP3 As System.Windows.Forms.GroupBox
    Friend WithEvents TXTcomFGF As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TXToneSheet As System.Windows.Forms.CheckBox
    Friend WithEvents TXTr1 As System.Windows.Forms.RadioButton
    Friend WithEvents TXT_GRP1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioFold As System.Windows.Forms.RadioButton
    Friend WithEvents Radiofiles As System.Windows.Forms.RadioButton
    Friend WithEvents Czml As System.Windows.Forms.CheckBox
    Friend WithEvents TXT_Button3 As System.Windows.Forms.Button
    Friend WithEvents TXT_Button2 As System.Windows.Forms.Button
    Friend WithEvents TXT_Button1 As System.Windows.Forms.Button

End Class
End Namespace
