Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        ToolTip1 = New ToolTip(components)
        Button2 = New Button()
        Command3 = New Button()
        Label3 = New Label()
        Label4 = New Label()
        Command1 = New Button()
        Button1 = New Button()
        Label1 = New Label()
        Label2 = New Label()
        Label5 = New Label()
        Label6 = New Label()
        Label7 = New Label()
        SuspendLayout()
        ' 
        ' Button2
        ' 
        Button2.BackColor = SystemColors.Control
        Button2.Cursor = Cursors.Default
        Button2.DialogResult = DialogResult.Cancel
        Button2.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Button2.Location = New Point(230, 162)
        Button2.Margin = New Padding(2)
        Button2.Name = "Button2"
        Button2.RightToLeft = RightToLeft.No
        Button2.Size = New Size(76, 30)
        Button2.TabIndex = 14
        Button2.Text = "关于"
        ToolTip1.SetToolTip(Button2, "关于本软件")
        Button2.UseVisualStyleBackColor = False
        ' 
        ' Command3
        ' 
        Command3.BackColor = SystemColors.Control
        Command3.Cursor = Cursors.Default
        Command3.DialogResult = DialogResult.Cancel
        Command3.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Command3.Location = New Point(310, 162)
        Command3.Margin = New Padding(2)
        Command3.Name = "Command3"
        Command3.RightToLeft = RightToLeft.No
        Command3.Size = New Size(76, 30)
        Command3.TabIndex = 5
        Command3.Text = "取消(Esc)"
        Command3.UseVisualStyleBackColor = False
        ' 
        ' Label3
        ' 
        Label3.BackColor = SystemColors.Control
        Label3.Cursor = Cursors.Hand
        Label3.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Label3.Location = New Point(6, 88)
        Label3.Margin = New Padding(2, 0, 2, 0)
        Label3.Name = "Label3"
        Label3.RightToLeft = RightToLeft.No
        Label3.Size = New Size(380, 41)
        Label3.TabIndex = 7
        Label3.Text = "本软件使用中一切与知网官方无关"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Label4.Location = New Point(14, 168)
        Label4.Margin = New Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(203, 12)
        Label4.TabIndex = 8
        Label4.Text = "作者邮箱："
        ' 
        ' Command1
        ' 
        Command1.BackColor = SystemColors.Control
        Command1.Cursor = Cursors.Default
        Command1.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Command1.Location = New Point(32, 9)
        Command1.Margin = New Padding(2)
        Command1.Name = "Command1"
        Command1.RightToLeft = RightToLeft.No
        Command1.Size = New Size(149, 33)
        Command1.TabIndex = 9
        Command1.Text = "中文版主页"
        Command1.UseVisualStyleBackColor = False
        ' 
        ' Button1
        ' 
        Button1.BackColor = SystemColors.Control
        Button1.Cursor = Cursors.Default
        Button1.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Button1.Location = New Point(237, 9)
        Button1.Margin = New Padding(2)
        Button1.Name = "Button1"
        Button1.RightToLeft = RightToLeft.No
        Button1.Size = New Size(149, 33)
        Button1.TabIndex = 9
        Button1.Text = "官网博客"
        Button1.UseVisualStyleBackColor = False
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(42, 60)
        Label1.Margin = New Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(65, 12)
        Label1.TabIndex = 10
        Label1.Text = "本版网址："
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Label2.Location = New Point(115, 60)
        Label2.Margin = New Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(29, 12)
        Label2.TabIndex = 11
        Label2.Text = "Tim"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(11, 129)
        Label5.Margin = New Padding(2, 0, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(215, 12)
        Label5.TabIndex = 12
        Label5.Text = "此软件的使用条款、隐私和安全政策"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Label6.Location = New Point(14, 188)
        Label6.Margin = New Padding(2, 0, 2, 0)
        Label6.Name = "Label6"
        Label6.Size = New Size(275, 12)
        Label6.TabIndex = 13
        Label6.Text = "此为官方提供不会泄露用户个人隐私安全可靠认证"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("宋体", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Label7.Location = New Point(82, 207)
        Label7.Margin = New Padding(2, 0, 2, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(323, 12)
        Label7.TabIndex = 8
        Label7.Text = "不是等于我没做好插件，毕竟没有人会喜欢互通的隐私泄漏"
        ' 
        ' AboutForm
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = Command3
        ClientSize = New Size(423, 234)
        Controls.Add(Button2)
        Controls.Add(Label6)
        Controls.Add(Label5)
        Controls.Add(Command3)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(Button1)
        Controls.Add(Command1)
        Controls.Add(Label7)
        Controls.Add(Label4)
        Cursor = Cursors.Default
        MaximizeBox = False
        Name = "ToolboxForm36"
        StartPosition = FormStartPosition.CenterScreen
        Text = "帮助关于"
        TopMost = True
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents Command3 As Button
    Public WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Public WithEvents Command1 As Button
    Public WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Public WithEvents Button2 As Button
End Class
End Namespace
