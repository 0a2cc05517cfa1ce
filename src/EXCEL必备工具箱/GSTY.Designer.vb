Namespace EXCEL必备工具箱
Partial Class GSTY
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cSJ = New System.Windows.Forms.CheckBox()
        Me.chkXS = New System.Windows.Forms.CheckBox()
        Me.cLWZF = New System.Windows.Forms.CheckBox()
        Me.WB = New System.Windows.Forms.RadioButton()
        Me.RQ = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboYS = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.YS3 = New System.Windows.Forms.RadioButton()
        Me.YS1 = New System.Windows.Forms.RadioButton()
        Me.chkYS = New System.Windows.Forms.CheckBox()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton9)
        Me.GroupBox1.Controls.Add(Me.RadioButton8)
        Me.GroupBox1.Controls.Add(Me.RadioButton7)
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 222)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(780, 250)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "日期格式设置"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(366, 188)
        Me.RadioButton8.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(113, 28)
        Me.RadioButton8.TabIndex = 7
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "不处理"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(26, 188)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(137, 28)
        Me.RadioButton7.TabIndex = 6
        Me.RadioButton7.Text = "简化时间"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(586, 140)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(125, 28)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "隐藏时间"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(24, 140)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(161, 28)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "**时**分**秒"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(366, 86)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(161, 28)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "小数转时间"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(22, 90)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(209, 28)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "时间与计算转换"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(366, 40)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(161, 28)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "日期智能转换"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(22, 42)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(161, 28)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "***年**月**日"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(26, 636)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(204, 64)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(560, 636)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 64)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cSJ)
        Me.GroupBox2.Controls.Add(Me.chkXS)
        Me.GroupBox2.Controls.Add(Me.cLWZF)
        Me.GroupBox2.Controls.Add(Me.WB)
        Me.GroupBox2.Controls.Add(Me.RQ)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 486)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox2.Size = New System.Drawing.Size(780, 138)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "数字格式设置"
        '
        'cSJ
        '
        Me.cSJ.AutoSize = True
        Me.cSJ.Enabled = False
        Me.cSJ.Location = New System.Drawing.Point(598, 86)
        Me.cSJ.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cSJ.Name = "cSJ"
        Me.cSJ.Size = New System.Drawing.Size(138, 28)
        Me.cSJ.TabIndex = 0
        Me.cSJ.Text = "日期转时间"
        Me.cSJ.UseVisualStyleBackColor = True
        '
        'chkXS
        '
        Me.chkXS.AutoSize = True
        Me.chkXS.Location = New System.Drawing.Point(166, 40)
        Me.chkXS.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkXS.Name = "chkXS"
        Me.chkXS.Size = New System.Drawing.Size(438, 28)
        Me.chkXS.TabIndex = 3
        Me.chkXS.Text = "数字转日期后不舍入"
        Me.chkXS.UseVisualStyleBackColor = True
        '
        'cLWZF
        '
        Me.cLWZF.AutoSize = True
        Me.cLWZF.Checked = True
        Me.cLWZF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cLWZF.Enabled = False
        Me.cLWZF.Location = New System.Drawing.Point(166, 86)
        Me.cLWZF.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cLWZF.Name = "cLWZF"
        Me.cLWZF.Size = New System.Drawing.Size(414, 28)
        Me.cLWZF.TabIndex = 2
        Me.cLWZF.Text = "应用于该工作簿内同类型的所有单元格（不勾选,则只影响下面选中的单元格）"
        Me.cLWZF.UseVisualStyleBackColor = True
        '
        'WB
        '
        Me.WB.AutoSize = True
        Me.WB.Location = New System.Drawing.Point(60, 84)
        Me.WB.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.WB.Name = "WB"
        Me.WB.Size = New System.Drawing.Size(89, 28)
        Me.WB.TabIndex = 1
        Me.WB.TabStop = True
        Me.WB.Text = "五笔"
        Me.WB.UseVisualStyleBackColor = True
        '
        'RQ
        '
        Me.RQ.AutoSize = True
        Me.RQ.Checked = True
        Me.RQ.Location = New System.Drawing.Point(60, 40)
        Me.RQ.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RQ.Name = "RQ"
        Me.RQ.Size = New System.Drawing.Size(89, 28)
        Me.RQ.TabIndex = 0
        Me.RQ.TabStop = True
        Me.RQ.Text = "***年**月**日"
        Me.RQ.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(326, 636)
        Me.Button3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 64)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "取消"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.ComboYS)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.YS3)
        Me.GroupBox3.Controls.Add(Me.YS1)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(14, 32)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox3.Size = New System.Drawing.Size(778, 182)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 136)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(718, 24)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Label3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 92)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(466, 24)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "货币负数使用红色"
        '
        'ComboYS
        '
        Me.ComboYS.FormattingEnabled = True
        Me.ComboYS.Items.AddRange(New Object() {"1.231212", "2023.12.12", "2023年12月12日", "2023年12月"})
        Me.ComboYS.Location = New System.Drawing.Point(636, 36)
        Me.ComboYS.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ComboYS.Name = "ComboYS"
        Me.ComboYS.Size = New System.Drawing.Size(60, 32)
        Me.ComboYS.TabIndex = 5
        Me.ComboYS.Text = "1.231212"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(512, 44)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Label1"
        '
        'YS3
        '
        Me.YS3.AutoSize = True
        Me.YS3.Location = New System.Drawing.Point(266, 44)
        Me.YS3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.YS3.Name = "YS3"
        Me.YS3.Size = New System.Drawing.Size(185, 28)
        Me.YS3.TabIndex = 2
        Me.YS3.Text = "日期与计算转换"
        Me.YS3.UseVisualStyleBackColor = True
        '
        'YS1
        '
        Me.YS1.AutoSize = True
        Me.YS1.Checked = True
        Me.YS1.Location = New System.Drawing.Point(20, 44)
        Me.YS1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.YS1.Name = "YS1"
        Me.YS1.Size = New System.Drawing.Size(185, 28)
        Me.YS1.TabIndex = 1
        Me.YS1.TabStop = True
        Me.YS1.Text = "数字转日期并舍入为："
        Me.YS1.UseVisualStyleBackColor = True
        '
        'chkYS
        '
        Me.chkYS.AutoSize = True
        Me.chkYS.Location = New System.Drawing.Point(38, 6)
        Me.chkYS.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkYS.Name = "chkYS"
        Me.chkYS.Size = New System.Drawing.Size(618, 28)
        Me.chkYS.TabIndex = 3
        Me.chkYS.Text = "应用于该工作簿内同类型的所有单元格（不勾选,则只影响下面选中的单元格）"
        Me.chkYS.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(366, 140)
        Me.RadioButton9.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(125, 28)
        Me.RadioButton9.TabIndex = 8
        Me.RadioButton9.Text = "不处理"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'TYRQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(802, 710)
        Me.Controls.Add(Me.chkYS)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TYRQ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "制表【TYRQ】"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
