Namespace EXCEL必备工具箱
Partial Class TranslateForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        GroupBox1 = New GroupBox()
        RadioBing = New RadioButton()
        LinkLabel6 = New LinkLabel()
        LinkLabel5 = New LinkLabel()
        ComboBox1 = New ComboBox()
        ComboBox2 = New ComboBox()
        RadioGoogle = New RadioButton()
        RadioYouDao = New RadioButton()
        Label3 = New Label()
        Label2 = New Label()
        Label1 = New Label()
        GroupBox2 = New GroupBox()
        Label6 = New Label()
        RadioEngineTwo = New RadioButton()
        RadioEngineOne = New RadioButton()
        ProgressBar1 = New ProgressBar()
        Label4 = New Label()
        Button1 = New Button()
        Button2 = New Button()
        Button3 = New Button()
        GroupBox3 = New GroupBox()
        LinkLabel8 = New LinkLabel()
        LinkLabel4 = New LinkLabel()
        LinkLabel3 = New LinkLabel()
        LinkLabel2 = New LinkLabel()
        LinkLabel1 = New LinkLabel()
        Label5 = New Label()
        Label7 = New Label()
        LinkLabel7 = New LinkLabel()
        GroupBox1.SuspendLayout()
        GroupBox2.SuspendLayout()
        GroupBox3.SuspendLayout()
        SuspendLayout()
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(RadioBing)
        GroupBox1.Controls.Add(LinkLabel6)
        GroupBox1.Controls.Add(LinkLabel5)
        GroupBox1.Controls.Add(ComboBox1)
        GroupBox1.Controls.Add(ComboBox2)
        GroupBox1.Controls.Add(RadioGoogle)
        GroupBox1.Controls.Add(RadioYouDao)
        GroupBox1.Controls.Add(Label3)
        GroupBox1.Controls.Add(Label2)
        GroupBox1.Controls.Add(Label1)
        GroupBox1.Location = New Point(6, 2)
        GroupBox1.Margin = New Padding(6)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Padding = New Padding(6)
        GroupBox1.Size = New Size(788, 178)
        GroupBox1.TabIndex = 0
        GroupBox1.TabStop = False
        ' 
        ' RadioBing
        ' 
        RadioBing.AutoSize = True
        RadioBing.Location = New Point(384, 118)
        RadioBing.Margin = New Padding(6)
        RadioBing.Name = "RadioBing"
        RadioBing.Size = New Size(89, 28)
        RadioBing.TabIndex = 11
        RadioBing.Text = "微软"
        RadioBing.UseVisualStyleBackColor = True
        ' 
        ' LinkLabel6
        ' 
        LinkLabel6.AutoSize = True
        LinkLabel6.Location = New Point(713, 116)
        LinkLabel6.Margin = New Padding(6, 0, 6, 0)
        LinkLabel6.Name = "LinkLabel6"
        LinkLabel6.Size = New Size(58, 24)
        LinkLabel6.TabIndex = 10
        LinkLabel6.TabStop = True
        LinkLabel6.Text = "其他"
        ' 
        ' LinkLabel5
        ' 
        LinkLabel5.AutoSize = True
        LinkLabel5.Location = New Point(718, 46)
        LinkLabel5.Margin = New Padding(6, 0, 6, 0)
        LinkLabel5.Name = "LinkLabel5"
        LinkLabel5.Size = New Size(58, 24)
        LinkLabel5.TabIndex = 9
        LinkLabel5.TabStop = True
        LinkLabel5.Text = "设计"
        ' 
        ' ComboBox1
        ' 
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox1.FormattingEnabled = True
        ComboBox1.Location = New Point(68, 34)
        ComboBox1.Margin = New Padding(6)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New Size(260, 32)
        ComboBox1.TabIndex = 1
        ' 
        ' ComboBox2
        ' 
        ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox2.FormattingEnabled = True
        ComboBox2.Location = New Point(442, 36)
        ComboBox2.Margin = New Padding(6)
        ComboBox2.Name = "ComboBox2"
        ComboBox2.Size = New Size(260, 32)
        ComboBox2.TabIndex = 3
        ' 
        ' RadioGoogle
        ' 
        RadioGoogle.AutoSize = True
        RadioGoogle.Location = New Point(564, 118)
        RadioGoogle.Margin = New Padding(6)
        RadioGoogle.Name = "RadioGoogle"
        RadioGoogle.Size = New Size(89, 28)
        RadioGoogle.TabIndex = 6
        RadioGoogle.Text = "谷歌"
        RadioGoogle.UseVisualStyleBackColor = True
        ' 
        ' RadioYouDao
        ' 
        RadioYouDao.AutoSize = True
        RadioYouDao.Checked = True
        RadioYouDao.Location = New Point(216, 114)
        RadioYouDao.Margin = New Padding(6)
        RadioYouDao.Name = "RadioYouDao"
        RadioYouDao.Size = New Size(89, 28)
        RadioYouDao.TabIndex = 5
        RadioYouDao.TabStop = True
        RadioYouDao.Text = "有道"
        RadioYouDao.UseVisualStyleBackColor = True
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(20, 120)
        Label3.Margin = New Padding(6, 0, 6, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(178, 24)
        Label3.TabIndex = 4
        Label3.Text = "注意：需联网"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(346, 44)
        Label2.Margin = New Padding(6, 0, 6, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(106, 24)
        Label2.TabIndex = 2
        Label2.Text = "本版发布："
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(20, 42)
        Label1.Margin = New Padding(6, 0, 6, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(58, 24)
        Label1.TabIndex = 0
        Label1.Text = "标题："
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Controls.Add(Label6)
        GroupBox2.Controls.Add(RadioEngineTwo)
        GroupBox2.Controls.Add(RadioEngineOne)
        GroupBox2.Location = New Point(6, 172)
        GroupBox2.Margin = New Padding(6)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Padding = New Padding(6)
        GroupBox2.Size = New Size(788, 102)
        GroupBox2.TabIndex = 1
        GroupBox2.TabStop = False
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(24, 46)
        Label6.Margin = New Padding(6, 0, 6, 0)
        Label6.Name = "Label6"
        Label6.Size = New Size(178, 24)
        Label6.TabIndex = 4
        Label6.Text = "使用建议：在线"
        ' 
        ' RadioEngineTwo
        ' 
        RadioEngineTwo.AutoSize = True
        RadioEngineTwo.Checked = True
        RadioEngineTwo.Location = New Point(562, 38)
        RadioEngineTwo.Margin = New Padding(6)
        RadioEngineTwo.Name = "RadioEngineTwo"
        RadioEngineTwo.Size = New Size(209, 28)
        RadioEngineTwo.TabIndex = 3
        RadioEngineTwo.TabStop = True
        RadioEngineTwo.Text = "RadioEngineTwo"
        RadioEngineTwo.UseVisualStyleBackColor = True
        ' 
        ' RadioEngineOne
        ' 
        RadioEngineOne.AutoSize = True
        RadioEngineOne.Location = New Point(216, 42)
        RadioEngineOne.Margin = New Padding(6)
        RadioEngineOne.Name = "RadioEngineOne"
        RadioEngineOne.Size = New Size(233, 28)
        RadioEngineOne.TabIndex = 2
        RadioEngineOne.Text = "RadioEngineOne"
        RadioEngineOne.UseVisualStyleBackColor = True
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Location = New Point(7, 458)
        ProgressBar1.Margin = New Padding(6)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(788, 15)
        ProgressBar1.TabIndex = 7
        ProgressBar1.Visible = False
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Microsoft YaHei UI", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label4.Location = New Point(16, 376)
        Label4.Margin = New Padding(6, 0, 6, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(435, 24)
        Label4.TabIndex = 8
        Label4.Text = "针对一些文件，可添加说明（只在科技蓝奏云发布，易于后期分享）"
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(34, 482)
        Button1.Margin = New Padding(6)
        Button1.Name = "Button1"
        Button1.Size = New Size(174, 60)
        Button1.TabIndex = 9
        Button1.Text = "取消(E)"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(318, 482)
        Button2.Margin = New Padding(6)
        Button2.Name = "Button2"
        Button2.Size = New Size(174, 60)
        Button2.TabIndex = 10
        Button2.Text = "应用(A)"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Button3
        ' 
        Button3.DialogResult = DialogResult.Cancel
        Button3.Location = New Point(578, 480)
        Button3.Margin = New Padding(6)
        Button3.Name = "Button3"
        Button3.Size = New Size(174, 60)
        Button3.TabIndex = 11
        Button3.Text = "清理/清除"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' GroupBox3
        ' 
        GroupBox3.Controls.Add(LinkLabel8)
        GroupBox3.Controls.Add(LinkLabel4)
        GroupBox3.Controls.Add(LinkLabel3)
        GroupBox3.Controls.Add(LinkLabel2)
        GroupBox3.Controls.Add(LinkLabel1)
        GroupBox3.Controls.Add(Label5)
        GroupBox3.Location = New Point(6, 268)
        GroupBox3.Margin = New Padding(6)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Padding = New Padding(6)
        GroupBox3.Size = New Size(788, 86)
        GroupBox3.TabIndex = 12
        GroupBox3.TabStop = False
        ' 
        ' LinkLabel8
        ' 
        LinkLabel8.AutoSize = True
        LinkLabel8.Location = New Point(415, 42)
        LinkLabel8.Margin = New Padding(6, 0, 6, 0)
        LinkLabel8.Name = "LinkLabel8"
        LinkLabel8.Size = New Size(106, 24)
        LinkLabel8.TabIndex = 5
        LinkLabel8.TabStop = True
        LinkLabel8.Text = "Gitee镜像"
        ' 
        ' LinkLabel4
        ' 
        LinkLabel4.AutoSize = True
        LinkLabel4.Location = New Point(665, 42)
        LinkLabel4.Margin = New Padding(6, 0, 6, 0)
        LinkLabel4.Name = "LinkLabel4"
        LinkLabel4.Size = New Size(118, 24)
        LinkLabel4.TabIndex = 4
        LinkLabel4.TabStop = True
        LinkLabel4.Text = "飞书信息化"
        ' 
        ' LinkLabel3
        ' 
        LinkLabel3.AutoSize = True
        LinkLabel3.Location = New Point(547, 42)
        LinkLabel3.Margin = New Padding(6, 0, 6, 0)
        LinkLabel3.Name = "LinkLabel3"
        LinkLabel3.Size = New Size(106, 24)
        LinkLabel3.TabIndex = 3
        LinkLabel3.TabStop = True
        LinkLabel3.Text = "格力系源码"
        ' 
        ' LinkLabel2
        ' 
        LinkLabel2.AutoSize = True
        LinkLabel2.Location = New Point(287, 42)
        LinkLabel2.Margin = New Padding(6, 0, 6, 0)
        LinkLabel2.Name = "LinkLabel2"
        LinkLabel2.Size = New Size(106, 24)
        LinkLabel2.TabIndex = 2
        LinkLabel2.TabStop = True
        LinkLabel2.Text = "蓝奏云盘"
        ' 
        ' LinkLabel1
        ' 
        LinkLabel1.AutoSize = True
        LinkLabel1.Location = New Point(155, 42)
        LinkLabel1.Margin = New Padding(6, 0, 6, 0)
        LinkLabel1.Name = "LinkLabel1"
        LinkLabel1.Size = New Size(106, 24)
        LinkLabel1.TabIndex = 1
        LinkLabel1.TabStop = True
        LinkLabel1.Text = "蓝奏云盘"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(13, 42)
        Label5.Margin = New Padding(6, 0, 6, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(130, 24)
        Label5.TabIndex = 0
        Label5.Text = "记录器　　　"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("Microsoft YaHei UI", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label7.ForeColor = Color.Red
        Label7.Location = New Point(19, 419)
        Label7.Margin = New Padding(6, 0, 6, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(598, 24)
        Label7.TabIndex = 13
        Label7.Text = "红绿色表示翻译失败。例：刷新列表、显示全部项目、清除结果"
        ' 
        ' LinkLabel7
        ' 
        LinkLabel7.AutoSize = True
        LinkLabel7.Location = New Point(616, 418)
        LinkLabel7.Name = "LinkLabel7"
        LinkLabel7.Size = New Size(154, 24)
        LinkLabel7.TabIndex = 14
        LinkLabel7.TabStop = True
        LinkLabel7.Text = "源码Gitee直連"
        ' 
        ' TranslateForm
        ' 
        AutoScaleDimensions = New SizeF(12F, 24F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = Button3
        ClientSize = New Size(804, 553)
        Controls.Add(LinkLabel7)
        Controls.Add(Label7)
        Controls.Add(ProgressBar1)
        Controls.Add(GroupBox1)
        Controls.Add(GroupBox2)
        Controls.Add(GroupBox3)
        Controls.Add(Button3)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Controls.Add(Label4)
        ForeColor = Color.Black
        FormBorderStyle = FormBorderStyle.FixedSingle
        Margin = New Padding(6)
        MaximizeBox = False
        MinimizeBox = False
        Name = "DGYYFY"
        StartPosition = FormStartPosition.CenterScreen
        Text = "代码翻译"
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        ResumeLayout(False)
        PerformLayout()

    End Sub

End Class
End Namespace
