Namespace EXCEL必备工具箱
Partial Public Class RandomGroupingForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CountInput = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TotalSplitRadio = New System.Windows.Forms.RadioButton()
        Me.SheetSplitRadio = New System.Windows.Forms.RadioButton()
        Me.GroupTJ = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.RadioTDTJ = New System.Windows.Forms.RadioButton()
        Me.RadioCJ = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TotalCheckBox = New System.Windows.Forms.CheckBox()
        Me.ZeroDataCheckBox = New System.Windows.Forms.CheckBox()
        Me.CrossCheckBox = New System.Windows.Forms.CheckBox()
        Me.SheetCheckBox = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PartCheckBox = New System.Windows.Forms.CheckBox()
        Me.TotalCrossCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1.SuspendLayout()
        CType(Me.CountInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupTJ.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(20, 564)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
        Me.Button1.Size = New System.Drawing.Size(146, 60)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = ResourceStrings.StringTable.GetString(8620)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(368, 564)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = CStr(GetLocalizedText(1744))
        Me.Button2.Size = New System.Drawing.Size(146, 60)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = ResourceStrings.StringTable.GetString(5988)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(584, 564)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = ResourceStrings.StringTable.GetString(1778)
        Me.Button3.Size = New System.Drawing.Size(146, 60)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = ResourceStrings.StringTable.GetString(6566)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CountInput)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(716, 80)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(286, 34)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
        Me.Label2.Size = New System.Drawing.Size(58, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = CStr(GetLocalizedText(31578))
        '
        'CountInput
        '
        Me.CountInput.Location = New System.Drawing.Point(160, 28)
        Me.CountInput.Margin = New System.Windows.Forms.Padding(4)
        Me.CountInput.Maximum = New Decimal(New Integer() {90000, 0, 0, 0})
        Me.CountInput.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.CountInput.Name = CStr(GetLocalizedText(31586))
        Me.CountInput.Size = New System.Drawing.Size(120, 35)
        Me.CountInput.TabIndex = 1
        Me.CountInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CountInput.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = CStr(GetLocalizedText(31600))
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TotalSplitRadio)
        Me.GroupBox2.Controls.Add(Me.SheetSplitRadio)
        Me.GroupBox2.Controls.Add(Me.GroupTJ)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 111)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = CStr(GetLocalizedText(1942))
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(716, 179)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = CStr(GetLocalizedText(31614))
        '
        'TotalSplitRadio
        '
        Me.TotalSplitRadio.AutoSize = True
        Me.TotalSplitRadio.Location = New System.Drawing.Point(372, 44)
        Me.TotalSplitRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.TotalSplitRadio.Name = CStr(GetLocalizedText(31628))
        Me.TotalSplitRadio.Size = New System.Drawing.Size(161, 28)
        Me.TotalSplitRadio.TabIndex = 1
        Me.TotalSplitRadio.Text = ResourceStrings.StringTable.GetString(31640)
        Me.TotalSplitRadio.UseVisualStyleBackColor = True
        '
        'SheetSplitRadio
        '
        Me.SheetSplitRadio.AutoSize = True
        Me.SheetSplitRadio.Checked = True
        Me.SheetSplitRadio.Location = New System.Drawing.Point(28, 48)
        Me.SheetSplitRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.SheetSplitRadio.Name = CStr(GetLocalizedText(31654))
        Me.SheetSplitRadio.Size = New System.Drawing.Size(137, 28)
        Me.SheetSplitRadio.TabIndex = 0
        Me.SheetSplitRadio.TabStop = True
        Me.SheetSplitRadio.Text = ResourceStrings.StringTable.GetString(31666)
        Me.SheetSplitRadio.UseVisualStyleBackColor = True
        '
        'GroupTJ
        '
        Me.GroupTJ.Controls.Add(Me.LinkLabel2)
        Me.GroupTJ.Controls.Add(Me.LinkLabel1)
        Me.GroupTJ.Controls.Add(Me.RadioTDTJ)
        Me.GroupTJ.Controls.Add(Me.RadioCJ)
        Me.GroupTJ.Enabled = False
        Me.GroupTJ.Location = New System.Drawing.Point(28, 78)
        Me.GroupTJ.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupTJ.Name = ResourceStrings.StringTable.GetString(31678)
        Me.GroupTJ.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupTJ.Size = New System.Drawing.Size(672, 89)
        Me.GroupTJ.TabIndex = 2
        Me.GroupTJ.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(561, 39)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = CStr(GetLocalizedText(1136))
        Me.LinkLabel2.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel2.TabIndex = 9
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = CStr(GetLocalizedText(11460))
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(225, 41)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = ResourceStrings.StringTable.GetString(1188)
        Me.LinkLabel1.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel1.TabIndex = 8
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = ResourceStrings.StringTable.GetString(11460)
        '
        'RadioTDTJ
        '
        Me.RadioTDTJ.AutoSize = True
        Me.RadioTDTJ.Location = New System.Drawing.Point(344, 37)
        Me.RadioTDTJ.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioTDTJ.Name = ResourceStrings.StringTable.GetString(31696)
        Me.RadioTDTJ.Size = New System.Drawing.Size(209, 28)
        Me.RadioTDTJ.TabIndex = 6
        Me.RadioTDTJ.Text = ResourceStrings.StringTable.GetString(31718)
        Me.RadioTDTJ.UseVisualStyleBackColor = True
        '
        'RadioCJ
        '
        Me.RadioCJ.AutoSize = True
        Me.RadioCJ.Checked = True
        Me.RadioCJ.Location = New System.Drawing.Point(32, 37)
        Me.RadioCJ.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioCJ.Name = CStr(GetLocalizedText(31736))
        Me.RadioCJ.Size = New System.Drawing.Size(185, 28)
        Me.RadioCJ.TabIndex = 4
        Me.RadioCJ.TabStop = True
        Me.RadioCJ.Text = CStr(GetLocalizedText(31754))
        Me.RadioCJ.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TotalCheckBox)
        Me.GroupBox3.Controls.Add(Me.ZeroDataCheckBox)
        Me.GroupBox3.Controls.Add(Me.CrossCheckBox)
        Me.GroupBox3.Controls.Add(Me.SheetCheckBox)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 307)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = ResourceStrings.StringTable.GetString(15588)
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(715, 148)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = ResourceStrings.StringTable.GetString(31770)
        '
        'TotalCheckBox
        '
        Me.TotalCheckBox.AutoSize = True
        Me.TotalCheckBox.Location = New System.Drawing.Point(344, 46)
        Me.TotalCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.TotalCheckBox.Name = ResourceStrings.StringTable.GetString(31784)
        Me.TotalCheckBox.Size = New System.Drawing.Size(258, 28)
        Me.TotalCheckBox.TabIndex = 2
        Me.TotalCheckBox.Text = ResourceStrings.StringTable.GetString(31794)
        Me.TotalCheckBox.UseVisualStyleBackColor = True
        '
        'ZeroDataCheckBox
        '
        Me.ZeroDataCheckBox.AutoSize = True
        Me.ZeroDataCheckBox.Location = New System.Drawing.Point(32, 46)
        Me.ZeroDataCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ZeroDataCheckBox.Name = ResourceStrings.StringTable.GetString(31818)
        Me.ZeroDataCheckBox.Size = New System.Drawing.Size(210, 28)
        Me.ZeroDataCheckBox.TabIndex = 8
        Me.ZeroDataCheckBox.Text = ResourceStrings.StringTable.GetString(31832)
        Me.ZeroDataCheckBox.UseVisualStyleBackColor = True
        '
        'CrossCheckBox
        '
        Me.CrossCheckBox.AutoSize = True
        Me.CrossCheckBox.Location = New System.Drawing.Point(344, 95)
        Me.CrossCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.CrossCheckBox.Name = ResourceStrings.StringTable.GetString(31850)
        Me.CrossCheckBox.Size = New System.Drawing.Size(186, 28)
        Me.CrossCheckBox.TabIndex = 7
        Me.CrossCheckBox.Text = ResourceStrings.StringTable.GetString(31860)
        Me.CrossCheckBox.UseVisualStyleBackColor = True
        '
        'SheetCheckBox
        '
        Me.SheetCheckBox.AutoSize = True
        Me.SheetCheckBox.Location = New System.Drawing.Point(32, 95)
        Me.SheetCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SheetCheckBox.Name = ResourceStrings.StringTable.GetString(31876)
        Me.SheetCheckBox.Size = New System.Drawing.Size(210, 28)
        Me.SheetCheckBox.TabIndex = 1
        Me.SheetCheckBox.Text = CStr(GetLocalizedText(31888))
        Me.SheetCheckBox.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(190, 564)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = ResourceStrings.StringTable.GetString(15302)
        Me.Button4.Size = New System.Drawing.Size(146, 60)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = CStr(GetLocalizedText(21082))
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PartCheckBox
        '
        Me.PartCheckBox.AutoSize = True
        Me.PartCheckBox.Location = New System.Drawing.Point(32, 35)
        Me.PartCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PartCheckBox.Name = CStr(GetLocalizedText(31906))
        Me.PartCheckBox.Size = New System.Drawing.Size(258, 28)
        Me.PartCheckBox.TabIndex = 6
        Me.PartCheckBox.Text = ResourceStrings.StringTable.GetString(31916)
        Me.PartCheckBox.UseVisualStyleBackColor = True
        '
        'TotalCrossCheckBox
        '
        Me.TotalCrossCheckBox.AutoSize = True
        Me.TotalCrossCheckBox.Location = New System.Drawing.Point(376, 36)
        Me.TotalCrossCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.TotalCrossCheckBox.Name = CStr(GetLocalizedText(31938))
        Me.TotalCrossCheckBox.Size = New System.Drawing.Size(258, 28)
        Me.TotalCrossCheckBox.TabIndex = 7
        Me.TotalCrossCheckBox.Text = ResourceStrings.StringTable.GetString(31952)
        Me.TotalCrossCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PartCheckBox)
        Me.GroupBox4.Controls.Add(Me.TotalCrossCheckBox)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 454)
        Me.GroupBox4.Name = ResourceStrings.StringTable.GetString(15682)
        Me.GroupBox4.Size = New System.Drawing.Size(715, 87)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 548)
        Me.ProgressBar1.Name = CStr(GetLocalizedText(10042))
        Me.ProgressBar1.Size = New System.Drawing.Size(715, 9)
        Me.ProgressBar1.TabIndex = 11
        Me.ProgressBar1.Visible = False
        '
        'RandomGroupingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(741, 629)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(CursorLookup.Bind(CursorLookup.HandCursor), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = ResourceStrings.StringTable.GetString(31974)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(31982)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.CountInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupTJ.ResumeLayout(False)
        Me.GroupTJ.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
