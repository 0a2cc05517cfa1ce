Namespace EXCEL必备工具箱
Partial Class AmountTextToNumberForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Fw2 = New System.Windows.Forms.RadioButton()
        Me.Fw1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComXS = New System.Windows.Forms.ComboBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.chkQFW = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioOption3 = New System.Windows.Forms.RadioButton()
        Me.RadioOption1 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(126, 210)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 32)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "添加新页"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(254, 210)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 32)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "删部分"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(346, 210)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 32)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "开始手动"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Fw2)
        Me.GroupBox1.Controls.Add(Me.Fw1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(425, 42)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Fw2
        '
        Me.Fw2.AutoSize = True
        Me.Fw2.Location = New System.Drawing.Point(207, 16)
        Me.Fw2.Name = "FW2"
        Me.Fw2.Size = New System.Drawing.Size(95, 16)
        Me.Fw2.TabIndex = 2
        Me.Fw2.Text = "自己想添加工具"
        Me.Fw2.UseVisualStyleBackColor = True
        '
        'Fw1
        '
        Me.Fw1.AutoSize = True
        Me.Fw1.Checked = True
        Me.Fw1.Location = New System.Drawing.Point(78, 17)
        Me.Fw1.Name = "FW1"
        Me.Fw1.Size = New System.Drawing.Size(83, 16)
        Me.Fw1.TabIndex = 1
        Me.Fw1.TabStop = True
        Me.Fw1.Text = "全包工具箱"
        Me.Fw1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "输出文件名"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComXS)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.chkQFW)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(425, 49)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "色彩"
        '
        'ComXS
        '
        Me.ComXS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComXS.FormattingEnabled = True
        Me.ComXS.Items.AddRange(New Object() {"水墨黑白", "青绿山水", "金碧辉煌", "水墨山水", "水墨樱桃", "水墨情愁", "水墨鲜花", "水墨美女", "水墨儿童", "水墨老虎"})
        Me.ComXS.Location = New System.Drawing.Point(201, 19)
        Me.ComXS.Name = "ComXS"
        Me.ComXS.Size = New System.Drawing.Size(67, 20)
        Me.ComXS.TabIndex = 3
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(101, 21)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton2.TabIndex = 5
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "用图片生成图片"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'chkQFW
        '
        Me.chkQFW.AutoSize = True
        Me.chkQFW.Checked = True
        Me.chkQFW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQFW.Location = New System.Drawing.Point(305, 22)
        Me.chkQFW.Name = "chkQFW"
        Me.chkQFW.Size = New System.Drawing.Size(108, 16)
        Me.chkQFW.TabIndex = 0
        Me.chkQFW.Text = "启用色彩"
        Me.chkQFW.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(22, 21)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "6:4:4"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(419, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "先选色彩，再选风格。如分歧，风格为先，色彩辅助。工具箱中的图片是用内置ai制作"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Yellow
        Me.Button4.Location = New System.Drawing.Point(7, 210)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(86, 32)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "全部手动"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(7, 152)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(425, 10)
        Me.ProgressBar1.TabIndex = 7
        Me.ProgressBar1.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioOption3)
        Me.GroupBox3.Controls.Add(Me.RadioOption1)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 102)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(425, 48)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "智能工具：先选一个工具做2~3张图片，再开始全套工具制作"
        '
        'RadioOption3
        '
        Me.RadioOption3.AutoSize = True
        Me.RadioOption3.Checked = True
        Me.RadioOption3.ForeColor = System.Drawing.Color.Blue
        Me.RadioOption3.Location = New System.Drawing.Point(208, 21)
        Me.RadioOption3.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioOption3.Name = "WZ2"
        Me.RadioOption3.Size = New System.Drawing.Size(119, 16)
        Me.RadioOption3.TabIndex = 0
        Me.RadioOption3.TabStop = True
        Me.RadioOption3.Text = "上传参考图片文件"
        Me.RadioOption3.UseVisualStyleBackColor = True
        '
        'RadioOption1
        '
        Me.RadioOption1.AutoSize = True
        Me.RadioOption1.ForeColor = System.Drawing.Color.Blue
        Me.RadioOption1.Location = New System.Drawing.Point(20, 21)
        Me.RadioOption1.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioOption1.Name = "WZ1"
        Me.RadioOption1.Size = New System.Drawing.Size(119, 16)
        Me.RadioOption1.TabIndex = 0
        Me.RadioOption1.Text = "简单说出你的要求"
        Me.RadioOption1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(257, 12)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "在宏（不是工具箱）属性处，可以更改工具形象和人物长相"
        '
        'AmountTextToNumberForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 247)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.ForeColor = System.Drawing.Color.Blue
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TYSZ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "图片设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Fw2 As System.Windows.Forms.RadioButton
    Friend WithEvents Fw1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComXS As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents chkQFW As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioOption3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioOption1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
End Namespace
