Namespace EXCEL必备工具箱
Partial Class DependentDropdownForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CG_MB = New System.Windows.Forms.TextBox()
        Me.CG_bMB = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CG_SJY = New System.Windows.Forms.TextBox()
        Me.CG_bSJY = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.SS_MB = New System.Windows.Forms.TextBox()
        Me.SS_bMB = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SS_SJY = New System.Windows.Forms.TextBox()
        Me.SS_bSJY = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.EJxx = New System.Windows.Forms.CheckBox()
        Me.EJ_MB = New System.Windows.Forms.TextBox()
        Me.EJ_bSJY = New System.Windows.Forms.Button()
        Me.EJ_SJY = New System.Windows.Forms.TextBox()
        Me.EJxxsm = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.EJ_bMB = New System.Windows.Forms.Button()
        Me.EJmbLabel = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.ItemSize = New System.Drawing.Size(108, 35)
        Me.TabControl1.Location = New System.Drawing.Point(13, 13)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(853, 330)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.CG_MB)
        Me.TabPage1.Controls.Add(Me.CG_bMB)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.CG_SJY)
        Me.TabPage1.Controls.Add(Me.CG_bSJY)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(8, 43)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(837, 279)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "本地EXCEL设置"
        '
        'CG_MB
        '
        Me.CG_MB.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CG_MB.Location = New System.Drawing.Point(500, 145)
        Me.CG_MB.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_MB.Name = "CG_MB"
        Me.CG_MB.ReadOnly = True
        Me.CG_MB.Size = New System.Drawing.Size(254, 35)
        Me.CG_MB.TabIndex = 8
        Me.CG_MB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CG_bMB
        '
        Me.CG_bMB.Location = New System.Drawing.Point(762, 141)
        Me.CG_bMB.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_bMB.Name = "CG_bMB"
        Me.CG_bMB.Size = New System.Drawing.Size(40, 44)
        Me.CG_bMB.TabIndex = 9
        Me.CG_bMB.Text = "..."
        Me.CG_bMB.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(478, 24)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "修复功能：强制更新初始配置文件并进行文件修复。"
        '
        'CG_SJY
        '
        Me.CG_SJY.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CG_SJY.Location = New System.Drawing.Point(345, 33)
        Me.CG_SJY.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_SJY.Name = "CG_SJY"
        Me.CG_SJY.ReadOnly = True
        Me.CG_SJY.Size = New System.Drawing.Size(411, 35)
        Me.CG_SJY.TabIndex = 5
        Me.CG_SJY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CG_bSJY
        '
        Me.CG_bSJY.Location = New System.Drawing.Point(759, 33)
        Me.CG_bSJY.Margin = New System.Windows.Forms.Padding(4)
        Me.CG_bSJY.Name = "CG_bSJY"
        Me.CG_bSJY.Size = New System.Drawing.Size(40, 44)
        Me.CG_bSJY.TabIndex = 6
        Me.CG_bSJY.Text = "..."
        Me.CG_bSJY.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(310, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "如果你的Excel软件不是安装在默认目录，请手工设置！"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.LinkLabel2)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.SS_MB)
        Me.TabPage2.Controls.Add(Me.SS_bMB)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.SS_SJY)
        Me.TabPage2.Controls.Add(Me.SS_bSJY)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Location = New System.Drawing.Point(8, 43)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(837, 279)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "本地EXCEL目录"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(544, 203)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(106, 24)
        Me.LinkLabel2.TabIndex = 18
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "ZIP文件更新"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(28, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(510, 24)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "WPS版本："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label13.Location = New System.Drawing.Point(28, 94)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(735, 24)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "其他修复："
        '
        'SS_MB
        '
        Me.SS_MB.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SS_MB.Location = New System.Drawing.Point(500, 145)
        Me.SS_MB.Margin = New System.Windows.Forms.Padding(4)
        Me.SS_MB.Name = "SS_MB"
        Me.SS_MB.ReadOnly = True
        Me.SS_MB.Size = New System.Drawing.Size(254, 35)
        Me.SS_MB.TabIndex = 14
        Me.SS_MB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SS_bMB
        '
        Me.SS_bMB.Location = New System.Drawing.Point(765, 146)
        Me.SS_bMB.Margin = New System.Windows.Forms.Padding(4)
        Me.SS_bMB.Name = "SS_bMB"
        Me.SS_bMB.Size = New System.Drawing.Size(40, 44)
        Me.SS_bMB.TabIndex = 15
        Me.SS_bMB.Text = "..."
        Me.SS_bMB.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(478, 24)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "修复功能：强制更新初始配置文件并进行文件修复。"
        '
        'SS_SJY
        '
        Me.SS_SJY.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SS_SJY.Location = New System.Drawing.Point(500, 33)
        Me.SS_SJY.Margin = New System.Windows.Forms.Padding(4)
        Me.SS_SJY.Name = "SS_SJY"
        Me.SS_SJY.ReadOnly = True
        Me.SS_SJY.Size = New System.Drawing.Size(256, 35)
        Me.SS_SJY.TabIndex = 11
        Me.SS_SJY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SS_bSJY
        '
        Me.SS_bSJY.Location = New System.Drawing.Point(762, 38)
        Me.SS_bSJY.Margin = New System.Windows.Forms.Padding(4)
        Me.SS_bSJY.Name = "SS_bSJY"
        Me.SS_bSJY.Size = New System.Drawing.Size(40, 44)
        Me.SS_bSJY.TabIndex = 12
        Me.SS_bSJY.Text = "..."
        Me.SS_bSJY.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(28, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(454, 24)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "XY2007版："
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.EJxx)
        Me.TabPage3.Controls.Add(Me.EJ_MB)
        Me.TabPage3.Controls.Add(Me.EJ_bSJY)
        Me.TabPage3.Controls.Add(Me.EJ_SJY)
        Me.TabPage3.Controls.Add(Me.EJxxsm)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.EJ_bMB)
        Me.TabPage3.Controls.Add(Me.EJmbLabel)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Location = New System.Drawing.Point(8, 43)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(837, 279)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "诊断信息"
        '
        'EJxx
        '
        Me.EJxx.AutoSize = True
        Me.EJxx.Checked = True
        Me.EJxx.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EJxx.Location = New System.Drawing.Point(35, 205)
        Me.EJxx.Name = "EJxx"
        Me.EJxx.Size = New System.Drawing.Size(234, 28)
        Me.EJxx.TabIndex = 18
        Me.EJxx.Text = "官网更新"
        Me.EJxx.UseVisualStyleBackColor = True
        '
        'EJ_MB
        '
        Me.EJ_MB.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.EJ_MB.Location = New System.Drawing.Point(500, 145)
        Me.EJ_MB.Margin = New System.Windows.Forms.Padding(4)
        Me.EJ_MB.Name = "EJ_MB"
        Me.EJ_MB.ReadOnly = True
        Me.EJ_MB.Size = New System.Drawing.Size(254, 35)
        Me.EJ_MB.TabIndex = 14
        Me.EJ_MB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EJ_bSJY
        '
        Me.EJ_bSJY.Location = New System.Drawing.Point(759, 39)
        Me.EJ_bSJY.Margin = New System.Windows.Forms.Padding(4)
        Me.EJ_bSJY.Name = "EJ_bSJY"
        Me.EJ_bSJY.Size = New System.Drawing.Size(40, 44)
        Me.EJ_bSJY.TabIndex = 12
        Me.EJ_bSJY.Text = "..."
        Me.EJ_bSJY.UseVisualStyleBackColor = True
        '
        'EJ_SJY
        '
        Me.EJ_SJY.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.EJ_SJY.Location = New System.Drawing.Point(458, 33)
        Me.EJ_SJY.Margin = New System.Windows.Forms.Padding(4)
        Me.EJ_SJY.Name = "EJ_SJY"
        Me.EJ_SJY.ReadOnly = True
        Me.EJ_SJY.Size = New System.Drawing.Size(298, 35)
        Me.EJ_SJY.TabIndex = 11
        Me.EJ_SJY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EJxxsm
        '
        Me.EJxxsm.AutoSize = True
        Me.EJxxsm.Location = New System.Drawing.Point(285, 205)
        Me.EJxxsm.Name = "EJxxsm"
        Me.EJxxsm.Size = New System.Drawing.Size(538, 24)
        Me.EJxxsm.TabIndex = 17
        Me.EJxxsm.Text = "弹窗显示最新版本说明"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(42, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(658, 24)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "文档版本："
        '
        'EJ_bMB
        '
        Me.EJ_bMB.Location = New System.Drawing.Point(762, 147)
        Me.EJ_bMB.Margin = New System.Windows.Forms.Padding(4)
        Me.EJ_bMB.Name = "EJ_bMB"
        Me.EJ_bMB.Size = New System.Drawing.Size(40, 44)
        Me.EJ_bMB.TabIndex = 15
        Me.EJ_bMB.Text = "..."
        Me.EJ_bMB.UseVisualStyleBackColor = True
        '
        'EJmbLabel
        '
        Me.EJmbLabel.AutoSize = True
        Me.EJmbLabel.Location = New System.Drawing.Point(28, 150)
        Me.EJmbLabel.Name = "EJmbLabel"
        Me.EJmbLabel.Size = New System.Drawing.Size(478, 24)
        Me.EJmbLabel.TabIndex = 13
        Me.EJmbLabel.Text = "修复功能：强制更新初始配置文件并进行文件修复。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(28, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(430, 24)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "如果想把本地xltoolbox.zip放入Excel自定义加载项目录比如多台设备或小范围使用，"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(748, 24)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "本地目录版本："
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(725, 114)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel1.TabIndex = 12
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "强制更新"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(682, 24)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "EXCEL及版本位置(默认）："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(778, 24)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "IPV4网络取值："
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(31, 512)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(167, 58)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "恢复默认设置"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(245, 512)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(167, 58)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "确认+退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(479, 512)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(167, 58)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "保存"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Location = New System.Drawing.Point(699, 512)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(167, 58)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "取消"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 335)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(845, 156)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'DependentDropdownForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(875, 589)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DependentDropdownForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "路径设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CG_MB As System.Windows.Forms.TextBox
    Friend WithEvents CG_bMB As System.Windows.Forms.Button
    Friend WithEvents CG_SJY As System.Windows.Forms.TextBox
    Friend WithEvents CG_bSJY As System.Windows.Forms.Button
    Friend WithEvents SS_MB As System.Windows.Forms.TextBox
    Friend WithEvents SS_bMB As System.Windows.Forms.Button
    Friend WithEvents SS_SJY As System.Windows.Forms.TextBox
    Friend WithEvents SS_bSJY As System.Windows.Forms.Button
    Friend WithEvents EJ_MB As System.Windows.Forms.TextBox
    Friend WithEvents EJ_bMB As System.Windows.Forms.Button
    Friend WithEvents EJ_SJY As System.Windows.Forms.TextBox
    Friend WithEvents EJ_bSJY As System.Windows.Forms.Button
    Friend WithEvents EJxx As System.Windows.Forms.CheckBox
    Friend WithEvents EJxxsm As System.Windows.Forms.Label
    Friend WithEvents EJmbLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
End Namespace
