Namespace EXCEL必备工具箱
Partial Class WordTableImportForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.XQ1 = New System.Windows.Forms.RadioButton()
        Me.XQ2 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TQ2 = New System.Windows.Forms.RadioButton()
        Me.TQ1 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 338)
        Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
        Me.Button1.Size = New System.Drawing.Size(80, 35)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = CStr(GetStringResource(8620))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(127, 338)
        Me.Button2.Name = CStr(GetStringResource(1744))
        Me.Button2.Size = New System.Drawing.Size(80, 35)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = ResourceStrings.StringTable.GetString(5988)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(396, 338)
        Me.Button3.Name = CStr(GetStringResource(1778))
        Me.Button3.Size = New System.Drawing.Size(80, 35)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = CStr(GetStringResource(6566))
        Me.Button3.UseVisualStyleBackColor = True
        '
        'EnableCheckBox
        '
        Me.EnableCheckBox.AutoSize = True
        Me.EnableCheckBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EnableCheckBox.Location = New System.Drawing.Point(347, 30)
        Me.EnableCheckBox.Name = CStr(GetStringResource(30344))
        Me.EnableCheckBox.Size = New System.Drawing.Size(96, 16)
        Me.EnableCheckBox.TabIndex = 15
        Me.EnableCheckBox.Text = ResourceStrings.StringTable.GetString(15286)
        Me.EnableCheckBox.UseVisualStyleBackColor = True
        '
        'XQ1
        '
        Me.XQ1.AutoSize = True
        Me.XQ1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.XQ1.Location = New System.Drawing.Point(12, 29)
        Me.XQ1.Name = ResourceStrings.StringTable.GetString(30392)
        Me.XQ1.Size = New System.Drawing.Size(95, 16)
        Me.XQ1.TabIndex = 2
        Me.XQ1.Text = ResourceStrings.StringTable.GetString(66472)
        Me.XQ1.UseVisualStyleBackColor = True
        '
        'XQ2
        '
        Me.XQ2.AutoSize = True
        Me.XQ2.Checked = True
        Me.XQ2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.XQ2.Location = New System.Drawing.Point(208, 29)
        Me.XQ2.Name = ResourceStrings.StringTable.GetString(30360)
        Me.XQ2.Size = New System.Drawing.Size(95, 16)
        Me.XQ2.TabIndex = 1
        Me.XQ2.TabStop = True
        Me.XQ2.Text = ResourceStrings.StringTable.GetString(30402)
        Me.XQ2.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 325)
        Me.ProgressBar1.Name = CStr(GetStringResource(10042))
        Me.ProgressBar1.Size = New System.Drawing.Size(494, 9)
        Me.ProgressBar1.TabIndex = 17
        Me.ProgressBar1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.PathTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 5)
        Me.GroupBox1.Name = CStr(GetStringResource(1812))
        Me.GroupBox1.Size = New System.Drawing.Size(500, 161)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = CStr(GetStringResource(66488))
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(CStr(GetStringResource(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 49)
        Me.Label6.Name = CStr(GetStringResource(3866))
        Me.Label6.Size = New System.Drawing.Size(122, 12)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = ResourceStrings.StringTable.GetString(66510)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 138)
        Me.Label3.Name = CStr(GetStringResource(2142))
        Me.Label3.Size = New System.Drawing.Size(371, 12)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = CStr(GetStringResource(66532))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 115)
        Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
        Me.Label1.Size = New System.Drawing.Size(371, 12)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = ResourceStrings.StringTable.GetString(66598)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 92)
        Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
        Me.Label2.Size = New System.Drawing.Size(479, 12)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = ResourceStrings.StringTable.GetString(66664)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 70)
        Me.Label5.Name = ResourceStrings.StringTable.GetString(1990)
        Me.Label5.Size = New System.Drawing.Size(335, 12)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = ResourceStrings.StringTable.GetString(66748)
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(420, 18)
        Me.Button4.Name = ResourceStrings.StringTable.GetString(15302)
        Me.Button4.Size = New System.Drawing.Size(64, 25)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = ResourceStrings.StringTable.GetString(40984)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(7, 21)
        Me.PathTextBox.Name = ResourceStrings.StringTable.GetString(66812)
        Me.PathTextBox.Size = New System.Drawing.Size(407, 21)
        Me.PathTextBox.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(258, 338)
        Me.Button5.Name = CStr(GetStringResource(15634))
        Me.Button5.Size = New System.Drawing.Size(80, 35)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = ResourceStrings.StringTable.GetString(17244)
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.EnableCheckBox)
        Me.GroupBox2.Controls.Add(Me.XQ1)
        Me.GroupBox2.Controls.Add(Me.XQ2)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 175)
        Me.GroupBox2.Name = ResourceStrings.StringTable.GetString(1942)
        Me.GroupBox2.Size = New System.Drawing.Size(500, 56)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = CStr(GetStringResource(66822))
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.TQ2)
        Me.GroupBox3.Controls.Add(Me.TQ1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 238)
        Me.GroupBox3.Name = ResourceStrings.StringTable.GetString(15588)
        Me.GroupBox3.Size = New System.Drawing.Size(500, 84)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = CStr(GetStringResource(66838))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(88, 60)
        Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
        Me.Label4.Size = New System.Drawing.Size(401, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = ResourceStrings.StringTable.GetString(66852)
        '
        'TQ2
        '
        Me.TQ2.AutoSize = True
        Me.TQ2.Location = New System.Drawing.Point(12, 59)
        Me.TQ2.Name = CStr(GetStringResource(66922))
        Me.TQ2.Size = New System.Drawing.Size(71, 16)
        Me.TQ2.TabIndex = 1
        Me.TQ2.Text = ResourceStrings.StringTable.GetString(66932)
        Me.TQ2.UseVisualStyleBackColor = True
        '
        'TQ1
        '
        Me.TQ1.AutoSize = True
        Me.TQ1.Checked = True
        Me.TQ1.Location = New System.Drawing.Point(12, 30)
        Me.TQ1.Name = CStr(GetStringResource(66944))
        Me.TQ1.Size = New System.Drawing.Size(71, 16)
        Me.TQ1.TabIndex = 0
        Me.TQ1.TabStop = True
        Me.TQ1.Text = CStr(GetStringResource(66954))
        Me.TQ1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(89, 30)
        Me.Label7.Name = CStr(GetStringResource(3380))
        Me.Label7.Size = New System.Drawing.Size(317, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = CStr(GetStringResource(66966))
        '
        'WordTableImportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 378)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(GetStringResource(67022))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(67032)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
