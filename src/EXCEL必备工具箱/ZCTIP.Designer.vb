Imports System.ComponentModel
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZCTIP
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。    
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Label1 = New Label()
        Label2 = New Label()
        Button1 = New Button()
        Button2 = New Button()
        Label3 = New Label()
        Label4 = New Label()
        Label5 = New Label()
        Label6 = New Label()
        LinkLabel1 = New LinkLabel()
        Label7 = New Label()
        Label8 = New Label()
        Button3 = New Button()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("宋体", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label1.ForeColor = Color.Red
        Label1.Location = New Point(60, 21)
        Label1.Name = "Label1"
        Label1.Size = New Size(47, 12)
        Label1.TabIndex = 0
        Label1.Text = "Label1"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(13, 21)
        Label2.Name = "Label2"
        Label2.Size = New Size(41, 12)
        Label2.TabIndex = 1
        Label2.Text = "说明："
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(427, 13)
        Button1.Name = "Button1"
        Button1.Size = New Size(102, 29)
        Button1.TabIndex = 2
        Button1.Text = "免费续期"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button2
        ' 
        Button2.DialogResult = DialogResult.Cancel
        Button2.Location = New Point(427, 117)
        Button2.Name = "Button2"
        Button2.Size = New Size(102, 29)
        Button2.TabIndex = 3
        Button2.Text = "开始注册会员"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(13, 49)
        Label3.Name = "Label3"
        Label3.Size = New Size(203, 12)
        Label3.TabIndex = 4
        Label3.Text = "本工具箱的主要功能说明书：工具箱说明.pdf"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(13, 69)
        Label4.Name = "Label4"
        Label4.Size = New Size(227, 12)
        Label4.TabIndex = 5
        Label4.Text = "更多功能介绍视频请查看本工具箱群文件夹。"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(13, 88)
        Label5.Name = "Label5"
        Label5.Size = New Size(431, 12)
        Label5.TabIndex = 6
        Label5.Text = "当然您可以加VX:demo000000，或者手机号：13800000000，咨询我们的300分钟免费使用资格。"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(13, 109)
        Label6.Name = "Label6"
        Label6.Size = New Size(179, 12)
        Label6.TabIndex = 7
        Label6.Text = "2,或者联系我们的微信添加领导："
        ' 
        ' LinkLabel1
        ' 
        LinkLabel1.AutoSize = True
        LinkLabel1.Location = New Point(198, 109)
        LinkLabel1.Name = "LinkLabel1"
        LinkLabel1.Size = New Size(65, 12)
        LinkLabel1.TabIndex = 8
        LinkLabel1.TabStop = True
        LinkLabel1.Text = "LinkLabel1"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("宋体", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label7.ForeColor = Color.Red
        Label7.Location = New Point(30, 134)
        Label7.Name = "Label7"
        Label7.Size = New Size(200, 12)
        Label7.TabIndex = 9
        Label7.Text = "1.免费版本，每月限免300分钟使用时间。"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Font = New Font("宋体", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label8.ForeColor = Color.Blue
        Label8.Location = New Point(30, 161)
        Label8.Name = "Label8"
        Label8.Size = New Size(510, 12)
        Label8.TabIndex = 10
        Label8.Text = "2.会员版, 每月无限时长使用时间 ，本工具箱有多种会员级别，本会员主要指的是LED2" &
    "5会员"
        ' 
        ' Button3
        ' 
        Button3.DialogResult = DialogResult.Cancel
        Button3.Location = New Point(319, 117)
        Button3.Name = "Button3"
        Button3.Size = New Size(102, 29)
        Button3.TabIndex = 11
        Button3.Text = "点击开始使用"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' ZCTIP
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = Button2
        ClientSize = New Size(551, 187)
        Controls.Add(Button3)
        Controls.Add(Label8)
        Controls.Add(Label7)
        Controls.Add(LinkLabel1)
        Controls.Add(Label6)
        Controls.Add(Label5)
        Controls.Add(Label4)
        Controls.Add(Label3)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Icon = My.Resources.AppIcon
        MaximizeBox = False
        MinimizeBox = False
        Name = "ZCTIP"
        StartPosition = FormStartPosition.CenterScreen
        Text = "必读"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Button3 As Button
End Class
End Namespace
