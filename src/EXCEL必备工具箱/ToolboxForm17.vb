Namespace EXCEL必备工具箱
Partial Class ToolboxForm17
    Inherits System.Windows.Forms.Form

#Region "Windows 窗体设计器生成的代码"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BJFA = New System.Windows.Forms.CheckBox
        Me.BJDX = New System.Windows.Forms.CheckBox
        Me.SJTSB = New System.Windows.Forms.CheckBox
        Me.ZDSX = New System.Windows.Forms.CheckBox
        Me.SCH = New System.Windows.Forms.CheckBox
        Me.SCL = New System.Windows.Forms.CheckBox
        Me.PX = New System.Windows.Forms.CheckBox
        Me.CRCLJ = New System.Windows.Forms.CheckBox
        Me.CRH = New System.Windows.Forms.CheckBox
        Me.CRL = New System.Windows.Forms.CheckBox
        Me.HGS = New System.Windows.Forms.CheckBox
        Me.LGS = New System.Windows.Forms.CheckBox
        Me.DYG = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RadioThis = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.RadioFold = New System.Windows.Forms.RadioButton
        Me.Radiofiles = New System.Windows.Forms.RadioButton
        Me.Czml = New System.Windows.Forms.CheckBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, -9)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(928, 114)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 31)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = ""
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Enabled = False
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Text1.Location = New System.Drawing.Point(204, 71)
        Me.Text1.Margin = New System.Windows.Forms.Padding(4)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(410, 35)
        Me.Text1.TabIndex = 9
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(24, 77)
        Me.Check1.Margin = New System.Windows.Forms.Padding(4)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(162, 28)
        Me.Check1.TabIndex = 8
        Me.Check1.Text = "禁用自动保存"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(387, 27)
        Me.Option2.Margin = New System.Windows.Forms.Padding(4)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(281, 28)
        Me.Option2.TabIndex = 7
        Me.Option2.TabStop = True
        Me.Option2.Text = "全部（文件及文件夹）"
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(202, 27)
        Me.Option1.Margin = New System.Windows.Forms.Padding(4)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(161, 28)
        Me.Option1.TabIndex = 6
        Me.Option1.TabStop = True
        Me.Option1.Text = "仅文件"
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(750, 568)
        Me.Command3.Margin = New System.Windows.Forms.Padding(4)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(158, 60)
        Me.Command3.TabIndex = 14
        Me.Command3.Text = "退出"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(248, 568)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(184, 60)
        Me.Command2.TabIndex = 13
        Me.Command2.Tag = ""
        Me.Command2.Text = "打包安装程序"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(56, 568)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(184, 60)
        Me.Command1.TabIndex = 12
        Me.Command1.Tag = ""
        Me.Command1.Text = "生成EXE"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(26, 481)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(862, 72)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "当前版本：V19.6 （与3-1最新版.xlsm配套使用）"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 439)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "选中后，开始创建项目"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BJFA)
        Me.GroupBox1.Controls.Add(Me.BJDX)
        Me.GroupBox1.Controls.Add(Me.SJTSB)
        Me.GroupBox1.Controls.Add(Me.ZDSX)
        Me.GroupBox1.Controls.Add(Me.SCH)
        Me.GroupBox1.Controls.Add(Me.SCL)
        Me.GroupBox1.Controls.Add(Me.PX)
        Me.GroupBox1.Controls.Add(Me.CRCLJ)
        Me.GroupBox1.Controls.Add(Me.CRH)
        Me.GroupBox1.Controls.Add(Me.CRL)
        Me.GroupBox1.Controls.Add(Me.HGS)
        Me.GroupBox1.Controls.Add(Me.LGS)
        Me.GroupBox1.Controls.Add(Me.DYG)
        Me.GroupBox1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 203)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(928, 206)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "文件批处理"
        '
        'BJFA
        '
        Me.BJFA.AutoSize = True
        Me.BJFA.Cursor = System.Windows.Forms.Cursors.Default
        Me.BJFA.Location = New System.Drawing.Point(746, 150)
        Me.BJFA.Margin = New System.Windows.Forms.Padding(4)
        Me.BJFA.Name = "BJFA"
        Me.BJFA.Size = New System.Drawing.Size(138, 28)
        Me.BJFA.TabIndex = 5
        Me.BJFA.Text = "批量编辑数字"
        Me.BJFA.UseVisualStyleBackColor = True
        '
        'BJDX
        '
        Me.BJDX.AutoSize = True
        Me.BJDX.Cursor = System.Windows.Forms.Cursors.Default
        Me.BJDX.Location = New System.Drawing.Point(520, 150)
        Me.BJDX.Margin = New System.Windows.Forms.Padding(4)
        Me.BJDX.Name = "BJDX"
        Me.BJDX.Size = New System.Drawing.Size(138, 28)
        Me.BJDX.TabIndex = 5
        Me.BJDX.Text = "批量压缩gif图"
        Me.BJDX.UseVisualStyleBackColor = True
        '
        'SJTSB
        '
        Me.SJTSB.AutoSize = True
        Me.SJTSB.Cursor = System.Windows.Forms.Cursors.Default
        Me.SJTSB.Location = New System.Drawing.Point(280, 150)
        Me.SJTSB.Margin = New System.Windows.Forms.Padding(4)
        Me.SJTSB.Name = "SJTSB"
        Me.SJTSB.Size = New System.Drawing.Size(210, 28)
        Me.SJTSB.TabIndex = 5
        Me.SJTSB.Text = "随机图水印"
        Me.SJTSB.UseVisualStyleBackColor = True
        '
        'ZDSX
        '
        Me.ZDSX.AutoSize = True
        Me.ZDSX.Cursor = System.Windows.Forms.Cursors.Default
        Me.ZDSX.Location = New System.Drawing.Point(20, 150)
        Me.ZDSX.Margin = New System.Windows.Forms.Padding(4)
        Me.ZDSX.Name = "ZDSX"
        Me.ZDSX.Size = New System.Drawing.Size(186, 28)
        Me.ZDSX.TabIndex = 4
        Me.ZDSX.Text = "指定顺序"
        Me.ZDSX.UseVisualStyleBackColor = True
        '
        'SCH
        '
        Me.SCH.AutoSize = True
        Me.SCH.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCH.Location = New System.Drawing.Point(520, 92)
        Me.SCH.Margin = New System.Windows.Forms.Padding(4)
        Me.SCH.Name = "SCH"
        Me.SCH.Size = New System.Drawing.Size(114, 28)
        Me.SCH.TabIndex = 3
        Me.SCH.Text = "删除指定字符串"
        Me.SCH.UseVisualStyleBackColor = True
        '
        'SCL
        '
        Me.SCL.AutoSize = True
        Me.SCL.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCL.Location = New System.Drawing.Point(280, 94)
        Me.SCL.Margin = New System.Windows.Forms.Padding(4)
        Me.SCL.Name = "SCL"
        Me.SCL.Size = New System.Drawing.Size(114, 28)
        Me.SCL.TabIndex = 2
        Me.SCL.Text = "添加"
        Me.SCL.UseVisualStyleBackColor = True
        '
        'PX
        '
        Me.PX.AutoSize = True
        Me.PX.Cursor = System.Windows.Forms.Cursors.Default
        Me.PX.Location = New System.Drawing.Point(746, 36)
        Me.PX.Margin = New System.Windows.Forms.Padding(4)
        Me.PX.Name = "PX"
        Me.PX.Size = New System.Drawing.Size(90, 28)
        Me.PX.TabIndex = 1
        Me.PX.Text = "为 000 的 gif图"
        Me.PX.UseVisualStyleBackColor = True
        '
        'CRCLJ
        '
        Me.CRCLJ.AutoSize = True
        Me.CRCLJ.Cursor = System.Windows.Forms.Cursors.Default
        Me.CRCLJ.Location = New System.Drawing.Point(746, 94)
        Me.CRCLJ.Margin = New System.Windows.Forms.Padding(4)
        Me.CRCLJ.Name = "CRCLJ"
        Me.CRCLJ.Size = New System.Drawing.Size(162, 28)
        Me.CRCLJ.TabIndex = 1
        Me.CRCLJ.Text = "插入触发进位符"
        Me.CRCLJ.UseVisualStyleBackColor = True
        '
        'CRH
        '
        Me.CRH.AutoSize = True
        Me.CRH.Cursor = System.Windows.Forms.Cursors.Default
        Me.CRH.Location = New System.Drawing.Point(148, 92)
        Me.CRH.Margin = New System.Windows.Forms.Padding(4)
        Me.CRH.Name = "CRH"
        Me.CRH.Size = New System.Drawing.Size(114, 28)
        Me.CRH.TabIndex = 1
        Me.CRH.Text = "查找"
        Me.CRH.UseVisualStyleBackColor = True
        '
        'CRL
        '
        Me.CRL.AutoSize = True
        Me.CRL.Cursor = System.Windows.Forms.Cursors.Default
        Me.CRL.Location = New System.Drawing.Point(20, 92)
        Me.CRL.Margin = New System.Windows.Forms.Padding(4)
        Me.CRL.Name = "CRL"
        Me.CRL.Size = New System.Drawing.Size(114, 28)
        Me.CRL.TabIndex = 1
        Me.CRL.Text = "插入"
        Me.CRL.UseVisualStyleBackColor = True
        '
        'HGS
        '
        Me.HGS.AutoSize = True
        Me.HGS.Cursor = System.Windows.Forms.Cursors.Default
        Me.HGS.Location = New System.Drawing.Point(520, 40)
        Me.HGS.Margin = New System.Windows.Forms.Padding(4)
        Me.HGS.Name = "HGS"
        Me.HGS.Size = New System.Drawing.Size(162, 28)
        Me.HGS.TabIndex = 0
        Me.HGS.Text = "行高设置"
        Me.HGS.UseVisualStyleBackColor = True
        '
        'LGS
        '
        Me.LGS.AutoSize = True
        Me.LGS.Cursor = System.Windows.Forms.Cursors.Default
        Me.LGS.Location = New System.Drawing.Point(280, 40)
        Me.LGS.Margin = New System.Windows.Forms.Padding(4)
        Me.LGS.Name = "LGS"
        Me.LGS.Size = New System.Drawing.Size(162, 28)
        Me.LGS.TabIndex = 0
        Me.LGS.Text = "列宽设置"
        Me.LGS.UseVisualStyleBackColor = True
        '
        'DYG
        '
        Me.DYG.AutoSize = True
        Me.DYG.Cursor = System.Windows.Forms.Cursors.Default
        Me.DYG.Location = New System.Drawing.Point(18, 40)
        Me.DYG.Margin = New System.Windows.Forms.Padding(4)
        Me.DYG.Name = "DYG"
        Me.DYG.Size = New System.Drawing.Size(210, 28)
        Me.DYG.TabIndex = 0
        Me.DYG.Text = "递延更改上述命名规则"
        Me.DYG.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(510, 568)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(158, 60)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "操作手册"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioThis)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.RadioFold)
        Me.GroupBox6.Controls.Add(Me.Radiofiles)
        Me.GroupBox6.Controls.Add(Me.Czml)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 107)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Size = New System.Drawing.Size(928, 86)
        Me.GroupBox6.TabIndex = 25
        Me.GroupBox6.TabStop = False
        '
        'RadioThis
        '
        Me.RadioThis.AutoSize = True
        Me.RadioThis.Checked = True
        Me.RadioThis.Location = New System.Drawing.Point(202, 36)
        Me.RadioThis.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioThis.Name = "RadioThis"
        Me.RadioThis.Size = New System.Drawing.Size(137, 28)
        Me.RadioThis.TabIndex = 5
        Me.RadioThis.TabStop = True
        Me.RadioThis.Text = "仅当前子目录"
        Me.RadioThis.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 40)
        Me.Label17.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(178, 24)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "双击打开2步骤项目"
        '
        'RadioFold
        '
        Me.RadioFold.AutoSize = True
        Me.RadioFold.Location = New System.Drawing.Point(574, 36)
        Me.RadioFold.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioFold.Name = "RadioFold"
        Me.RadioFold.Size = New System.Drawing.Size(161, 28)
        Me.RadioFold.TabIndex = 3
        Me.RadioFold.Text = "仅子目录名"
        Me.RadioFold.UseVisualStyleBackColor = True
        '
        'Radiofiles
        '
        Me.Radiofiles.AutoSize = True
        Me.Radiofiles.Location = New System.Drawing.Point(374, 36)
        Me.Radiofiles.Margin = New System.Windows.Forms.Padding(6)
        Me.Radiofiles.Name = "Radiofiles"
        Me.Radiofiles.Size = New System.Drawing.Size(185, 28)
        Me.Radiofiles.TabIndex = 2
        Me.Radiofiles.Text = "仅文件夹"
        Me.Radiofiles.UseVisualStyleBackColor = True
        '
        'Czml
        '
        Me.Czml.AutoSize = True
        Me.Czml.Enabled = False
        Me.Czml.Location = New System.Drawing.Point(749, 38)
        Me.Czml.Margin = New System.Windows.Forms.Padding(6)
        Me.Czml.Name = "Czml"
        Me.Czml.Size = New System.Drawing.Size(162, 28)
        Me.Czml.TabIndex = 1
        Me.Czml.Text = "重置路径"
        Me.Czml.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 414)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(913, 13)
        Me.ProgressBar1.TabIndex = 26
        '
        'JMJM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command3
        Me.ClientSize = New System.Drawing.Size(938, 636)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "JMJM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JMJM"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
End Namespace
