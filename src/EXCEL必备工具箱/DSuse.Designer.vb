Namespace EXCEL必备工具箱
Partial Class DSuse
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''设计器所需的方法 - 不要使用代码编辑器修改
    '''此方法的内容。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DSuse))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkUseVBA = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DScompany = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.UsedTimeLabel = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnCopyCode = New System.Windows.Forms.Button()
        Me.btnRunCode = New System.Windows.Forms.Button()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picSetup = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(CStr(GetObjectFromIndex(5902)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
        Me.Label1.Size = New System.Drawing.Size(210, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ResourceStrings.StringTable.GetString(5910)
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(396, 562)
        Me.btnStart.Margin = New System.Windows.Forms.Padding(4)
        Me.btnStart.Name = ResourceStrings.StringTable.GetString(5930)
        Me.btnStart.Size = New System.Drawing.Size(152, 56)
        Me.btnStart.TabIndex = 2
        Me.btnStart.Text = CStr(GetObjectFromIndex(5950))
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(924, 466)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = ResourceStrings.StringTable.GetString(1188)
        Me.LinkLabel1.Size = New System.Drawing.Size(190, 24)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = ResourceStrings.StringTable.GetString(5966)
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(684, 562)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = CStr(GetObjectFromIndex(1778))
        Me.Button3.Size = New System.Drawing.Size(152, 56)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = ResourceStrings.StringTable.GetString(5988)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(580, 40)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = ResourceStrings.StringTable.GetString(1136)
        Me.LinkLabel2.Size = New System.Drawing.Size(154, 24)
        Me.LinkLabel2.TabIndex = 10
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = ResourceStrings.StringTable.GetString(2082)
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(206, 40)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel3.Name = CStr(GetObjectFromIndex(1100))
        Me.LinkLabel3.Size = New System.Drawing.Size(262, 24)
        Me.LinkLabel3.TabIndex = 11
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = CStr(GetObjectFromIndex(6004))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 40)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = CStr(GetObjectFromIndex(2176))
        Me.Label2.Size = New System.Drawing.Size(106, 24)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = ResourceStrings.StringTable.GetString(6040)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(10, 64)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox1.Name = ResourceStrings.StringTable.GetString(6052)
        Me.RichTextBox1.Size = New System.Drawing.Size(1024, 138)
        Me.RichTextBox1.TabIndex = 13
        Me.RichTextBox1.Text = CStr(GetObjectFromIndex(6080))
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LinkLabel6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel3)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 196)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1100, 90)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(838, 40)
        Me.LinkLabel6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel6.Name = ResourceStrings.StringTable.GetString(6146)
        Me.LinkLabel6.Size = New System.Drawing.Size(106, 24)
        Me.LinkLabel6.TabIndex = 13
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = ResourceStrings.StringTable.GetString(4914)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkUseVBA)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 296)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = ResourceStrings.StringTable.GetString(1942)
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1104, 100)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ResourceStrings.StringTable.GetString(6170)
        '
        'chkUseVBA
        '
        Me.chkUseVBA.AutoSize = True
        Me.chkUseVBA.Checked = True
        Me.chkUseVBA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseVBA.Location = New System.Drawing.Point(26, 48)
        Me.chkUseVBA.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUseVBA.Name = ResourceStrings.StringTable.GetString(6180)
        Me.chkUseVBA.Size = New System.Drawing.Size(654, 28)
        Me.chkUseVBA.TabIndex = 0
        Me.chkUseVBA.Text = ResourceStrings.StringTable.GetString(6202)
        Me.chkUseVBA.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(956, 562)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = CStr(GetObjectFromIndex(1710))
        Me.Button1.Size = New System.Drawing.Size(152, 56)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = ResourceStrings.StringTable.GetString(6260)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 466)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = CStr(GetObjectFromIndex(2142))
        Me.Label3.Size = New System.Drawing.Size(382, 24)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = CStr(GetObjectFromIndex(6276))
        '
        'DScompany
        '
        Me.DScompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DScompany.FormattingEnabled = True
        Me.DScompany.Location = New System.Drawing.Point(396, 463)
        Me.DScompany.Margin = New System.Windows.Forms.Padding(6)
        Me.DScompany.Name = ResourceStrings.StringTable.GetString(4112)
        Me.DScompany.Size = New System.Drawing.Size(502, 32)
        Me.DScompany.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 412)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = ResourceStrings.StringTable.GetString(2106)
        Me.Label4.Size = New System.Drawing.Size(1054, 24)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = ResourceStrings.StringTable.GetString(6324)
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(1052, 88)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel4.Name = ResourceStrings.StringTable.GetString(1068)
        Me.LinkLabel4.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel4.TabIndex = 22
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = CStr(GetObjectFromIndex(6424))
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(1052, 156)
        Me.LinkLabel5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel5.Name = ResourceStrings.StringTable.GetString(1486)
        Me.LinkLabel5.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel5.TabIndex = 23
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = ResourceStrings.StringTable.GetString(6432)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.RichTextBox2)
        Me.Panel1.Location = New System.Drawing.Point(12, 630)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = ResourceStrings.StringTable.GetString(6440)
        Me.Panel1.Size = New System.Drawing.Size(1108, 460)
        Me.Panel1.TabIndex = 26
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.UsedTimeLabel)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.btnCopyCode)
        Me.Panel2.Controls.Add(Me.btnRunCode)
        Me.Panel2.Location = New System.Drawing.Point(8, 372)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = ResourceStrings.StringTable.GetString(6456)
        Me.Panel2.Size = New System.Drawing.Size(1092, 80)
        Me.Panel2.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject(ResourceStrings.StringTable.GetString(6472)), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(398, 12)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = ResourceStrings.StringTable.GetString(6510)
        Me.PictureBox1.Size = New System.Drawing.Size(76, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'UsedTimeLabel
        '
        Me.UsedTimeLabel.AutoSize = True
        Me.UsedTimeLabel.Location = New System.Drawing.Point(522, 34)
        Me.UsedTimeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UsedTimeLabel.Name = CStr(GetObjectFromIndex(6536))
        Me.UsedTimeLabel.Size = New System.Drawing.Size(0, 24)
        Me.UsedTimeLabel.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(928, 12)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = ResourceStrings.StringTable.GetString(1744)
        Me.Button2.Size = New System.Drawing.Size(152, 60)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = CStr(GetObjectFromIndex(6566))
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnCopyCode
        '
        Me.btnCopyCode.Location = New System.Drawing.Point(204, 12)
        Me.btnCopyCode.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCopyCode.Name = ResourceStrings.StringTable.GetString(6582)
        Me.btnCopyCode.Size = New System.Drawing.Size(188, 60)
        Me.btnCopyCode.TabIndex = 1
        Me.btnCopyCode.Text = CStr(GetObjectFromIndex(6608))
        Me.btnCopyCode.UseVisualStyleBackColor = True
        '
        'btnRunCode
        '
        Me.btnRunCode.Location = New System.Drawing.Point(12, 12)
        Me.btnRunCode.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRunCode.Name = CStr(GetObjectFromIndex(6628))
        Me.btnRunCode.Size = New System.Drawing.Size(188, 60)
        Me.btnRunCode.TabIndex = 0
        Me.btnRunCode.Text = CStr(GetObjectFromIndex(6652))
        Me.btnRunCode.UseVisualStyleBackColor = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(8, 4)
        Me.RichTextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox2.Name = CStr(GetObjectFromIndex(6672))
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(1092, 364)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = ResourceLookup.InvokeSlot(ResourceLookup.ControlTextColor)
        Me.Label5.Location = New System.Drawing.Point(26, 512)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = ResourceStrings.StringTable.GetString(1990)
        Me.Label5.Size = New System.Drawing.Size(1018, 24)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = CStr(GetObjectFromIndex(6700))
        '
        'picSetup
        '
        Me.picSetup.Image = CType(resources.GetObject(CStr(GetObjectFromIndex(6798))), System.Drawing.Image)
        Me.picSetup.Location = New System.Drawing.Point(196, 568)
        Me.picSetup.Margin = New System.Windows.Forms.Padding(6)
        Me.picSetup.Name = ResourceStrings.StringTable.GetString(6830)
        Me.picSetup.Size = New System.Drawing.Size(50, 50)
        Me.picSetup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSetup.TabIndex = 28
        Me.picSetup.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 578)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = CStr(GetObjectFromIndex(3866))
        Me.Label6.Size = New System.Drawing.Size(178, 24)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = ResourceStrings.StringTable.GetString(6850)
        '
        'DSuse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1126, 631)
        Me.Controls.Add(Me.picSetup)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DScompany)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.Label1)
        CursorSetter.InvokeSlot(Me, CursorLookup.InvokeSlot(CursorLookup.HandCursor), CursorSetter.Cursor)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(GetObjectFromIndex(6868))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = CStr(GetObjectFromIndex(6882))
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseVBA As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents UsedTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnCopyCode As System.Windows.Forms.Button
    Friend WithEvents btnRunCode As System.Windows.Forms.Button
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picSetup As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
End Namespace
