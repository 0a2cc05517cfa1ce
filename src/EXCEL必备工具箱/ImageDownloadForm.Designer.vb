Namespace EXCEL必备工具箱
Partial Class ImageDownloadForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Button1 = New Button()
        tML = New TextBox()
        HintLabel = New Label()
        XZML = New Button()
        ToolTip1 = New ToolTip(components)
        Button2 = New Button()
        Button3 = New Button()
        NumericUpDown1 = New NumericUpDown()
        DRTP_YS = New CheckBox()
        DRTP_JZXS = New CheckBox()
        RadioButton2 = New RadioButton()
        Label2 = New Label()
        Label3 = New Label()
        Label4 = New Label()
        Grp2 = New GroupBox()
        Label10 = New Label()
        Label5 = New Label()
        Label1 = New Label()
        Label6 = New Label()
        ProgressBar1 = New ProgressBar()
        ChkOnlyPic = New CheckBox()
        Label7 = New Label()
        tCookie = New TextBox()
        Grp3 = New GroupBox()
        LinkLabel3 = New LinkLabel()
        TCustomHeaderText = New TextBox()
        Label13 = New Label()
        Label12 = New Label()
        TCustomHeaderName = New TextBox()
        Label11 = New Label()
        LinkLabel2 = New LinkLabel()
        LinkLabel1 = New LinkLabel()
        Label8 = New Label()
        tReferer = New TextBox()
        Label9 = New Label()
        Grp1 = New GroupBox()
        RadioButton1 = New RadioButton()
        TSlable = New Label()
        CType(NumericUpDown1, ComponentModel.ISupportInitialize).BeginInit()
        Grp2.SuspendLayout()
        Grp3.SuspendLayout()
        Grp1.SuspendLayout()
        SuspendLayout()
        ' 
        ' Button1
        ' 
        Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Button1.Location = New Point(880, 782)
        Button1.Margin = New Padding(6, 6, 6, 6)
        Button1.Name = "Button1"
        Button1.Size = New Size(150, 60)
        Button1.TabIndex = 0
        Button1.Text = "开始下载(+增加)"
        ToolTip1.SetToolTip(Button1, ResourceStrings.StringTable.GetString(147260))
        Button1.UseVisualStyleBackColor = True
        ' 
        ' TML
        ' 
        tML.BackColor = Color.White
        tML.Font = New Font(ResourceStrings.StringTable.GetString(5902), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        tML.Location = New Point(68, 88)
        tML.Margin = New Padding(6, 6, 6, 6)
        tML.Name = "TML"
        tML.Size = New Size(954, 35)
        tML.TabIndex = 29
        ' 
        ' HintLabel
        ' 
        HintLabel.AutoSize = True
        HintLabel.BackColor = Color.Transparent
        HintLabel.Cursor = Cursors.Hand
        HintLabel.Font = New Font(CStr(GetLocalizedText(5902)), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        HintLabel.ForeColor = Color.Blue
        HintLabel.Location = New Point(218, 42)
        HintLabel.Margin = New Padding(6, 0, 6, 0)
        HintLabel.Name = "HintLabel"
        HintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        HintLabel.Size = New Size(346, 24)
        HintLabel.TabIndex = 30
        HintLabel.Text = ResourceStrings.StringTable.GetString(207774)
        ' 
        ' XZML
        ' 
        XZML.Location = New Point(576, 26)
        XZML.Margin = New Padding(6, 6, 6, 6)
        XZML.Name = "XZML"
        XZML.Size = New Size(162, 54)
        XZML.TabIndex = 28
        XZML.Text = ResourceStrings.StringTable.GetString(207806)
        ToolTip1.SetToolTip(XZML, ResourceStrings.StringTable.GetString(207822))
        XZML.UseVisualStyleBackColor = True
        ' 
        ' ToolTip1
        ' 
        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.ToolTipTitle = ResourceStrings.StringTable.GetString(380)
        ' 
        ' Button2
        ' 
        Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Button2.Location = New Point(718, 782)
        Button2.Margin = New Padding(6, 6, 6, 6)
        Button2.Name = "Button2"
        Button2.Size = New Size(150, 60)
        Button2.TabIndex = 33
        Button2.Text = "取消"
        ToolTip1.SetToolTip(Button2, ResourceStrings.StringTable.GetString(132482))
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Button3
        ' 
        Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Button3.Location = New Point(484, 782)
        Button3.Margin = New Padding(6, 6, 6, 6)
        Button3.Name = "Button3"
        Button3.Size = New Size(204, 60)
        Button3.TabIndex = 34
        Button3.Text = "清理缓存 "
        ToolTip1.SetToolTip(Button3, CStr(GetLocalizedText(207872)))
        Button3.UseVisualStyleBackColor = True
        ' 
        ' NumericUpDown1
        ' 
        NumericUpDown1.Location = New Point(538, 104)
        NumericUpDown1.Margin = New Padding(6, 6, 6, 6)
        NumericUpDown1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        NumericUpDown1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        NumericUpDown1.Name = "NumericUpDown1"
        NumericUpDown1.Size = New Size(104, 35)
        NumericUpDown1.TabIndex = 32
        NumericUpDown1.TextAlign = HorizontalAlignment.Center
        ToolTip1.SetToolTip(NumericUpDown1, CStr(GetLocalizedText(207906)))
        NumericUpDown1.Value = New Decimal(New Integer() {20, 0, 0, 0})
        ' 
        ' DRTP_YS
        ' 
        DRTP_YS.AutoSize = True
        DRTP_YS.Enabled = False
        DRTP_YS.ForeColor = SystemColors.HotTrack
        DRTP_YS.Location = New Point(770, 182)
        DRTP_YS.Margin = New Padding(4, 4, 4, 4)
        DRTP_YS.Name = "DRTP_YS"
        DRTP_YS.Size = New Size(138, 28)
        DRTP_YS.TabIndex = 30
        DRTP_YS.Text = "黑猫(裂缝)谷歌云盘下载载自动换域名已解决(唯一推荐黑猫)"
        ToolTip1.SetToolTip(DRTP_YS, ResourceStrings.StringTable.GetString(207976))
        DRTP_YS.UseVisualStyleBackColor = True
        ' 
        ' DRTP_JZXS
        ' 
        DRTP_JZXS.AutoSize = True
        DRTP_JZXS.Enabled = False
        DRTP_JZXS.Location = New Point(556, 182)
        DRTP_JZXS.Margin = New Padding(6, 6, 6, 6)
        DRTP_JZXS.Name = "DRTP_JZXS"
        DRTP_JZXS.Size = New Size(186, 28)
        DRTP_JZXS.TabIndex = 32
        DRTP_JZXS.Text = "禁止复杂"
        ToolTip1.SetToolTip(DRTP_JZXS, ResourceStrings.StringTable.GetString(208286))
        DRTP_JZXS.UseVisualStyleBackColor = True
        ' 
        ' RadioButton2
        ' 
        RadioButton2.AutoSize = True
        RadioButton2.Location = New Point(20, 182)
        RadioButton2.Margin = New Padding(6, 6, 6, 6)
        RadioButton2.Name = "RadioButton2"
        RadioButton2.Size = New Size(497, 28)
        RadioButton2.TabIndex = 31
        RadioButton2.Text = "4.DRTP方箱一(默认,推荐2,多文件谨慎):"
        ToolTip1.SetToolTip(RadioButton2, "4.DRTP方箱一(默认,推荐2,多文件谨慎):")
        RadioButton2.UseVisualStyleBackColor = True
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(12, 26)
        Label2.Margin = New Padding(6, 0, 6, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(514, 24)
        Label2.TabIndex = 35
        Label2.Text = CStr(GetLocalizedText(208358))
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(18, 68)
        Label3.Margin = New Padding(6, 0, 6, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(346, 24)
        Label3.TabIndex = 36
        Label3.Text = ResourceStrings.StringTable.GetString(208404)
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font(CStr(GetLocalizedText(5902)), 9.0F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label4.ForeColor = Color.Red
        Label4.Location = New Point(390, 68)
        Label4.Margin = New Padding(6, 0, 6, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(560, 24)
        Label4.TabIndex = 37
        Label4.Text = "可用Ctrl-F搜索链接文件名,将链接放在citizensassetbundle.js开头就ok了."
        ' 
        ' Grp2
        ' 
        Grp2.Controls.Add(Label10)
        Grp2.Controls.Add(NumericUpDown1)
        Grp2.Controls.Add(Label5)
        Grp2.Controls.Add(Label1)
        Grp2.Controls.Add(Label2)
        Grp2.Controls.Add(Label4)
        Grp2.Controls.Add(Label3)
        Grp2.Location = New Point(8, 256)
        Grp2.Margin = New Padding(6, 6, 6, 6)
        Grp2.Name = "Grp2"
        Grp2.Padding = New Padding(6, 6, 6, 6)
        Grp2.Size = New Size(1038, 190)
        Grp2.TabIndex = 38
        Grp2.TabStop = False
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Font = New Font(ResourceStrings.StringTable.GetString(5902), 9.0F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label10.ForeColor = Color.Red
        Label10.Location = New Point(22, 156)
        Label10.Margin = New Padding(6, 0, 6, 0)
        Label10.Name = "Label10"
        Label10.Size = New Size(910, 24)
        Label10.TabIndex = 39
        Label10.Text = "““完全自定义””专用,粘贴whbdowload格式的url,其他预览设置请填写在Preview4.js内,输出一个字符串(不是对象)"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font(CStr(GetLocalizedText(5902)), 9.0F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label5.Location = New Point(544, 26)
        Label5.Margin = New Padding(6, 0, 6, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(410, 24)
        Label5.TabIndex = 38
        Label5.Text = "https://app.unity3d.com/account/login/"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = Color.Transparent
        Label1.Cursor = Cursors.Hand
        Label1.Font = New Font(CStr(GetLocalizedText(5902)), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Label1.ForeColor = Color.Blue
        Label1.Location = New Point(260, 112)
        Label1.Margin = New Padding(6, 0, 6, 0)
        Label1.Name = "Label1"
        Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label1.Size = New Size(262, 24)
        Label1.TabIndex = 31
        Label1.Text = "entry.breakpad.reportToUrl="
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.ForeColor = Color.Gray
        Label6.Location = New Point(70, 144)
        Label6.Margin = New Padding(6, 0, 6, 0)
        Label6.Name = "Label6"
        Label6.Size = New Size(538, 24)
        Label6.TabIndex = 39
        Label6.Text = "密码:"
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Location = New Point(8, 748)
        ProgressBar1.Margin = New Padding(6, 6, 6, 6)
        ProgressBar1.Maximum = 1070000
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(1034, 28)
        ProgressBar1.TabIndex = 39
        ProgressBar1.Visible = False
        ' 
        ' ChkOnlyPic
        ' 
        ChkOnlyPic.AutoSize = True
        ChkOnlyPic.Location = New Point(770, 40)
        ChkOnlyPic.Margin = New Padding(6, 6, 6, 6)
        ChkOnlyPic.Name = "ChkOnlyPic"
        ChkOnlyPic.Size = New Size(210, 28)
        ChkOnlyPic.TabIndex = 40
        ChkOnlyPic.Text = "一、仅图片(+图集单独)、仅基本类型"
        ChkOnlyPic.UseVisualStyleBackColor = True
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Point(18, 48)
        Label7.Margin = New Padding(6, 0, 6, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(106, 24)
        Label7.TabIndex = 41
        Label7.Text = "unity3d顶点只要替换前面"
        ' 
        ' TCookie
        ' 
        tCookie.BackColor = Color.White
        tCookie.Location = New Point(126, 94)
        tCookie.Margin = New Padding(6, 6, 6, 6)
        tCookie.Multiline = True
        tCookie.Name = "TCookie"
        tCookie.ScrollBars = ScrollBars.Both
        tCookie.Size = New Size(896, 74)
        tCookie.TabIndex = 42
        ' 
        ' Grp3
        ' 
        Grp3.Controls.Add(LinkLabel3)
        Grp3.Controls.Add(TCustomHeaderText)
        Grp3.Controls.Add(Label13)
        Grp3.Controls.Add(Label12)
        Grp3.Controls.Add(TCustomHeaderName)
        Grp3.Controls.Add(Label11)
        Grp3.Controls.Add(LinkLabel2)
        Grp3.Controls.Add(LinkLabel1)
        Grp3.Controls.Add(Label8)
        Grp3.Controls.Add(tReferer)
        Grp3.Controls.Add(tCookie)
        Grp3.Controls.Add(Label7)
        Grp3.Location = New Point(8, 456)
        Grp3.Margin = New Padding(6, 6, 6, 6)
        Grp3.Name = "Grp3"
        Grp3.Padding = New Padding(6, 6, 6, 6)
        Grp3.Size = New Size(1038, 282)
        Grp3.TabIndex = 43
        Grp3.TabStop = False
        Grp3.Text = "高级选项(小白不要碰)"
        ' 
        ' LinkLabel3
        ' 
        LinkLabel3.AutoSize = True
        LinkLabel3.Location = New Point(538, 188)
        LinkLabel3.Margin = New Padding(6, 0, 6, 0)
        LinkLabel3.Name = "LinkLabel3"
        LinkLabel3.Size = New Size(58, 24)
        LinkLabel3.TabIndex = 51
        LinkLabel3.TabStop = True
        LinkLabel3.Text = "更多..."
        ' 
        ' TCustomHeaderText
        ' 
        TCustomHeaderText.BackColor = Color.White
        TCustomHeaderText.Location = New Point(204, 232)
        TCustomHeaderText.Margin = New Padding(6, 6, 6, 6)
        TCustomHeaderText.Name = "TCustomHeaderText"
        TCustomHeaderText.Size = New Size(818, 35)
        TCustomHeaderText.TabIndex = 50
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.Location = New Point(122, 236)
        Label13.Margin = New Padding(6, 0, 6, 0)
        Label13.Name = "Label13"
        Label13.Size = New Size(70, 24)
        Label13.TabIndex = 49
        Label13.Text = ResourceStrings.StringTable.GetString(208844)
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Location = New Point(122, 196)
        Label12.Margin = New Padding(6, 0, 6, 0)
        Label12.Name = "Label12"
        Label12.Size = New Size(70, 24)
        Label12.TabIndex = 48
        Label12.Text = "下载线程(默认0自动增加减少，线程过多服务器可以可能崩溃，一般推荐3-10):"
        ' 
        ' TCustomHeaderName
        ' 
        TCustomHeaderName.BackColor = Color.White
        TCustomHeaderName.Location = New Point(204, 182)
        TCustomHeaderName.Margin = New Padding(6, 6, 6, 6)
        TCustomHeaderName.Name = "TCustomHeaderName"
        TCustomHeaderName.Size = New Size(318, 35)
        TCustomHeaderName.TabIndex = 47
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Location = New Point(22, 208)
        Label11.Margin = New Padding(6, 0, 6, 0)
        Label11.Name = "Label11"
        Label11.Size = New Size(94, 48)
        Label11.TabIndex = 46
        Label11.Text = ResourceStrings.StringTable.GetString(208902)
        ' 
        ' LinkLabel2
        ' 
        LinkLabel2.AutoSize = True
        LinkLabel2.Location = New Point(36, 148)
        LinkLabel2.Margin = New Padding(6, 0, 6, 0)
        LinkLabel2.Name = "LinkLabel2"
        LinkLabel2.Size = New Size(58, 24)
        LinkLabel2.TabIndex = 45
        LinkLabel2.TabStop = True
        LinkLabel2.Text = "更多..."
        ' 
        ' LinkLabel1
        ' 
        LinkLabel1.AutoSize = True
        LinkLabel1.Location = New Point(946, 48)
        LinkLabel1.Margin = New Padding(6, 0, 6, 0)
        LinkLabel1.Name = "LinkLabel1"
        LinkLabel1.Size = New Size(58, 24)
        LinkLabel1.TabIndex = 44
        LinkLabel1.TabStop = True
        LinkLabel1.Text = "更多..."
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(18, 108)
        Label8.Margin = New Padding(6, 0, 6, 0)
        Label8.Name = "Label8"
        Label8.Size = New Size(94, 24)
        Label8.TabIndex = 43
        Label8.Text = "cookie:"
        ' 
        ' TReferer
        ' 
        tReferer.BackColor = Color.White
        tReferer.Location = New Point(126, 38)
        tReferer.Margin = New Padding(6, 6, 6, 6)
        tReferer.Name = "TReferer"
        tReferer.Size = New Size(804, 35)
        tReferer.TabIndex = 42
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.ForeColor = Color.Gray
        Label9.Location = New Point(70, 224)
        Label9.Margin = New Padding(6, 0, 6, 0)
        Label9.Name = "Label9"
        Label9.Size = New Size(586, 24)
        Label9.TabIndex = 40
        Label9.Text = "不懂请忽略(完全自定义会删掉下载器，自己写js),自定义请求头1:"
        ' 
        ' Grp1
        ' 
        Grp1.Controls.Add(Label6)
        Grp1.Controls.Add(Label9)
        Grp1.Controls.Add(RadioButton2)
        Grp1.Controls.Add(DRTP_JZXS)
        Grp1.Controls.Add(ChkOnlyPic)
        Grp1.Controls.Add(DRTP_YS)
        Grp1.Controls.Add(RadioButton1)
        Grp1.Controls.Add(HintLabel)
        Grp1.Controls.Add(XZML)
        Grp1.Controls.Add(tML)
        Grp1.Location = New Point(8, 6)
        Grp1.Margin = New Padding(6, 6, 6, 6)
        Grp1.Name = "Grp1"
        Grp1.Padding = New Padding(6, 6, 6, 6)
        Grp1.Size = New Size(1038, 262)
        Grp1.TabIndex = 45
        Grp1.TabStop = False
        Grp1.Text = "账号(只有需要验证才能下载需要输入)"
        ' 
        ' RadioButton1
        ' 
        RadioButton1.AutoSize = True
        RadioButton1.Checked = True
        RadioButton1.Location = New Point(20, 38)
        RadioButton1.Margin = New Padding(6, 6, 6, 6)
        RadioButton1.Name = "RadioButton1"
        RadioButton1.Size = New Size(161, 28)
        RadioButton1.TabIndex = 0
        RadioButton1.TabStop = True
        RadioButton1.Text = "unity3d网址:"
        RadioButton1.UseVisualStyleBackColor = True
        ' 
        ' TSlable
        ' 
        TSlable.AutoSize = True
        TSlable.Font = New Font(ResourceStrings.StringTable.GetString(5902), 9.0F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        TSlable.Location = New Point(30, 800)
        TSlable.Margin = New Padding(6, 0, 6, 0)
        TSlable.Name = "TSlable"
        TSlable.Size = New Size(188, 24)
        TSlable.TabIndex = 46
        TSlable.Text = ResourceStrings.StringTable.GetString(209088)
        TSlable.Visible = False
        ' 
        ' ImageDownloadForm
        ' 
        AutoScaleDimensions = New SizeF(12.0F, 24.0F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        CancelButton = Button2
        ClientSize = New Size(1054, 856)
        Controls.Add(TSlable)
        Controls.Add(Grp1)
        Controls.Add(Grp2)
        Controls.Add(Grp3)
        Controls.Add(ProgressBar1)
        Controls.Add(Button3)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Cursor = Cursors.Default
        Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Margin = New Padding(4, 4, 4, 4)
        MaximizeBox = False
        MinimizeBox = False
        Name = "ImageDownloadForm"
        StartPosition = FormStartPosition.CenterScreen
        Text = "unity3d下载器"
        CType(NumericUpDown1, ComponentModel.ISupportInitialize).EndInit()
        Grp2.ResumeLayout(False)
        Grp2.PerformLayout()
        Grp3.ResumeLayout(False)
        Grp3.PerformLayout()
        Grp1.ResumeLayout(False)
        Grp1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub
End Class
End Namespace
