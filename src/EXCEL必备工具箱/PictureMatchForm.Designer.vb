Namespace EXCEL必备工具箱
Partial Class PictureMatchForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DT_Button1 = New System.Windows.Forms.Button()
        Me.DT_Button2 = New System.Windows.Forms.Button()
        Me.DT_Button3 = New System.Windows.Forms.Button()
        Me.DT_Button4 = New System.Windows.Forms.Button()
        Me.DT_GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DT_tMB = New System.Windows.Forms.TextBox()
        Me.DT_bMB = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DT_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.DT_TS = New System.Windows.Forms.Label()
        Me.DT_GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DT_tSJY = New System.Windows.Forms.TextBox()
        Me.DT_bSJY = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.YC_GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.YC_tMB = New System.Windows.Forms.TextBox()
        Me.YC_bMB = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.YC_Button1 = New System.Windows.Forms.Button()
        Me.YC_GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.YC_tSJY = New System.Windows.Forms.TextBox()
        Me.YC_bSJY = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.YC_Button2 = New System.Windows.Forms.Button()
        Me.YC_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.YC_Button3 = New System.Windows.Forms.Button()
        Me.YC_TS = New System.Windows.Forms.Label()
        Me.YC_Button4 = New System.Windows.Forms.Button()
        Me.DT_GroupBox1.SuspendLayout()
        Me.DT_GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.YC_GroupBox1.SuspendLayout()
        Me.YC_GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DT_Button1
        '
        Me.DT_Button1.Location = New System.Drawing.Point(16, 520)
        Me.DT_Button1.Name = "DT_Button1"
        Me.DT_Button1.Size = New System.Drawing.Size(236, 56)
        Me.DT_Button1.TabIndex = 0
        Me.DT_Button1.Text = "拖 图"
        Me.DT_Button1.UseVisualStyleBackColor = True
        '
        'DT_Button2
        '
        Me.DT_Button2.Location = New System.Drawing.Point(321, 520)
        Me.DT_Button2.Name = ResourceStrings.StringTable.GetString(48026)
        Me.DT_Button2.Size = New System.Drawing.Size(169, 56)
        Me.DT_Button2.TabIndex = 1
        Me.DT_Button2.Text = ResourceStrings.StringTable.GetString(17244)
        Me.DT_Button2.UseVisualStyleBackColor = True
        '
        'DT_Button3
        '
        Me.DT_Button3.Location = New System.Drawing.Point(559, 520)
        Me.DT_Button3.Name = CStr(Me.GetResourceString(48050))
        Me.DT_Button3.Size = New System.Drawing.Size(169, 56)
        Me.DT_Button3.TabIndex = 2
        Me.DT_Button3.Text = ResourceStrings.StringTable.GetString(5988)
        Me.DT_Button3.UseVisualStyleBackColor = True
        '
        'DT_Button4
        '
        Me.DT_Button4.Location = New System.Drawing.Point(820, 520)
        Me.DT_Button4.Name = ResourceStrings.StringTable.GetString(48074)
        Me.DT_Button4.Size = New System.Drawing.Size(169, 56)
        Me.DT_Button4.TabIndex = 3
        Me.DT_Button4.Text = ResourceStrings.StringTable.GetString(6566)
        Me.DT_Button4.UseVisualStyleBackColor = True
        '
        'DT_GroupBox1
        '
        Me.DT_GroupBox1.Controls.Add(Me.DT_tMB)
        Me.DT_GroupBox1.Controls.Add(Me.DT_bMB)
        Me.DT_GroupBox1.Controls.Add(Me.Label7)
        Me.DT_GroupBox1.Controls.Add(Me.Label3)
        Me.DT_GroupBox1.Location = New System.Drawing.Point(16, 71)
        Me.DT_GroupBox1.Name = "DT_GroupBox1"
        Me.DT_GroupBox1.Size = New System.Drawing.Size(987, 134)
        Me.DT_GroupBox1.TabIndex = 4
        Me.DT_GroupBox1.TabStop = False
        Me.DT_GroupBox1.Text = ResourceStrings.StringTable.GetString(48126)
        '
        'DT_tMB
        '
        Me.DT_tMB.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.DT_tMB.Location = New System.Drawing.Point(565, 90)
        Me.DT_tMB.Margin = New System.Windows.Forms.Padding(4)
        Me.DT_tMB.Name = "DT_tMB"
        Me.DT_tMB.ReadOnly = True
        Me.DT_tMB.Size = New System.Drawing.Size(253, 35)
        Me.DT_tMB.TabIndex = 30
        Me.DT_tMB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DT_bMB
        '
        Me.DT_bMB.Location = New System.Drawing.Point(826, 84)
        Me.DT_bMB.Margin = New System.Windows.Forms.Padding(4)
        Me.DT_bMB.Name = "DT_bMB"
        Me.DT_bMB.Size = New System.Drawing.Size(40, 44)
        Me.DT_bMB.TabIndex = 31
        Me.DT_bMB.Text = "替 换"
        Me.DT_bMB.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(898, 24)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = CStr(Me.GetResourceString(48188))
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(538, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = ResourceStrings.StringTable.GetString(48268)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 434)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(958, 24)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = CStr(Me.GetResourceString(48320))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(682, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = ResourceStrings.StringTable.GetString(48406)
        '
        'DT_ProgressBar1
        '
        Me.DT_ProgressBar1.Location = New System.Drawing.Point(14, 409)
        Me.DT_ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.DT_ProgressBar1.Name = "DT_ProgressBar1"
        Me.DT_ProgressBar1.Size = New System.Drawing.Size(981, 12)
        Me.DT_ProgressBar1.TabIndex = 7
        Me.DT_ProgressBar1.Visible = False
        '
        'DT_TS
        '
        Me.DT_TS.AutoSize = True
        Me.DT_TS.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DT_TS.Location = New System.Drawing.Point(12, 479)
        Me.DT_TS.Name = "DT_TS"
        Me.DT_TS.Size = New System.Drawing.Size(460, 24)
        Me.DT_TS.TabIndex = 8
        Me.DT_TS.Text = ResourceStrings.StringTable.GetString(48516)
        '
        'DT_GroupBox2
        '
        Me.DT_GroupBox2.Controls.Add(Me.Label4)
        Me.DT_GroupBox2.Controls.Add(Me.DT_tSJY)
        Me.DT_GroupBox2.Controls.Add(Me.DT_bSJY)
        Me.DT_GroupBox2.Controls.Add(Me.Label1)
        Me.DT_GroupBox2.Controls.Add(Me.Label2)
        Me.DT_GroupBox2.Location = New System.Drawing.Point(16, 221)
        Me.DT_GroupBox2.Name = "DT_GroupBox2"
        Me.DT_GroupBox2.Size = New System.Drawing.Size(987, 182)
        Me.DT_GroupBox2.TabIndex = 9
        Me.DT_GroupBox2.TabStop = False
        Me.DT_GroupBox2.Text = ResourceStrings.StringTable.GetString(48584)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(29, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(910, 24)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = CStr(Me.GetResourceString(48600))
        '
        'DT_tSJY
        '
        Me.DT_tSJY.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.DT_tSJY.Location = New System.Drawing.Point(565, 85)
        Me.DT_tSJY.Margin = New System.Windows.Forms.Padding(4)
        Me.DT_tSJY.Name = "DT_tSJY"
        Me.DT_tSJY.ReadOnly = True
        Me.DT_tSJY.Size = New System.Drawing.Size(368, 35)
        Me.DT_tSJY.TabIndex = 33
        Me.DT_tSJY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DT_bSJY
        '
        Me.DT_bSJY.Location = New System.Drawing.Point(941, 79)
        Me.DT_bSJY.Margin = New System.Windows.Forms.Padding(4)
        Me.DT_bSJY.Name = "DT_bSJY"
        Me.DT_bSJY.Size = New System.Drawing.Size(40, 44)
        Me.DT_bSJY.TabIndex = 34
        Me.DT_bSJY.Text = "替 换"
        Me.DT_bSJY.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(538, 24)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = ResourceStrings.StringTable.GetString(48716)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = ResourceStrings.StringTable.GetString(11088)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1032, 639)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.DT_GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.DT_Button1)
        Me.TabPage1.Controls.Add(Me.DT_GroupBox2)
        Me.TabPage1.Controls.Add(Me.DT_Button2)
        Me.TabPage1.Controls.Add(Me.DT_ProgressBar1)
        Me.TabPage1.Controls.Add(Me.DT_Button3)
        Me.TabPage1.Controls.Add(Me.DT_TS)
        Me.TabPage1.Controls.Add(Me.DT_Button4)
        Me.TabPage1.Location = New System.Drawing.Point(8, 39)
        Me.TabPage1.Name = ResourceStrings.StringTable.GetString(11114)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1016, 592)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = ResourceStrings.StringTable.GetString(48768)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(36, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(836, 24)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = CStr(Me.GetResourceString(48780))
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.YC_GroupBox1)
        Me.TabPage2.Controls.Add(Me.YC_Button1)
        Me.TabPage2.Controls.Add(Me.YC_GroupBox2)
        Me.TabPage2.Controls.Add(Me.YC_Button2)
        Me.TabPage2.Controls.Add(Me.YC_ProgressBar1)
        Me.TabPage2.Controls.Add(Me.YC_Button3)
        Me.TabPage2.Controls.Add(Me.YC_TS)
        Me.TabPage2.Controls.Add(Me.YC_Button4)
        Me.TabPage2.Location = New System.Drawing.Point(8, 39)
        Me.TabPage2.Name = ResourceStrings.StringTable.GetString(11150)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1016, 592)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = CStr(Me.GetResourceString(48852))
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(36, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(724, 24)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = CStr(Me.GetResourceString(48866))
        '
        'YC_GroupBox1
        '
        Me.YC_GroupBox1.Controls.Add(Me.YC_tMB)
        Me.YC_GroupBox1.Controls.Add(Me.YC_bMB)
        Me.YC_GroupBox1.Controls.Add(Me.Label8)
        Me.YC_GroupBox1.Controls.Add(Me.Label10)
        Me.YC_GroupBox1.Location = New System.Drawing.Point(16, 71)
        Me.YC_GroupBox1.Name = ResourceStrings.StringTable.GetString(48930)
        Me.YC_GroupBox1.Size = New System.Drawing.Size(987, 134)
        Me.YC_GroupBox1.TabIndex = 35
        Me.YC_GroupBox1.TabStop = False
        Me.YC_GroupBox1.Text = CStr(Me.GetResourceString(48126))
        '
        'YC_tMB
        '
        Me.YC_tMB.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.YC_tMB.Location = New System.Drawing.Point(565, 90)
        Me.YC_tMB.Margin = New System.Windows.Forms.Padding(4)
        Me.YC_tMB.Name = ResourceStrings.StringTable.GetString(48958)
        Me.YC_tMB.ReadOnly = True
        Me.YC_tMB.Size = New System.Drawing.Size(253, 35)
        Me.YC_tMB.TabIndex = 30
        Me.YC_tMB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'YC_bMB
        '
        Me.YC_bMB.Location = New System.Drawing.Point(826, 84)
        Me.YC_bMB.Margin = New System.Windows.Forms.Padding(4)
        Me.YC_bMB.Name = "YC_bMB"
        Me.YC_bMB.Size = New System.Drawing.Size(40, 44)
        Me.YC_bMB.TabIndex = 31
        Me.YC_bMB.Text = "替 换"
        Me.YC_bMB.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(898, 24)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = ResourceStrings.StringTable.GetString(48188)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 93)
        Me.Label10.Name = CStr(Me.GetResourceString(3202))
        Me.Label10.Size = New System.Drawing.Size(538, 24)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = ResourceStrings.StringTable.GetString(48268)
        '
        'YC_Button1
        '
        Me.YC_Button1.Location = New System.Drawing.Point(16, 520)
        Me.YC_Button1.Name = ResourceStrings.StringTable.GetString(48990)
        Me.YC_Button1.Size = New System.Drawing.Size(236, 56)
        Me.YC_Button1.TabIndex = 31
        Me.YC_Button1.Text = ResourceStrings.StringTable.GetString(49014)
        Me.YC_Button1.UseVisualStyleBackColor = True
        '
        'YC_GroupBox2
        '
        Me.YC_GroupBox2.Controls.Add(Me.YC_tSJY)
        Me.YC_GroupBox2.Controls.Add(Me.YC_bSJY)
        Me.YC_GroupBox2.Controls.Add(Me.Label13)
        Me.YC_GroupBox2.Controls.Add(Me.Label14)
        Me.YC_GroupBox2.Location = New System.Drawing.Point(16, 221)
        Me.YC_GroupBox2.Name = "YC_GroupBox2"
        Me.YC_GroupBox2.Size = New System.Drawing.Size(987, 182)
        Me.YC_GroupBox2.TabIndex = 38
        Me.YC_GroupBox2.TabStop = False
        Me.YC_GroupBox2.Text = ResourceStrings.StringTable.GetString(48584)
        '
        'YC_tSJY
        '
        Me.YC_tSJY.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.YC_tSJY.Location = New System.Drawing.Point(565, 85)
        Me.YC_tSJY.Margin = New System.Windows.Forms.Padding(4)
        Me.YC_tSJY.Name = ResourceStrings.StringTable.GetString(49066)
        Me.YC_tSJY.ReadOnly = True
        Me.YC_tSJY.Size = New System.Drawing.Size(368, 35)
        Me.YC_tSJY.TabIndex = 33
        Me.YC_tSJY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'YC_bSJY
        '
        Me.YC_bSJY.Location = New System.Drawing.Point(941, 79)
        Me.YC_bSJY.Margin = New System.Windows.Forms.Padding(4)
        Me.YC_bSJY.Name = "YC_bSJY"
        Me.YC_bSJY.Size = New System.Drawing.Size(40, 44)
        Me.YC_bSJY.TabIndex = 34
        Me.YC_bSJY.Text = "替 换"
        Me.YC_bSJY.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(538, 24)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = ResourceStrings.StringTable.GetString(48716)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(682, 24)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = ResourceStrings.StringTable.GetString(48406)
        '
        'YC_Button2
        '
        Me.YC_Button2.Location = New System.Drawing.Point(321, 520)
        Me.YC_Button2.Name = CStr(Me.GetResourceString(49102))
        Me.YC_Button2.Size = New System.Drawing.Size(169, 56)
        Me.YC_Button2.TabIndex = 32
        Me.YC_Button2.Text = ResourceStrings.StringTable.GetString(17244)
        Me.YC_Button2.UseVisualStyleBackColor = True
        '
        'YC_ProgressBar1
        '
        Me.YC_ProgressBar1.Location = New System.Drawing.Point(14, 409)
        Me.YC_ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.YC_ProgressBar1.Name = CStr(Me.GetResourceString(49126))
        Me.YC_ProgressBar1.Size = New System.Drawing.Size(981, 12)
        Me.YC_ProgressBar1.TabIndex = 36
        Me.YC_ProgressBar1.Visible = False
        '
        'YC_Button3
        '
        Me.YC_Button3.Location = New System.Drawing.Point(559, 520)
        Me.YC_Button3.Name = ResourceStrings.StringTable.GetString(49160)
        Me.YC_Button3.Size = New System.Drawing.Size(169, 56)
        Me.YC_Button3.TabIndex = 33
        Me.YC_Button3.Text = ResourceStrings.StringTable.GetString(5988)
        Me.YC_Button3.UseVisualStyleBackColor = True
        '
        'YC_TS
        '
        Me.YC_TS.AutoSize = True
        Me.YC_TS.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.YC_TS.Location = New System.Drawing.Point(12, 479)
        Me.YC_TS.Name = CStr(Me.GetResourceString(49184))
        Me.YC_TS.Size = New System.Drawing.Size(460, 24)
        Me.YC_TS.TabIndex = 37
        Me.YC_TS.Text = CStr(Me.GetResourceString(48516))
        '
        'YC_Button4
        '
        Me.YC_Button4.Location = New System.Drawing.Point(820, 520)
        Me.YC_Button4.Name = ResourceStrings.StringTable.GetString(49198)
        Me.YC_Button4.Size = New System.Drawing.Size(169, 56)
        Me.YC_Button4.TabIndex = 34
        Me.YC_Button4.Text = CStr(Me.GetResourceString(6566))
        Me.YC_Button4.UseVisualStyleBackColor = True
        '
        'KBPPTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1044, 654)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KBPPTP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(49238)
        Me.DT_GroupBox1.ResumeLayout(False)
        Me.DT_GroupBox1.PerformLayout()
        Me.DT_GroupBox2.ResumeLayout(False)
        Me.DT_GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.YC_GroupBox1.ResumeLayout(False)
        Me.YC_GroupBox1.PerformLayout()
        Me.YC_GroupBox2.ResumeLayout(False)
        Me.YC_GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
