Namespace EXCEL必备工具箱
    Partial Class ExtractRowsForm
        Inherits System.Windows.Forms.Form

        'NOTE: 以下过程是 Windows 窗体设计器所必需的
        '可以使用 Windows 窗体设计器修改它。  
        '不要使用代码编辑器修改它。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Frame1 = New System.Windows.Forms.GroupBox()
            Me.GroupBox6 = New System.Windows.Forms.GroupBox()
            Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
            Me.Czml = New System.Windows.Forms.CheckBox()
            Me.cWJJ = New System.Windows.Forms.CheckBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Option2 = New System.Windows.Forms.RadioButton()
            Me.Option1 = New System.Windows.Forms.RadioButton()
            Me.ComboBox1 = New System.Windows.Forms.ComboBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Check1 = New System.Windows.Forms.CheckBox()
            Me.tGJZ = New System.Windows.Forms.TextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Check4 = New System.Windows.Forms.CheckBox()
            Me.Check3 = New System.Windows.Forms.CheckBox()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.CheckColBZ = New System.Windows.Forms.CheckBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.CheckBox1 = New System.Windows.Forms.CheckBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.TabPage2 = New System.Windows.Forms.TabPage()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.txtRow = New System.Windows.Forms.TextBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.numKSH = New System.Windows.Forms.NumericUpDown()
            Me.Frame1.SuspendLayout()
            Me.GroupBox6.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            Me.TabPage2.SuspendLayout()
            CType(Me.numKSH, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'Frame1
            '
            Me.Frame1.BackColor = System.Drawing.Color.Transparent
            Me.Frame1.Controls.Add(Me.GroupBox6)
            Me.Frame1.Controls.Add(Me.Label5)
            Me.Frame1.Controls.Add(Me.Option2)
            Me.Frame1.Controls.Add(Me.Option1)
            Me.Frame1.ForeColor = System.Drawing.Color.Blue
            Me.Frame1.Location = New System.Drawing.Point(5, 4)
            Me.Frame1.Name = ResourceStrings.StringTable.GetString(10698)
            Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
            Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Frame1.Size = New System.Drawing.Size(450, 90)
            Me.Frame1.TabIndex = 24
            Me.Frame1.TabStop = False
            Me.Frame1.Text = ResourceStrings.StringTable.GetString(11404)
            '
            'GroupBox6
            '
            Me.GroupBox6.Controls.Add(Me.LinkLabel3)
            Me.GroupBox6.Controls.Add(Me.Czml)
            Me.GroupBox6.Controls.Add(Me.cWJJ)
            Me.GroupBox6.Location = New System.Drawing.Point(139, 23)
            Me.GroupBox6.Name = ResourceStrings.StringTable.GetString(11418)
            Me.GroupBox6.Size = New System.Drawing.Size(302, 40)
            Me.GroupBox6.TabIndex = 35
            Me.GroupBox6.TabStop = False
            '
            'LinkLabel3
            '
            Me.LinkLabel3.AutoSize = True
            Me.LinkLabel3.Enabled = False
            Me.LinkLabel3.Location = New System.Drawing.Point(249, 18)
            Me.LinkLabel3.Name = ResourceStrings.StringTable.GetString(1100)
            Me.LinkLabel3.Size = New System.Drawing.Size(29, 12)
            Me.LinkLabel3.TabIndex = 3
            Me.LinkLabel3.TabStop = True
            Me.LinkLabel3.Text = ResourceStrings.StringTable.GetString(11460)
            '
            'Czml
            '
            Me.Czml.AutoSize = True
            Me.Czml.Enabled = False
            Me.Czml.Location = New System.Drawing.Point(159, 17)
            Me.Czml.Name = ResourceStrings.StringTable.GetString(23046)
            Me.Czml.Size = New System.Drawing.Size(84, 16)
            Me.Czml.TabIndex = 1
            Me.Czml.Text = ResourceStrings.StringTable.GetString(11486)
            Me.Czml.UseVisualStyleBackColor = True
            '
            'cWJJ
            '
            Me.cWJJ.AutoSize = True
            Me.cWJJ.Location = New System.Drawing.Point(9, 17)
            Me.cWJJ.Name = ResourceStrings.StringTable.GetString(356166)
            Me.cWJJ.Size = New System.Drawing.Size(144, 16)
            Me.cWJJ.TabIndex = 0
            Me.cWJJ.Text = ResourceStrings.StringTable.GetString(11518)
            Me.cWJJ.UseVisualStyleBackColor = True
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.ForeColor = System.Drawing.Color.Red
            Me.Label5.Location = New System.Drawing.Point(14, 68)
            Me.Label5.Name = ResourceStrings.StringTable.GetString(1990)
            Me.Label5.Size = New System.Drawing.Size(209, 12)
            Me.Label5.TabIndex = 34
            Me.Label5.Text = ResourceStrings.StringTable.GetString(356178)
            '
            'Option2
            '
            Me.Option2.AutoSize = True
            Me.Option2.BackColor = System.Drawing.Color.Transparent
            Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
            Me.Option2.ForeColor = System.Drawing.Color.Blue
            Me.Option2.Location = New System.Drawing.Point(16, 40)
            Me.Option2.Name = ResourceStrings.StringTable.GetString(10778)
            Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Option2.Size = New System.Drawing.Size(107, 16)
            Me.Option2.TabIndex = 13
            Me.Option2.TabStop = True
            Me.Option2.Text = ResourceStrings.StringTable.GetString(11610)
            Me.Option2.UseVisualStyleBackColor = False
            '
            'Option1
            '
            Me.Option1.AutoSize = True
            Me.Option1.BackColor = System.Drawing.Color.Transparent
            Me.Option1.Checked = True
            Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
            Me.Option1.ForeColor = System.Drawing.Color.Blue
            Me.Option1.Location = New System.Drawing.Point(16, 17)
            Me.Option1.Name = ResourceStrings.StringTable.GetString(10744)
            Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Option1.Size = New System.Drawing.Size(119, 16)
            Me.Option1.TabIndex = 14
            Me.Option1.TabStop = True
            Me.Option1.Text = ResourceStrings.StringTable.GetString(11566)
            Me.Option1.UseVisualStyleBackColor = False
            '
            'ComboBox1
            '
            Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
            Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ComboBox1.FormattingEnabled = True
            Me.ComboBox1.Location = New System.Drawing.Point(99, 9)
            Me.ComboBox1.MaxDropDownItems = 12
            Me.ComboBox1.Name = ResourceStrings.StringTable.GetString(10722)
            Me.ComboBox1.Size = New System.Drawing.Size(50, 20)
            Me.ComboBox1.TabIndex = 26
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label1.ForeColor = System.Drawing.Color.Blue
            Me.Label1.Location = New System.Drawing.Point(12, 12)
            Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
            Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label1.Size = New System.Drawing.Size(89, 12)
            Me.Label1.TabIndex = 25
            Me.Label1.Text = ResourceStrings.StringTable.GetString(121696)
            '
            'Check1
            '
            Me.Check1.AutoSize = True
            Me.Check1.BackColor = System.Drawing.Color.Transparent
            Me.Check1.Checked = True
            Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
            Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
            Me.Check1.ForeColor = System.Drawing.Color.Blue
            Me.Check1.Location = New System.Drawing.Point(111, 44)
            Me.Check1.Name = ResourceStrings.StringTable.GetString(132350)
            Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Check1.Size = New System.Drawing.Size(72, 16)
            Me.Check1.TabIndex = 30
            Me.Check1.Text = ResourceStrings.StringTable.GetString(356216)
            Me.Check1.UseVisualStyleBackColor = False
            '
            'tGJZ
            '
            Me.tGJZ.Location = New System.Drawing.Point(137, 35)
            Me.tGJZ.Name = ResourceStrings.StringTable.GetString(356228)
            Me.tGJZ.Size = New System.Drawing.Size(272, 21)
            Me.tGJZ.TabIndex = 28
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.ForeColor = System.Drawing.Color.Red
            Me.Label4.Location = New System.Drawing.Point(6, 81)
            Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
            Me.Label4.Size = New System.Drawing.Size(431, 12)
            Me.Label4.TabIndex = 33
            Me.Label4.Text = ResourceStrings.StringTable.GetString(356240)
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(12, 38)
            Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
            Me.Label2.Size = New System.Drawing.Size(125, 12)
            Me.Label2.TabIndex = 32
            Me.Label2.Text = ResourceStrings.StringTable.GetString(356320)
            '
            'RadioButton2
            '
            Me.RadioButton2.AutoSize = True
            Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Default
            Me.RadioButton2.Location = New System.Drawing.Point(190, 60)
            Me.RadioButton2.Name = ResourceStrings.StringTable.GetString(1852)
            Me.RadioButton2.Size = New System.Drawing.Size(71, 16)
            Me.RadioButton2.TabIndex = 31
            Me.RadioButton2.Text = ResourceStrings.StringTable.GetString(15264)
            Me.RadioButton2.UseVisualStyleBackColor = True
            '
            'RadioButton1
            '
            Me.RadioButton1.AutoSize = True
            Me.RadioButton1.Checked = True
            Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Default
            Me.RadioButton1.Location = New System.Drawing.Point(45, 60)
            Me.RadioButton1.Name = ResourceStrings.StringTable.GetString(1898)
            Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
            Me.RadioButton1.TabIndex = 30
            Me.RadioButton1.TabStop = True
            Me.RadioButton1.Text = ResourceStrings.StringTable.GetString(356344)
            Me.RadioButton1.UseVisualStyleBackColor = True
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(21, 243)
            Me.Label3.Name = ResourceStrings.StringTable.GetString(2142)
            Me.Label3.Size = New System.Drawing.Size(149, 12)
            Me.Label3.TabIndex = 33
            Me.Label3.Text = ResourceStrings.StringTable.GetString(356356)
            '
            'Button1
            '
            Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
            Me.Button1.Location = New System.Drawing.Point(50, 366)
            Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
            Me.Button1.Size = New System.Drawing.Size(107, 30)
            Me.Button1.TabIndex = 35
            Me.Button1.Text = ResourceStrings.StringTable.GetString(8620)
            Me.Button1.UseVisualStyleBackColor = True
            '
            'Button2
            '
            Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
            Me.Button2.Location = New System.Drawing.Point(331, 366)
            Me.Button2.Name = ResourceStrings.StringTable.GetString(1744)
            Me.Button2.Size = New System.Drawing.Size(107, 30)
            Me.Button2.TabIndex = 36
            Me.Button2.Text = ResourceStrings.StringTable.GetString(86376)
            Me.Button2.UseVisualStyleBackColor = True
            '
            'Check4
            '
            Me.Check4.AutoSize = True
            Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
            Me.Check4.Location = New System.Drawing.Point(189, 44)
            Me.Check4.Name = ResourceStrings.StringTable.GetString(243426)
            Me.Check4.Size = New System.Drawing.Size(96, 16)
            Me.Check4.TabIndex = 37
            Me.Check4.Text = ResourceStrings.StringTable.GetString(356386)
            Me.Check4.UseVisualStyleBackColor = True
            '
            'Check3
            '
            Me.Check3.AutoSize = True
            Me.Check3.BackColor = System.Drawing.Color.Transparent
            Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
            Me.Check3.ForeColor = System.Drawing.Color.Blue
            Me.Check3.Location = New System.Drawing.Point(7, 20)
            Me.Check3.Name = ResourceStrings.StringTable.GetString(243566)
            Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Check3.Size = New System.Drawing.Size(72, 16)
            Me.Check3.TabIndex = 38
            Me.Check3.Text = ResourceStrings.StringTable.GetString(243582)
            Me.Check3.UseVisualStyleBackColor = False
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.CheckColBZ)
            Me.GroupBox2.Controls.Add(Me.Label7)
            Me.GroupBox2.Controls.Add(Me.Check4)
            Me.GroupBox2.Controls.Add(Me.Check1)
            Me.GroupBox2.Controls.Add(Me.Check3)
            Me.GroupBox2.Location = New System.Drawing.Point(2, 266)
            Me.GroupBox2.Name = ResourceStrings.StringTable.GetString(1942)
            Me.GroupBox2.Size = New System.Drawing.Size(453, 69)
            Me.GroupBox2.TabIndex = 39
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = ResourceStrings.StringTable.GetString(356402)
            '
            'CheckColBZ
            '
            Me.CheckColBZ.AutoSize = True
            Me.CheckColBZ.Cursor = System.Windows.Forms.Cursors.Default
            Me.CheckColBZ.Location = New System.Drawing.Point(291, 44)
            Me.CheckColBZ.Name = ResourceStrings.StringTable.GetString(356422)
            Me.CheckColBZ.Size = New System.Drawing.Size(126, 16)
            Me.CheckColBZ.TabIndex = 40
            Me.CheckColBZ.Text = ResourceStrings.StringTable.GetString(356446)
            Me.CheckColBZ.UseVisualStyleBackColor = True
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(7, 45)
            Me.Label7.Name = ResourceStrings.StringTable.GetString(3380)
            Me.Label7.Size = New System.Drawing.Size(101, 12)
            Me.Label7.TabIndex = 39
            Me.Label7.Text = ResourceStrings.StringTable.GetString(356470)
            '
            'CheckBox1
            '
            Me.CheckBox1.AutoSize = True
            Me.CheckBox1.Checked = True
            Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
            Me.CheckBox1.Location = New System.Drawing.Point(191, 11)
            Me.CheckBox1.Name = ResourceStrings.StringTable.GetString(8696)
            Me.CheckBox1.Size = New System.Drawing.Size(222, 16)
            Me.CheckBox1.TabIndex = 40
            Me.CheckBox1.Text = ResourceStrings.StringTable.GetString(356490)
            Me.CheckBox1.UseVisualStyleBackColor = True
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.ForeColor = System.Drawing.Color.Red
            Me.Label6.Location = New System.Drawing.Point(12, 348)
            Me.Label6.Name = ResourceStrings.StringTable.GetString(3866)
            Me.Label6.Size = New System.Drawing.Size(401, 12)
            Me.Label6.TabIndex = 41
            Me.Label6.Text = ResourceStrings.StringTable.GetString(356528)
            '
            'Button3
            '
            Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
            Me.Button3.Location = New System.Drawing.Point(218, 366)
            Me.Button3.Name = ResourceStrings.StringTable.GetString(1778)
            Me.Button3.Size = New System.Drawing.Size(107, 30)
            Me.Button3.TabIndex = 42
            Me.Button3.Text = ResourceStrings.StringTable.GetString(5988)
            Me.Button3.UseVisualStyleBackColor = True
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.TabControl1.Controls.Add(Me.TabPage2)
            Me.TabControl1.ItemSize = New System.Drawing.Size(96, 28)
            Me.TabControl1.Location = New System.Drawing.Point(5, 100)
            Me.TabControl1.Name = ResourceStrings.StringTable.GetString(11088)
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(450, 138)
            Me.TabControl1.TabIndex = 43
            '
            'TabPage1
            '
            Me.TabPage1.BackColor = System.Drawing.Color.White
            Me.TabPage1.Controls.Add(Me.ComboBox1)
            Me.TabPage1.Controls.Add(Me.Label4)
            Me.TabPage1.Controls.Add(Me.tGJZ)
            Me.TabPage1.Controls.Add(Me.Label1)
            Me.TabPage1.Controls.Add(Me.CheckBox1)
            Me.TabPage1.Controls.Add(Me.RadioButton1)
            Me.TabPage1.Controls.Add(Me.Label2)
            Me.TabPage1.Controls.Add(Me.RadioButton2)
            Me.TabPage1.Location = New System.Drawing.Point(4, 32)
            Me.TabPage1.Name = ResourceStrings.StringTable.GetString(11114)
            Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
            Me.TabPage1.Size = New System.Drawing.Size(442, 102)
            Me.TabPage1.TabIndex = 0
            Me.TabPage1.Text = ResourceStrings.StringTable.GetString(356598)
            '
            'TabPage2
            '
            Me.TabPage2.BackColor = System.Drawing.Color.White
            Me.TabPage2.Controls.Add(Me.Label9)
            Me.TabPage2.Controls.Add(Me.Button4)
            Me.TabPage2.Controls.Add(Me.txtRow)
            Me.TabPage2.Controls.Add(Me.Label8)
            Me.TabPage2.Location = New System.Drawing.Point(4, 32)
            Me.TabPage2.Name = ResourceStrings.StringTable.GetString(11150)
            Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
            Me.TabPage2.Size = New System.Drawing.Size(442, 102)
            Me.TabPage2.TabIndex = 1
            Me.TabPage2.Text = ResourceStrings.StringTable.GetString(356616)
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(10, 72)
            Me.Label9.Name = ResourceStrings.StringTable.GetString(3236)
            Me.Label9.Size = New System.Drawing.Size(335, 12)
            Me.Label9.TabIndex = 13
            Me.Label9.Text = ResourceStrings.StringTable.GetString(356630)
            '
            'Button4
            '
            Me.Button4.Location = New System.Drawing.Point(409, 44)
            Me.Button4.Margin = New System.Windows.Forms.Padding(2)
            Me.Button4.Name = ResourceStrings.StringTable.GetString(15302)
            Me.Button4.Size = New System.Drawing.Size(20, 22)
            Me.Button4.TabIndex = 12
            Me.Button4.Text = ResourceStrings.StringTable.GetString(39300)
            Me.Button4.UseVisualStyleBackColor = True
            '
            'txtRow
            '
            Me.txtRow.BackColor = System.Drawing.SystemColors.Control
            Me.txtRow.Location = New System.Drawing.Point(8, 44)
            Me.txtRow.Margin = New System.Windows.Forms.Padding(2)
            Me.txtRow.Name = ResourceStrings.StringTable.GetString(356690)
            Me.txtRow.Size = New System.Drawing.Size(396, 21)
            Me.txtRow.TabIndex = 11
            Me.txtRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Location = New System.Drawing.Point(7, 12)
            Me.Label8.Name = ResourceStrings.StringTable.GetString(3318)
            Me.Label8.Size = New System.Drawing.Size(347, 12)
            Me.Label8.TabIndex = 0
            Me.Label8.Text = ResourceStrings.StringTable.GetString(356706)
            '
            'numKSH
            '
            Me.numKSH.Location = New System.Drawing.Point(176, 239)
            Me.numKSH.Maximum = New Decimal(New Integer() {1047586, 0, 0, 0})
            Me.numKSH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            Me.numKSH.Name = ResourceStrings.StringTable.GetString(356768)
            Me.numKSH.Size = New System.Drawing.Size(75, 21)
            Me.numKSH.TabIndex = 44
            Me.numKSH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.numKSH.Value = New Decimal(New Integer() {2, 0, 0, 0})
            '
            'ExtractRowsForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(458, 401)
            Me.Controls.Add(Me.numKSH)
            Me.Controls.Add(Me.TabControl1)
            Me.Controls.Add(Me.Button3)
            Me.Controls.Add(Me.Label6)
            Me.Controls.Add(Me.GroupBox2)
            Me.Controls.Add(Me.Button2)
            Me.Controls.Add(Me.Button1)
            Me.Controls.Add(Me.Frame1)
            Me.Controls.Add(Me.Label3)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.Margin = New System.Windows.Forms.Padding(2)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = ResourceStrings.StringTable.GetString(356784)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = ResourceStrings.StringTable.GetString(356798)
            Me.Frame1.ResumeLayout(False)
            Me.Frame1.PerformLayout()
            Me.GroupBox6.ResumeLayout(False)
            Me.GroupBox6.PerformLayout()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.TabControl1.ResumeLayout(False)
            Me.TabPage1.ResumeLayout(False)
            Me.TabPage1.PerformLayout()
            Me.TabPage2.ResumeLayout(False)
            Me.TabPage2.PerformLayout()
            CType(Me.numKSH, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

    End Class
End Namespace
