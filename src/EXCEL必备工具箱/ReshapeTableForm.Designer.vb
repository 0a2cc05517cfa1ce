Namespace EXCEL必备工具箱
Partial Class ReshapeTableForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.JD_Button1 = New System.Windows.Forms.Button()
        Me.JD_Button2 = New System.Windows.Forms.Button()
        Me.JD_Button3 = New System.Windows.Forms.Button()
        Me.JD_Button4 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.JD_chkBT = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.JD_rZX = New System.Windows.Forms.RadioButton()
        Me.JD_rHX = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.EW_HLCF = New System.Windows.Forms.CheckBox()
        Me.EW_XJ = New System.Windows.Forms.CheckBox()
        Me.EW_HLDXX = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SecondOptionRadio = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FirstOptionRadio = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.EW_Button1 = New System.Windows.Forms.Button()
        Me.EW_Button2 = New System.Windows.Forms.Button()
        Me.EW_Button4 = New System.Windows.Forms.Button()
        Me.EW_Button3 = New System.Windows.Forms.Button()
        Me.EW_QYtext = New System.Windows.Forms.TextBox()
        Me.EW_bDZ = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'JD_Button1
        '
        Me.JD_Button1.Location = New System.Drawing.Point(14, 182)
        Me.JD_Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.JD_Button1.Name = "JD_Button1"
        Me.JD_Button1.Size = New System.Drawing.Size(84, 36)
        Me.JD_Button1.TabIndex = 0
        Me.JD_Button1.Text = "帮助(&H)"
        Me.JD_Button1.UseVisualStyleBackColor = True
        '
        'JD_Button2
        '
        Me.JD_Button2.Location = New System.Drawing.Point(108, 182)
        Me.JD_Button2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.JD_Button2.Name = "JD_Button2"
        Me.JD_Button2.Size = New System.Drawing.Size(84, 36)
        Me.JD_Button2.TabIndex = 1
        Me.JD_Button2.Text = "全部选择(&A)"
        Me.JD_Button2.UseVisualStyleBackColor = True
        '
        'JD_Button3
        '
        Me.JD_Button3.Location = New System.Drawing.Point(203, 182)
        Me.JD_Button3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.JD_Button3.Name = "JD_Button3"
        Me.JD_Button3.Size = New System.Drawing.Size(84, 36)
        Me.JD_Button3.TabIndex = 2
        Me.JD_Button3.Text = "关闭(&C)"
        Me.JD_Button3.UseVisualStyleBackColor = True
        '
        'JD_Button4
        '
        Me.JD_Button4.Location = New System.Drawing.Point(298, 182)
        Me.JD_Button4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.JD_Button4.Name = "JD_Button4"
        Me.JD_Button4.Size = New System.Drawing.Size(84, 36)
        Me.JD_Button4.TabIndex = 3
        Me.JD_Button4.Text = "准备删除(&J)"
        Me.JD_Button4.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.JD_chkBT)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(395, 70)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "选择范围"
        '
        'JD_chkBT
        '
        Me.JD_chkBT.AutoSize = True
        Me.JD_chkBT.Location = New System.Drawing.Point(39, 32)
        Me.JD_chkBT.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.JD_chkBT.Name = "JD_chkBT"
        Me.JD_chkBT.Size = New System.Drawing.Size(156, 16)
        Me.JD_chkBT.TabIndex = 18
        Me.JD_chkBT.Text = "选择范围该工作簿内所有"
        Me.JD_chkBT.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.JD_rZX)
        Me.GroupBox1.Controls.Add(Me.JD_rHX)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 97)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(395, 74)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "查找、选择、编辑"
        '
        'JD_rZX
        '
        Me.JD_rZX.AutoSize = True
        Me.JD_rZX.Location = New System.Drawing.Point(174, 36)
        Me.JD_rZX.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.JD_rZX.Name = "JD_rZX"
        Me.JD_rZX.Size = New System.Drawing.Size(71, 16)
        Me.JD_rZX.TabIndex = 6
        Me.JD_rZX.Text = "整行"
        Me.JD_rZX.UseVisualStyleBackColor = True
        '
        'JD_rHX
        '
        Me.JD_rHX.AutoSize = True
        Me.JD_rHX.Checked = True
        Me.JD_rHX.Location = New System.Drawing.Point(39, 36)
        Me.JD_rHX.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.JD_rHX.Name = "JD_rHX"
        Me.JD_rHX.Size = New System.Drawing.Size(71, 16)
        Me.JD_rHX.TabIndex = 0
        Me.JD_rHX.TabStop = True
        Me.JD_rHX.Text = "不区分"
        Me.JD_rHX.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(84, 35)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(418, 267)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.EW_Button1)
        Me.TabPage1.Controls.Add(Me.EW_Button2)
        Me.TabPage1.Controls.Add(Me.EW_Button4)
        Me.TabPage1.Controls.Add(Me.EW_Button3)
        Me.TabPage1.Controls.Add(Me.EW_QYtext)
        Me.TabPage1.Controls.Add(Me.EW_bDZ)
        Me.TabPage1.Location = New System.Drawing.Point(4, 39)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage1.Size = New System.Drawing.Size(410, 224)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "查找定位"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.EW_HLCF)
        Me.GroupBox4.Controls.Add(Me.EW_XJ)
        Me.GroupBox4.Controls.Add(Me.EW_HLDXX)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 136)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(400, 40)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        '
        'EW_HLCF
        '
        Me.EW_HLCF.AutoSize = True
        Me.EW_HLCF.Checked = True
        Me.EW_HLCF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EW_HLCF.Enabled = False
        Me.EW_HLCF.Location = New System.Drawing.Point(228, 17)
        Me.EW_HLCF.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_HLCF.Name = "EW_HLCF"
        Me.EW_HLCF.Size = New System.Drawing.Size(168, 16)
        Me.EW_HLCF.TabIndex = 19
        Me.EW_HLCF.Text = "查找范围保留整行或整列"
        Me.EW_HLCF.UseVisualStyleBackColor = True
        '
        'EW_XJ
        '
        Me.EW_XJ.AutoSize = True
        Me.EW_XJ.Checked = True
        Me.EW_XJ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EW_XJ.Location = New System.Drawing.Point(102, 17)
        Me.EW_XJ.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_XJ.Name = "EW_XJ"
        Me.EW_XJ.Size = New System.Drawing.Size(120, 16)
        Me.EW_XJ.TabIndex = 17
        Me.EW_XJ.Text = "同时做相同操作下级单位"
        Me.EW_XJ.UseVisualStyleBackColor = True
        '
        'EW_HLDXX
        '
        Me.EW_HLDXX.AutoSize = True
        Me.EW_HLDXX.Checked = True
        Me.EW_HLDXX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EW_HLDXX.Location = New System.Drawing.Point(12, 17)
        Me.EW_HLDXX.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_HLDXX.Name = "EW_HLDXX"
        Me.EW_HLDXX.Size = New System.Drawing.Size(84, 16)
        Me.EW_HLDXX.TabIndex = 11
        Me.EW_HLDXX.Text = "区分大小写"
        Me.EW_HLDXX.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "在[视窗数据处理生成器]末尾添加"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.SecondOptionRadio)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.FirstOptionRadio)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 22)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(400, 110)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(230, 34)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Label7"
        '
        'SecondOptionRadio
        '
        Me.SecondOptionRadio.AutoSize = True
        Me.SecondOptionRadio.Location = New System.Drawing.Point(314, 34)
        Me.SecondOptionRadio.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.SecondOptionRadio.Name = "EW_R2"
        Me.SecondOptionRadio.Size = New System.Drawing.Size(47, 16)
        Me.SecondOptionRadio.TabIndex = 18
        Me.SecondOptionRadio.Text = "列"
        Me.SecondOptionRadio.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 84)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(257, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "*C_COUNT_IF功能"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "---------若干个条件查找---------"
        '
        'FirstOptionRadio
        '
        Me.FirstOptionRadio.AutoSize = True
        Me.FirstOptionRadio.Checked = True
        Me.FirstOptionRadio.Location = New System.Drawing.Point(182, 33)
        Me.FirstOptionRadio.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.FirstOptionRadio.Name = "EW_R1"
        Me.FirstOptionRadio.Size = New System.Drawing.Size(47, 16)
        Me.FirstOptionRadio.TabIndex = 1
        Me.FirstOptionRadio.TabStop = True
        Me.FirstOptionRadio.Text = "行"
        Me.FirstOptionRadio.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "大于<#.00" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "大于等于>=#.00"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 60)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(275, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "添加自定义：1.""重复""的 2.查找并选择的上下级单位"
        '
        'EW_Button1
        '
        Me.EW_Button1.Location = New System.Drawing.Point(14, 182)
        Me.EW_Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_Button1.Name = "EW_Button1"
        Me.EW_Button1.Size = New System.Drawing.Size(84, 36)
        Me.EW_Button1.TabIndex = 12
        Me.EW_Button1.Text = "帮助(&H)"
        Me.EW_Button1.UseVisualStyleBackColor = True
        '
        'EW_Button2
        '
        Me.EW_Button2.Location = New System.Drawing.Point(108, 182)
        Me.EW_Button2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_Button2.Name = "EW_Button2"
        Me.EW_Button2.Size = New System.Drawing.Size(84, 36)
        Me.EW_Button2.TabIndex = 13
        Me.EW_Button2.Text = "全部选择(&A)"
        Me.EW_Button2.UseVisualStyleBackColor = True
        '
        'EW_Button4
        '
        Me.EW_Button4.Location = New System.Drawing.Point(298, 182)
        Me.EW_Button4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_Button4.Name = "EW_Button4"
        Me.EW_Button4.Size = New System.Drawing.Size(84, 36)
        Me.EW_Button4.TabIndex = 15
        Me.EW_Button4.Text = "准备删除(&J)"
        Me.EW_Button4.UseVisualStyleBackColor = True
        '
        'EW_Button3
        '
        Me.EW_Button3.Location = New System.Drawing.Point(203, 182)
        Me.EW_Button3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_Button3.Name = "EW_Button3"
        Me.EW_Button3.Size = New System.Drawing.Size(84, 36)
        Me.EW_Button3.TabIndex = 14
        Me.EW_Button3.Text = "关闭(&C)"
        Me.EW_Button3.UseVisualStyleBackColor = True
        '
        'EW_QYtext
        '
        Me.EW_QYtext.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.EW_QYtext.Location = New System.Drawing.Point(213, 6)
        Me.EW_QYtext.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_QYtext.Name = "EW_QYtext"
        Me.EW_QYtext.ReadOnly = True
        Me.EW_QYtext.Size = New System.Drawing.Size(162, 21)
        Me.EW_QYtext.TabIndex = 5
        Me.EW_QYtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EW_bDZ
        '
        Me.EW_bDZ.Location = New System.Drawing.Point(380, 6)
        Me.EW_bDZ.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EW_bDZ.Name = "EW_bDZ"
        Me.EW_bDZ.Size = New System.Drawing.Size(20, 22)
        Me.EW_bDZ.TabIndex = 6
        Me.EW_bDZ.Text = "…"
        Me.EW_bDZ.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.JD_Button1)
        Me.TabPage2.Controls.Add(Me.JD_Button2)
        Me.TabPage2.Controls.Add(Me.JD_Button4)
        Me.TabPage2.Controls.Add(Me.JD_Button3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 39)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage2.Size = New System.Drawing.Size(410, 224)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "丢行筛选"
        '
        'ReshapeTableForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 274)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YWZEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "excel必备工具箱视窗数据一键处理功能"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents FirstOptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EW_HLDXX As System.Windows.Forms.CheckBox
    Friend WithEvents SecondOptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EW_HLCF As System.Windows.Forms.CheckBox
    Friend WithEvents EW_Button1 As System.Windows.Forms.Button
    Friend WithEvents EW_QYtext As System.Windows.Forms.TextBox
    Friend WithEvents EW_XJ As System.Windows.Forms.CheckBox
    Friend WithEvents EW_Button4 As System.Windows.Forms.Button
    Friend WithEvents EW_Button2 As System.Windows.Forms.Button
    Friend WithEvents EW_Button3 As System.Windows.Forms.Button
    Friend WithEvents EW_bDZ As System.Windows.Forms.Button
    Friend WithEvents JD_Button2 As System.Windows.Forms.Button
    Friend WithEvents JD_Button4 As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents JD_rHX As System.Windows.Forms.RadioButton
    Friend WithEvents JD_chkBT As System.Windows.Forms.CheckBox
    Friend WithEvents JD_rZX As System.Windows.Forms.RadioButton
    Friend WithEvents JD_Button1 As System.Windows.Forms.Button
    Friend WithEvents JD_Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
End Namespace
