Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AmountInWordsForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.JG2 = New System.Windows.Forms.RadioButton()
        Me.JG1 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 370)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
        Me.Button1.Size = New System.Drawing.Size(208, 60)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = ResourceStrings.StringTable.GetString(9734)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(354, 370)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button2.Name = ResourceStrings.StringTable.GetString(1744)
        Me.Button2.Size = New System.Drawing.Size(208, 60)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = ResourceStrings.StringTable.GetString(5988)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(696, 370)
        Me.Button3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Button3.Name = ResourceStrings.StringTable.GetString(1778)
        Me.Button3.Size = New System.Drawing.Size(208, 60)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = ResourceStrings.StringTable.GetString(6566)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 14)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Name = ResourceStrings.StringTable.GetString(1812)
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(904, 162)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ResourceStrings.StringTable.GetString(9754)
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(324, 94)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TextBox1.Name = ResourceStrings.StringTable.GetString(2202)
        Me.TextBox1.Size = New System.Drawing.Size(200, 35)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = ResourceStrings.StringTable.GetString(9768)
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(652, 98)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TextBox2.Name = ResourceStrings.StringTable.GetString(9802)
        Me.TextBox2.Size = New System.Drawing.Size(102, 35)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.Text = ResourceStrings.StringTable.GetString(9822)
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(782, 104)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CheckBox3.Name = ResourceStrings.StringTable.GetString(9834)
        Me.CheckBox3.Size = New System.Drawing.Size(90, 28)
        Me.CheckBox3.TabIndex = 6
        Me.CheckBox3.Text = ResourceStrings.StringTable.GetString(9856)
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(542, 104)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CheckBox2.Name = ResourceStrings.StringTable.GetString(9864)
        Me.CheckBox2.Size = New System.Drawing.Size(114, 28)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = ResourceStrings.StringTable.GetString(9886)
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(214, 100)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.CheckBox1.Name = ResourceStrings.StringTable.GetString(8696)
        Me.CheckBox1.Size = New System.Drawing.Size(114, 28)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = ResourceStrings.StringTable.GetString(9896)
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(28, 100)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton2.Name = ResourceStrings.StringTable.GetString(1852)
        Me.RadioButton2.Size = New System.Drawing.Size(161, 28)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = ResourceStrings.StringTable.GetString(9906)
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(28, 44)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.RadioButton1.Name = ResourceStrings.StringTable.GetString(1898)
        Me.RadioButton1.Size = New System.Drawing.Size(209, 28)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = ResourceStrings.StringTable.GetString(9920)
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.JG2)
        Me.GroupBox2.Controls.Add(Me.JG1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 186)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = ResourceStrings.StringTable.GetString(1942)
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(904, 100)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ResourceStrings.StringTable.GetString(9938)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(568, 48)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = ResourceStrings.StringTable.GetString(4030)
        Me.Label1.Size = New System.Drawing.Size(262, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = ResourceStrings.StringTable.GetString(9956)
        '
        'JG2
        '
        Me.JG2.AutoSize = True
        Me.JG2.Checked = True
        Me.JG2.Cursor = System.Windows.Forms.Cursors.Default
        Me.JG2.Location = New System.Drawing.Point(318, 44)
        Me.JG2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.JG2.Name = ResourceStrings.StringTable.GetString(9982)
        Me.JG2.Size = New System.Drawing.Size(233, 28)
        Me.JG2.TabIndex = 0
        Me.JG2.TabStop = True
        Me.JG2.Text = ResourceStrings.StringTable.GetString(9992)
        Me.JG2.UseVisualStyleBackColor = True
        '
        'JG1
        '
        Me.JG1.AutoSize = True
        Me.JG1.Cursor = System.Windows.Forms.Cursors.Default
        Me.JG1.Location = New System.Drawing.Point(28, 44)
        Me.JG1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.JG1.Name = ResourceStrings.StringTable.GetString(10012)
        Me.JG1.Size = New System.Drawing.Size(233, 28)
        Me.JG1.TabIndex = 0
        Me.JG1.Text = ResourceStrings.StringTable.GetString(10022)
        Me.JG1.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 292)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ProgressBar1.Name = ResourceStrings.StringTable.GetString(10042)
        Me.ProgressBar1.Size = New System.Drawing.Size(904, 14)
        Me.ProgressBar1.TabIndex = 7
        Me.ProgressBar1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(24, 320)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = ResourceStrings.StringTable.GetString(2176)
        Me.Label2.Size = New System.Drawing.Size(418, 24)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = ResourceStrings.StringTable.GetString(10070)
        '
        'AmountInWordsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(926, 458)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.MaximizeBox = False
        Me.Name = ResourceStrings.StringTable.GetString(10108)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(10128)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents JG2 As RadioButton
    Friend WithEvents JG1 As RadioButton
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
End Class
End Namespace
