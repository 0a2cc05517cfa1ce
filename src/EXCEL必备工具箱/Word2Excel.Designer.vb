Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Word2Excel
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioFold = New System.Windows.Forms.RadioButton()
        Me.Radiofiles = New System.Windows.Forms.RadioButton()
        Me.Czml = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioFold)
        Me.GroupBox1.Controls.Add(Me.Radiofiles)
        Me.GroupBox1.Controls.Add(Me.Czml)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 26)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Size = New System.Drawing.Size(783, 117)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ResourceStrings.StringTable.GetString(51194)
        '
        'RadioFold
        '
        Me.RadioFold.AutoSize = True
        Me.RadioFold.Location = New System.Drawing.Point(420, 53)
        Me.RadioFold.Margin = New System.Windows.Forms.Padding(6)
        Me.RadioFold.Name = ResourceStrings.StringTable.GetString(39036)
        Me.RadioFold.Size = New System.Drawing.Size(161, 28)
        Me.RadioFold.TabIndex = 3
        Me.RadioFold.Text = ResourceStrings.StringTable.GetString(22986)
        Me.RadioFold.UseVisualStyleBackColor = True
        '
        'Radiofiles
        '
        Me.Radiofiles.AutoSize = True
        Me.Radiofiles.Checked = True
        Me.Radiofiles.Location = New System.Drawing.Point(26, 53)
        Me.Radiofiles.Margin = New System.Windows.Forms.Padding(6)
        Me.Radiofiles.Name = ResourceStrings.StringTable.GetString(39058)
        Me.Radiofiles.Size = New System.Drawing.Size(305, 28)
        Me.Radiofiles.TabIndex = 2
        Me.Radiofiles.TabStop = True
        Me.Radiofiles.Text = ResourceStrings.StringTable.GetString(51220)
        Me.Radiofiles.UseVisualStyleBackColor = True
        '
        'Czml
        '
        Me.Czml.AutoSize = True
        Me.Czml.Enabled = False
        Me.Czml.Location = New System.Drawing.Point(598, 53)
        Me.Czml.Margin = New System.Windows.Forms.Padding(6)
        Me.Czml.Name = ResourceStrings.StringTable.GetString(23046)
        Me.Czml.Size = New System.Drawing.Size(162, 28)
        Me.Czml.TabIndex = 1
        Me.Czml.Text = ResourceStrings.StringTable.GetString(11486)
        Me.Czml.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(32, 195)
        Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
        Me.Button1.Size = New System.Drawing.Size(203, 58)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = ResourceStrings.StringTable.GetString(51254)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(278, 195)
        Me.Button2.Name = ResourceStrings.StringTable.GetString(1744)
        Me.Button2.Size = New System.Drawing.Size(167, 58)
        Me.Button2.TabIndex = 27
        Me.Button2.Text = ResourceStrings.StringTable.GetString(1762)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(586, 195)
        Me.Button3.Name = ResourceStrings.StringTable.GetString(1778)
        Me.Button3.Size = New System.Drawing.Size(167, 58)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = ResourceStrings.StringTable.GetString(1796)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 154)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.ProgressBar1.Name = ResourceStrings.StringTable.GetString(10042)
        Me.ProgressBar1.Size = New System.Drawing.Size(783, 13)
        Me.ProgressBar1.TabIndex = 29
        Me.ProgressBar1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 154)
        Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
        Me.Label1.Size = New System.Drawing.Size(286, 24)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = ResourceStrings.StringTable.GetString(51274)
        Me.Label1.Visible = False
        '
        'Word2Excel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 277)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.StringTable.GetString(51308)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(51332)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioFold As RadioButton
    Friend WithEvents Radiofiles As RadioButton
    Friend WithEvents Czml As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label1 As Label
End Class
End Namespace
