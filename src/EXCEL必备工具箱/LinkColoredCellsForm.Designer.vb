Namespace EXCEL必备工具箱
Partial Class LinkColoredCellsForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents YS As System.Windows.Forms.PictureBox
    Friend WithEvents RadioFold As System.Windows.Forms.RadioButton
    Friend WithEvents Radiofiles As System.Windows.Forms.RadioButton
    Friend WithEvents chkGS As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Czml As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.YS = New System.Windows.Forms.PictureBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.C1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.L3 = New System.Windows.Forms.Label()
        Me.L2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.L1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.chkGS = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.RadioFold = New System.Windows.Forms.RadioButton()
        Me.Radiofiles = New System.Windows.Forms.RadioButton()
        Me.Czml = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.YS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(58, 345)
        Me.Command1.Margin = New System.Windows.Forms.Padding(2)
        Me.Command1.Name = DirectCast(LookupText(87080), String)
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(100, 31)
        Me.Command1.TabIndex = 12
        Me.Command1.Text = ResourceStrings.StringTable.GetString(629696)
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = DirectCast(LookupText(2142), String)
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(590, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = ResourceStrings.StringTable.GetString(629716)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font(DirectCast(LookupText(5902), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(26, 64)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(473, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = ResourceStrings.StringTable.GetString(629810)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(577, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = DirectCast(LookupText(629894), String)
        '
        'Frame1
        '
        Me.Frame1.AutoSize = True
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 7)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame1.Name = DirectCast(LookupText(10698), String)
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(604, 90)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        Me.Frame1.Text = ResourceStrings.StringTable.GetString(629986)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(161, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = ResourceStrings.StringTable.GetString(630022)
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.YS)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(9, 92)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame2.Name = ResourceStrings.StringTable.GetString(10976)
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(603, 40)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        '
        'YS
        '
        Me.YS.BackColor = System.Drawing.SystemColors.Control
        Me.YS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YS.Cursor = System.Windows.Forms.Cursors.Default
        Me.YS.Location = New System.Drawing.Point(185, 12)
        Me.YS.Margin = New System.Windows.Forms.Padding(2)
        Me.YS.Name = ResourceStrings.StringTable.GetString(25516)
        Me.YS.Size = New System.Drawing.Size(405, 22)
        Me.YS.TabIndex = 8
        Me.YS.TabStop = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(479, 345)
        Me.Command2.Margin = New System.Windows.Forms.Padding(2)
        Me.Command2.Name = ResourceStrings.StringTable.GetString(87060)
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(84, 31)
        Me.Command2.TabIndex = 13
        Me.Command2.Text = DirectCast(LookupText(6566), String)
        Me.Command2.UseVisualStyleBackColor = False
        '
        'C1
        '
        Me.C1.AutoSize = True
        Me.C1.BackColor = System.Drawing.SystemColors.Control
        Me.C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C1.Location = New System.Drawing.Point(6, 15)
        Me.C1.Margin = New System.Windows.Forms.Padding(2)
        Me.C1.Name = DirectCast(LookupText(10812), String)
        Me.C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.C1.Size = New System.Drawing.Size(192, 16)
        Me.C1.TabIndex = 9
        Me.C1.Text = DirectCast(LookupText(630054), String)
        Me.C1.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(207, 17)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = ResourceStrings.StringTable.GetString(1990)
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(389, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = ResourceStrings.StringTable.GetString(630086)
        '
        'L3
        '
        Me.L3.BackColor = System.Drawing.SystemColors.Control
        Me.L3.Cursor = System.Windows.Forms.Cursors.Default
        Me.L3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.L3.Location = New System.Drawing.Point(87, 61)
        Me.L3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L3.Name = ResourceStrings.StringTable.GetString(17936)
        Me.L3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L3.Size = New System.Drawing.Size(510, 17)
        Me.L3.TabIndex = 17
        '
        'L2
        '
        Me.L2.BackColor = System.Drawing.SystemColors.Control
        Me.L2.Cursor = System.Windows.Forms.Cursors.Default
        Me.L2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.L2.Location = New System.Drawing.Point(87, 39)
        Me.L2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L2.Name = DirectCast(LookupText(17820), String)
        Me.L2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L2.Size = New System.Drawing.Size(504, 17)
        Me.L2.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 61)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = ResourceStrings.StringTable.GetString(3318)
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = DirectCast(LookupText(630156), String)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 42)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = ResourceStrings.StringTable.GetString(3380)
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = DirectCast(LookupText(630172), String)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 19)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = DirectCast(LookupText(3866), String)
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = DirectCast(LookupText(630186), String)
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.L3)
        Me.Frame4.Controls.Add(Me.L2)
        Me.Frame4.Controls.Add(Me.L1)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 247)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame4.Name = ResourceStrings.StringTable.GetString(243520)
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(604, 84)
        Me.Frame4.TabIndex = 17
        Me.Frame4.TabStop = False
        Me.Frame4.Text = ResourceStrings.StringTable.GetString(526020)
        '
        'L1
        '
        Me.L1.BackColor = System.Drawing.SystemColors.Control
        Me.L1.Cursor = System.Windows.Forms.Cursors.Default
        Me.L1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.L1.Location = New System.Drawing.Point(88, 17)
        Me.L1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L1.Name = ResourceStrings.StringTable.GetString(109554)
        Me.L1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L1.Size = New System.Drawing.Size(503, 17)
        Me.L1.TabIndex = 15
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.LinkLabel1)
        Me.Frame3.Controls.Add(Me.chkGS)
        Me.Frame3.Controls.Add(Me.C1)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(9, 179)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame3.Name = DirectCast(LookupText(11062), String)
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(603, 63)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = ResourceStrings.StringTable.GetString(630200)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(380, 40)
        Me.LinkLabel1.Name = DirectCast(LookupText(1188), String)
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 12
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = ResourceStrings.StringTable.GetString(355194)
        '
        'chkGS
        '
        Me.chkGS.AutoSize = True
        Me.chkGS.Location = New System.Drawing.Point(7, 39)
        Me.chkGS.Name = ResourceStrings.StringTable.GetString(630216)
        Me.chkGS.Size = New System.Drawing.Size(360, 16)
        Me.chkGS.TabIndex = 11
        Me.chkGS.Text = ResourceStrings.StringTable.GetString(630230)
        Me.chkGS.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(269, 345)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = DirectCast(LookupText(1710), String)
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(84, 31)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = ResourceStrings.StringTable.GetString(5988)
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.RadioFold)
        Me.GroupBox6.Controls.Add(Me.Radiofiles)
        Me.GroupBox6.Controls.Add(Me.Czml)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 129)
        Me.GroupBox6.Name = ResourceStrings.StringTable.GetString(11418)
        Me.GroupBox6.Size = New System.Drawing.Size(603, 43)
        Me.GroupBox6.TabIndex = 25
        Me.GroupBox6.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 20)
        Me.Label17.Name = ResourceStrings.StringTable.GetString(101846)
        Me.Label17.Size = New System.Drawing.Size(89, 12)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = DirectCast(LookupText(93398), String)
        '
        'RadioFold
        '
        Me.RadioFold.AutoSize = True
        Me.RadioFold.Location = New System.Drawing.Point(301, 18)
        Me.RadioFold.Name = ResourceStrings.StringTable.GetString(39036)
        Me.RadioFold.Size = New System.Drawing.Size(83, 16)
        Me.RadioFold.TabIndex = 3
        Me.RadioFold.Text = ResourceStrings.StringTable.GetString(22986)
        Me.RadioFold.UseVisualStyleBackColor = True
        '
        'Radiofiles
        '
        Me.Radiofiles.AutoSize = True
        Me.Radiofiles.Checked = True
        Me.Radiofiles.Location = New System.Drawing.Point(164, 18)
        Me.Radiofiles.Name = DirectCast(LookupText(39058), String)
        Me.Radiofiles.Size = New System.Drawing.Size(95, 16)
        Me.Radiofiles.TabIndex = 2
        Me.Radiofiles.TabStop = True
        Me.Radiofiles.Text = DirectCast(LookupText(39082), String)
        Me.Radiofiles.UseVisualStyleBackColor = True
        '
        'Czml
        '
        Me.Czml.AutoSize = True
        Me.Czml.Enabled = False
        Me.Czml.Location = New System.Drawing.Point(390, 19)
        Me.Czml.Name = DirectCast(LookupText(23046), String)
        Me.Czml.Size = New System.Drawing.Size(84, 16)
        Me.Czml.TabIndex = 1
        Me.Czml.Text = ResourceStrings.StringTable.GetString(11486)
        Me.Czml.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 333)
        Me.ProgressBar1.Name = ResourceStrings.StringTable.GetString(10042)
        Me.ProgressBar1.Size = New System.Drawing.Size(603, 10)
        Me.ProgressBar1.TabIndex = 26
        Me.ProgressBar1.Visible = False
        '
        'LinkColoredCellsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(616, 382)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.StringTable.GetString(630292)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(630304)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.YS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
