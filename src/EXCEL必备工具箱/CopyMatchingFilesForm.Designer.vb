Namespace EXCEL必备工具箱
    Partial Class CopyMatchingFilesForm
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.SecondCheckBox = New System.Windows.Forms.CheckBox()
            Me.OptionCheckBox2 = New System.Windows.Forms.CheckBox()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.DataTextBox = New System.Windows.Forms.TextBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.TypeComboBox = New System.Windows.Forms.ComboBox()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.Button5 = New System.Windows.Forms.Button()
            Me.ValueTextBox = New System.Windows.Forms.TextBox()
            Me.GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.FolderCheckBox = New System.Windows.Forms.CheckBox()
            Me.SecondRadio = New System.Windows.Forms.RadioButton()
            Me.FirstRadio = New System.Windows.Forms.RadioButton()
            Me.group1 = New System.Windows.Forms.GroupBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.NameTextBox = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.group2 = New System.Windows.Forms.GroupBox()
            Me.OptionCheckBox = New System.Windows.Forms.CheckBox()
            Me.RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.ThirdCheckBox = New System.Windows.Forms.CheckBox()
            Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.GroupBox4.SuspendLayout()
            Me.group1.SuspendLayout()
            Me.group2.SuspendLayout()
            Me.SuspendLayout()
            '
            'Button1
            '
            Me.Button1.Location = New System.Drawing.Point(32, 434)
            Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
            Me.Button1.Size = New System.Drawing.Size(100, 32)
            Me.Button1.TabIndex = 0
            Me.Button1.Text = CStr(LookupText(15216))
            Me.Button1.UseVisualStyleBackColor = True
            '
            'Button2
            '
            Me.Button2.Location = New System.Drawing.Point(205, 434)
            Me.Button2.Name = ResourceStrings.StringTable.GetString(1744)
            Me.Button2.Size = New System.Drawing.Size(100, 32)
            Me.Button2.TabIndex = 1
            Me.Button2.Text = CStr(LookupText(5988))
            Me.Button2.UseVisualStyleBackColor = True
            '
            'Button3
            '
            Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Button3.Location = New System.Drawing.Point(416, 434)
            Me.Button3.Name = ResourceStrings.StringTable.GetString(1778)
            Me.Button3.Size = New System.Drawing.Size(100, 32)
            Me.Button3.TabIndex = 2
            Me.Button3.Text = ResourceStrings.StringTable.GetString(6566)
            Me.Button3.UseVisualStyleBackColor = True
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.SecondCheckBox)
            Me.GroupBox1.Controls.Add(Me.OptionCheckBox2)
            Me.GroupBox1.Controls.Add(Me.Button4)
            Me.GroupBox1.Controls.Add(Me.DataTextBox)
            Me.GroupBox1.Location = New System.Drawing.Point(7, 4)
            Me.GroupBox1.Name = CStr(LookupText(1812))
            Me.GroupBox1.Size = New System.Drawing.Size(535, 76)
            Me.GroupBox1.TabIndex = 3
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = CStr(LookupText(15232))
            '
            'SecondCheckBox
            '
            Me.SecondCheckBox.AutoSize = True
            Me.SecondCheckBox.Location = New System.Drawing.Point(185, 50)
            Me.SecondCheckBox.Name = ResourceStrings.StringTable.GetString(15256)
            Me.SecondCheckBox.Size = New System.Drawing.Size(72, 16)
            Me.SecondCheckBox.TabIndex = 4
            Me.SecondCheckBox.Text = CStr(LookupText(15264))
            Me.SecondCheckBox.UseVisualStyleBackColor = True
            '
            'OptionCheckBox2
            '
            Me.OptionCheckBox2.AutoSize = True
            Me.OptionCheckBox2.Location = New System.Drawing.Point(7, 50)
            Me.OptionCheckBox2.Name = CStr(LookupText(15276))
            Me.OptionCheckBox2.Size = New System.Drawing.Size(96, 16)
            Me.OptionCheckBox2.TabIndex = 2
            Me.OptionCheckBox2.Text = CStr(LookupText(15286))
            Me.OptionCheckBox2.UseVisualStyleBackColor = True
            '
            'Button4
            '
            Me.Button4.Location = New System.Drawing.Point(449, 18)
            Me.Button4.Name = CStr(LookupText(15302))
            Me.Button4.Size = New System.Drawing.Size(81, 26)
            Me.Button4.TabIndex = 1
            Me.Button4.Text = ResourceStrings.StringTable.GetString(15320)
            Me.Button4.UseVisualStyleBackColor = True
            '
            'DataTextBox
            '
            Me.DataTextBox.Location = New System.Drawing.Point(7, 19)
            Me.DataTextBox.Name = CStr(LookupText(15342))
            Me.DataTextBox.Size = New System.Drawing.Size(439, 21)
            Me.DataTextBox.TabIndex = 0
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(16, 415)
            Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
            Me.Label1.Size = New System.Drawing.Size(269, 12)
            Me.Label1.TabIndex = 4
            Me.Label1.Text = ResourceStrings.StringTable.GetString(15352)
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.Label2)
            Me.GroupBox2.Controls.Add(Me.TypeComboBox)
            Me.GroupBox2.Location = New System.Drawing.Point(6, 87)
            Me.GroupBox2.Name = ResourceStrings.StringTable.GetString(1942)
            Me.GroupBox2.Size = New System.Drawing.Size(535, 50)
            Me.GroupBox2.TabIndex = 5
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = ResourceStrings.StringTable.GetString(15400)
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(160, 24)
            Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
            Me.Label2.Size = New System.Drawing.Size(359, 12)
            Me.Label2.TabIndex = 5
            Me.Label2.Text = ResourceStrings.StringTable.GetString(15424)
            '
            'TypeComboBox
            '
            Me.TypeComboBox.FormattingEnabled = True
            Me.TypeComboBox.Items.AddRange(New Object() {ResourceStrings.StringTable.GetString(15508), ResourceStrings.StringTable.GetString(15520), ResourceStrings.StringTable.GetString(15532), LookupText(15550), LookupText(15566)})
            Me.TypeComboBox.Location = New System.Drawing.Point(7, 21)
            Me.TypeComboBox.Name = ResourceStrings.StringTable.GetString(15580)
            Me.TypeComboBox.Size = New System.Drawing.Size(131, 20)
            Me.TypeComboBox.TabIndex = 0
            '
            'GroupBox3
            '
            Me.GroupBox3.Controls.Add(Me.Button5)
            Me.GroupBox3.Controls.Add(Me.ValueTextBox)
            Me.GroupBox3.Location = New System.Drawing.Point(6, 143)
            Me.GroupBox3.Name = ResourceStrings.StringTable.GetString(15588)
            Me.GroupBox3.Size = New System.Drawing.Size(535, 50)
            Me.GroupBox3.TabIndex = 6
            Me.GroupBox3.TabStop = False
            Me.GroupBox3.Text = ResourceStrings.StringTable.GetString(15610)
            '
            'Button5
            '
            Me.Button5.Location = New System.Drawing.Point(449, 18)
            Me.Button5.Name = ResourceStrings.StringTable.GetString(15634)
            Me.Button5.Size = New System.Drawing.Size(81, 26)
            Me.Button5.TabIndex = 1
            Me.Button5.Text = ResourceStrings.StringTable.GetString(15652)
            Me.Button5.UseVisualStyleBackColor = True
            '
            'ValueTextBox
            '
            Me.ValueTextBox.Location = New System.Drawing.Point(7, 21)
            Me.ValueTextBox.Name = CStr(LookupText(15674))
            Me.ValueTextBox.Size = New System.Drawing.Size(439, 21)
            Me.ValueTextBox.TabIndex = 0
            '
            'GroupBox4
            '
            Me.GroupBox4.Controls.Add(Me.FolderCheckBox)
            Me.GroupBox4.Controls.Add(Me.SecondRadio)
            Me.GroupBox4.Controls.Add(Me.FirstRadio)
            Me.GroupBox4.Controls.Add(Me.group1)
            Me.GroupBox4.Controls.Add(Me.group2)
            Me.GroupBox4.Location = New System.Drawing.Point(4, 200)
            Me.GroupBox4.Name = CStr(LookupText(15682))
            Me.GroupBox4.Size = New System.Drawing.Size(538, 197)
            Me.GroupBox4.TabIndex = 7
            Me.GroupBox4.TabStop = False
            Me.GroupBox4.Text = ResourceStrings.StringTable.GetString(15704)
            '
            'FolderCheckBox
            '
            Me.FolderCheckBox.AutoSize = True
            ColourSetter.Bind(Me.FolderCheckBox, ColourTable.Bind(ColourTable.ControlTextColor), ColourSetter.ForeColor)
            Me.FolderCheckBox.Location = New System.Drawing.Point(10, 27)
            Me.FolderCheckBox.Name = ResourceStrings.StringTable.GetString(15760)
            Me.FolderCheckBox.Size = New System.Drawing.Size(330, 16)
            Me.FolderCheckBox.TabIndex = 10
            Me.FolderCheckBox.Text = ResourceStrings.StringTable.GetString(15776)
            Me.FolderCheckBox.UseVisualStyleBackColor = True
            '
            'SecondRadio
            '
            Me.SecondRadio.AutoSize = True
            Me.SecondRadio.Location = New System.Drawing.Point(10, 138)
            Me.SecondRadio.Name = CStr(LookupText(2244))
            Me.SecondRadio.Size = New System.Drawing.Size(227, 16)
            Me.SecondRadio.TabIndex = 9
            Me.SecondRadio.Text = ResourceStrings.StringTable.GetString(15832)
            Me.SecondRadio.UseVisualStyleBackColor = True
            '
            'FirstRadio
            '
            Me.FirstRadio.AutoSize = True
            Me.FirstRadio.Checked = True
            Me.FirstRadio.Location = New System.Drawing.Point(10, 56)
            Me.FirstRadio.Name = ResourceStrings.StringTable.GetString(2072)
            Me.FirstRadio.Size = New System.Drawing.Size(143, 16)
            Me.FirstRadio.TabIndex = 7
            Me.FirstRadio.TabStop = True
            Me.FirstRadio.Text = CStr(LookupText(15870))
            Me.FirstRadio.UseVisualStyleBackColor = True
            '
            'group1
            '
            Me.group1.Controls.Add(Me.Label4)
            Me.group1.Controls.Add(Me.NameTextBox)
            Me.group1.Controls.Add(Me.Label3)
            Me.group1.Location = New System.Drawing.Point(28, 69)
            Me.group1.Name = CStr(LookupText(15894))
            Me.group1.Size = New System.Drawing.Size(503, 63)
            Me.group1.TabIndex = 8
            Me.group1.TabStop = False
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(17, 43)
            Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
            Me.Label4.Size = New System.Drawing.Size(293, 12)
            Me.Label4.TabIndex = 6
            Me.Label4.Text = ResourceStrings.StringTable.GetString(15910)
            '
            'NameTextBox
            '
            Me.NameTextBox.Location = New System.Drawing.Point(91, 14)
            Me.NameTextBox.Name = ResourceStrings.StringTable.GetString(15974)
            Me.NameTextBox.Size = New System.Drawing.Size(406, 21)
            Me.NameTextBox.TabIndex = 1
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(17, 19)
            Me.Label3.Name = ResourceStrings.StringTable.GetString(2142)
            Me.Label3.Size = New System.Drawing.Size(65, 12)
            Me.Label3.TabIndex = 0
            Me.Label3.Text = CStr(LookupText(15984))
            '
            'group2
            '
            Me.group2.Controls.Add(Me.OptionCheckBox)
            Me.group2.Controls.Add(Me.RadioButton1)
            Me.group2.Controls.Add(Me.RadioButton2)
            Me.group2.Controls.Add(Me.ThirdCheckBox)
            Me.group2.Enabled = False
            Me.group2.Location = New System.Drawing.Point(28, 151)
            Me.group2.Name = CStr(LookupText(15998))
            Me.group2.Size = New System.Drawing.Size(501, 42)
            Me.group2.TabIndex = 6
            Me.group2.TabStop = False
            '
            'OptionCheckBox
            '
            Me.OptionCheckBox.AutoSize = True
            Me.OptionCheckBox.Checked = True
            Me.OptionCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
            Me.OptionCheckBox.Location = New System.Drawing.Point(397, 15)
            Me.OptionCheckBox.Name = ResourceStrings.StringTable.GetString(16014)
            Me.OptionCheckBox.Size = New System.Drawing.Size(96, 16)
            Me.OptionCheckBox.TabIndex = 5
            Me.OptionCheckBox.Text = CStr(LookupText(16026))
            Me.OptionCheckBox.UseVisualStyleBackColor = True
            '
            'RadioButton1
            '
            Me.RadioButton1.AutoSize = True
            Me.RadioButton1.Checked = True
            Me.RadioButton1.Location = New System.Drawing.Point(17, 16)
            Me.RadioButton1.Name = CStr(LookupText(1898))
            Me.RadioButton1.Size = New System.Drawing.Size(95, 16)
            Me.RadioButton1.TabIndex = 4
            Me.RadioButton1.TabStop = True
            Me.RadioButton1.Text = ResourceStrings.StringTable.GetString(16042)
            Me.RadioButton1.UseVisualStyleBackColor = True
            '
            'RadioButton2
            '
            Me.RadioButton2.AutoSize = True
            Me.RadioButton2.Location = New System.Drawing.Point(120, 15)
            Me.RadioButton2.Name = ResourceStrings.StringTable.GetString(1852)
            Me.RadioButton2.Size = New System.Drawing.Size(83, 16)
            Me.RadioButton2.TabIndex = 5
            Me.RadioButton2.Text = CStr(LookupText(16058))
            Me.RadioButton2.UseVisualStyleBackColor = True
            '
            'ThirdCheckBox
            '
            Me.ThirdCheckBox.AutoSize = True
            Me.ThirdCheckBox.Location = New System.Drawing.Point(215, 15)
            Me.ThirdCheckBox.Name = CStr(LookupText(16072))
            Me.ThirdCheckBox.Size = New System.Drawing.Size(168, 16)
            Me.ThirdCheckBox.TabIndex = 3
            Me.ThirdCheckBox.Text = ResourceStrings.StringTable.GetString(16080)
            Me.ThirdCheckBox.UseVisualStyleBackColor = True
            '
            'ProgressBar1
            '
            Me.ProgressBar1.Location = New System.Drawing.Point(3, 400)
            Me.ProgressBar1.Name = CStr(LookupText(10042))
            Me.ProgressBar1.Size = New System.Drawing.Size(537, 8)
            Me.ProgressBar1.TabIndex = 31
            Me.ProgressBar1.Visible = False
            '
            'CopyMatchingFilesForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.Button3
            Me.ClientSize = New System.Drawing.Size(547, 471)
            Me.Controls.Add(Me.ProgressBar1)
            Me.Controls.Add(Me.GroupBox4)
            Me.Controls.Add(Me.GroupBox3)
            Me.Controls.Add(Me.GroupBox2)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.GroupBox1)
            Me.Controls.Add(Me.Button3)
            Me.Controls.Add(Me.Button2)
            Me.Controls.Add(Me.Button1)
            CursorSetter.Bind(Me, CursorLookup.Bind(CursorLookup.HandCursor), CursorSetter.Cursor)
            Me.MaximizeBox = False
            Me.Name = ResourceStrings.StringTable.GetString(16108)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = CStr(LookupText(16122))
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.GroupBox3.ResumeLayout(False)
            Me.GroupBox3.PerformLayout()
            Me.GroupBox4.ResumeLayout(False)
            Me.GroupBox4.PerformLayout()
            Me.group1.ResumeLayout(False)
            Me.group1.PerformLayout()
            Me.group2.ResumeLayout(False)
            Me.group2.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
    End Class
End Namespace
