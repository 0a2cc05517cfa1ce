Namespace EXCEL必备工具箱
Partial Class DocumentSlimmerForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ZC_BKJ = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ZC_SCstytle = New System.Windows.Forms.CheckBox()
        Me.ZH_DelAllPic = New System.Windows.Forms.CheckBox()
        Me.ZC_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ZC_ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ZC_tGZB = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PL_ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.PL_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PL_GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PL_SCstytle = New System.Windows.Forms.CheckBox()
        Me.PL_DelAllPic = New System.Windows.Forms.CheckBox()
        Me.PL_GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioFold = New System.Windows.Forms.RadioButton()
        Me.Radiofiles = New System.Windows.Forms.RadioButton()
        Me.Czml = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.PL_GroupBox2.SuspendLayout()
        Me.PL_GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ZC_BKJ
        '
        Me.ZC_BKJ.AutoSize = True
        Me.ZC_BKJ.Location = New System.Drawing.Point(382, 58)
        Me.ZC_BKJ.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ZC_BKJ.Name = "ZC_BKJ"
        Me.ZC_BKJ.Size = New System.Drawing.Size(282, 28)
        Me.ZC_BKJ.TabIndex = 0
        Me.ZC_BKJ.Text = "启动时保留背景"
        Me.ZC_BKJ.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(47, 421)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(212, 56)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "重置文档"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(334, 418)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(168, 56)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(590, 418)
        Me.Button3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(164, 56)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "自定义格式"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(82, 376)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(610, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "自动下载文件格式UI配置文件"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ZC_SCstytle)
        Me.GroupBox1.Controls.Add(Me.ZH_DelAllPic)
        Me.GroupBox1.Controls.Add(Me.ZC_BKJ)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 20)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(738, 160)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ""
        '
        'ZC_SCstytle
        '
        Me.ZC_SCstytle.AutoSize = True
        Me.ZC_SCstytle.Location = New System.Drawing.Point(36, 102)
        Me.ZC_SCstytle.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ZC_SCstytle.Name = "ZC_SCstytle"
        Me.ZC_SCstytle.Size = New System.Drawing.Size(210, 28)
        Me.ZC_SCstytle.TabIndex = 2
        Me.ZC_SCstytle.Text = "编辑发生后复制粘贴块"
        Me.ZC_SCstytle.UseVisualStyleBackColor = True
        '
        'ZH_DelAllPic
        '
        Me.ZH_DelAllPic.AutoSize = True
        Me.ZH_DelAllPic.Location = New System.Drawing.Point(36, 58)
        Me.ZH_DelAllPic.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ZH_DelAllPic.Name = "ZH_DelAllPic"
        Me.ZH_DelAllPic.Size = New System.Drawing.Size(234, 28)
        Me.ZH_DelAllPic.TabIndex = 1
        Me.ZH_DelAllPic.Text = "保留所有首字图片"
        Me.ZH_DelAllPic.UseVisualStyleBackColor = True
        '
        'ZC_ProgressBar1
        '
        Me.ZC_ProgressBar1.Location = New System.Drawing.Point(18, 192)
        Me.ZC_ProgressBar1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ZC_ProgressBar1.Name = "ZC_ProgressBar1"
        Me.ZC_ProgressBar1.Size = New System.Drawing.Size(734, 20)
        Me.ZC_ProgressBar1.TabIndex = 6
        Me.ZC_ProgressBar1.Visible = False
        '
        'ZC_ProgressBar2
        '
        Me.ZC_ProgressBar2.Location = New System.Drawing.Point(20, 216)
        Me.ZC_ProgressBar2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ZC_ProgressBar2.Name = "ZC_ProgressBar2"
        Me.ZC_ProgressBar2.Size = New System.Drawing.Size(732, 14)
        Me.ZC_ProgressBar2.TabIndex = 7
        Me.ZC_ProgressBar2.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 250)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "重启软件"
        '
        'ZC_tGZB
        '
        Me.ZC_tGZB.Location = New System.Drawing.Point(152, 250)
        Me.ZC_tGZB.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ZC_tGZB.Name = "ZC_tGZB"
        Me.ZC_tGZB.Size = New System.Drawing.Size(598, 24)
        Me.ZC_tGZB.TabIndex = 9
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 25)
        Me.TabControl1.Location = New System.Drawing.Point(8, 6)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(788, 356)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.ZC_tGZB)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.ZC_ProgressBar2)
        Me.TabPage1.Controls.Add(Me.ZC_ProgressBar1)
        Me.TabPage1.Location = New System.Drawing.Point(8, 33)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage1.Size = New System.Drawing.Size(772, 315)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "系统设置"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(8, 33)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage2.Size = New System.Drawing.Size(772, 315)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "更新&访问"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(38, 228)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(385, 24)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "加载进度-启动时最大化窗体,可拖拽移动窗体"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 40)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(706, 144)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "☆升级需要重启,注意保存!☆"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.PL_ProgressBar2)
        Me.TabPage3.Controls.Add(Me.PL_ProgressBar1)
        Me.TabPage3.Controls.Add(Me.PL_GroupBox2)
        Me.TabPage3.Controls.Add(Me.PL_GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(8, 33)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(772, 315)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "党务工具"
        '
        'PL_ProgressBar2
        '
        Me.PL_ProgressBar2.Location = New System.Drawing.Point(18, 260)
        Me.PL_ProgressBar2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.PL_ProgressBar2.Name = "PL_ProgressBar2"
        Me.PL_ProgressBar2.Size = New System.Drawing.Size(738, 20)
        Me.PL_ProgressBar2.TabIndex = 28
        Me.PL_ProgressBar2.Visible = False
        '
        'PL_ProgressBar1
        '
        Me.PL_ProgressBar1.Location = New System.Drawing.Point(18, 236)
        Me.PL_ProgressBar1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.PL_ProgressBar1.Name = "PL_ProgressBar1"
        Me.PL_ProgressBar1.Size = New System.Drawing.Size(738, 20)
        Me.PL_ProgressBar1.TabIndex = 27
        Me.PL_ProgressBar1.Visible = False
        '
        'PL_GroupBox2
        '
        Me.PL_GroupBox2.Controls.Add(Me.PL_SCstytle)
        Me.PL_GroupBox2.Controls.Add(Me.PL_DelAllPic)
        Me.PL_GroupBox2.Location = New System.Drawing.Point(18, 124)
        Me.PL_GroupBox2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.PL_GroupBox2.Name = "PL_GroupBox2"
        Me.PL_GroupBox2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.PL_GroupBox2.Size = New System.Drawing.Size(738, 102)
        Me.PL_GroupBox2.TabIndex = 26
        Me.PL_GroupBox2.TabStop = False
        Me.PL_GroupBox2.Text = ""
        '
        'PL_SCstytle
        '
        Me.PL_SCstytle.AutoSize = True
        Me.PL_SCstytle.Location = New System.Drawing.Point(442, 50)
        Me.PL_SCstytle.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.PL_SCstytle.Name = "PL_SCstytle"
        Me.PL_SCstytle.Size = New System.Drawing.Size(210, 28)
        Me.PL_SCstytle.TabIndex = 2
        Me.PL_SCstytle.Text = "编辑发生后复制粘贴块"
        Me.PL_SCstytle.UseVisualStyleBackColor = True
        '
        'PL_DelAllPic
        '
        Me.PL_DelAllPic.AutoSize = True
        Me.PL_DelAllPic.Location = New System.Drawing.Point(36, 50)
        Me.PL_DelAllPic.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.PL_DelAllPic.Name = "PL_DelAllPic"
        Me.PL_DelAllPic.Size = New System.Drawing.Size(234, 28)
        Me.PL_DelAllPic.TabIndex = 1
        Me.PL_DelAllPic.Text = "保留所有首字图片"
        Me.PL_DelAllPic.UseVisualStyleBackColor = True
        '
        'PL_GroupBox1
        '
        Me.PL_GroupBox1.Controls.Add(Me.RadioFold)
        Me.PL_GroupBox1.Controls.Add(Me.Radiofiles)
        Me.PL_GroupBox1.Controls.Add(Me.Czml)
        Me.PL_GroupBox1.Location = New System.Drawing.Point(20, 16)
        Me.PL_GroupBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.PL_GroupBox1.Name = "PL_GroupBox1"
        Me.PL_GroupBox1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.PL_GroupBox1.Size = New System.Drawing.Size(736, 86)
        Me.PL_GroupBox1.TabIndex = 25
        Me.PL_GroupBox1.TabStop = False
        Me.PL_GroupBox1.Text = "操作目录"
        '
        'RadioFold
        '
        Me.RadioFold.AutoSize = True
        Me.RadioFold.Location = New System.Drawing.Point(274, 38)
        Me.RadioFold.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioFold.Name = "RadioFold"
        Me.RadioFold.Size = New System.Drawing.Size(161, 28)
        Me.RadioFold.TabIndex = 3
        Me.RadioFold.Text = "使用文件夹选择"
        Me.RadioFold.UseVisualStyleBackColor = True
        '
        'Radiofiles
        '
        Me.Radiofiles.AutoSize = True
        Me.Radiofiles.Checked = True
        Me.Radiofiles.Location = New System.Drawing.Point(38, 36)
        Me.Radiofiles.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Radiofiles.Name = "Radiofiles"
        Me.Radiofiles.Size = New System.Drawing.Size(185, 28)
        Me.Radiofiles.TabIndex = 2
        Me.Radiofiles.TabStop = True
        Me.Radiofiles.Text = "自动同步文件格式"
        Me.Radiofiles.UseVisualStyleBackColor = True
        '
        'Czml
        '
        Me.Czml.AutoSize = True
        Me.Czml.Enabled = False
        Me.Czml.Location = New System.Drawing.Point(500, 38)
        Me.Czml.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Czml.Name = "Czml"
        Me.Czml.Size = New System.Drawing.Size(162, 28)
        Me.Czml.TabIndex = 1
        Me.Czml.Text = "关闭所有加载动画"
        Me.Czml.UseVisualStyleBackColor = True
        '
        'DocumentSlimmerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(796, 492)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Icon = Global.My.Resources.Resources._1
        Me.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DocumentSlimmerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WDJF"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.PL_GroupBox2.ResumeLayout(False)
        Me.PL_GroupBox2.PerformLayout()
        Me.PL_GroupBox1.ResumeLayout(False)
        Me.PL_GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
