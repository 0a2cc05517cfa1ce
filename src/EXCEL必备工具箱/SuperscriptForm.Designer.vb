Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SuperscriptForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Format3Radio = New System.Windows.Forms.RadioButton()
        Me.Format2Radio = New System.Windows.Forms.RadioButton()
        Me.Format1Radio = New System.Windows.Forms.RadioButton()
        Me.chk_PLnotClosing = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.RangeRadioA = New System.Windows.Forms.RadioButton()
        Me.RangeRadioC = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RangeSubRadioA = New System.Windows.Forms.RadioButton()
        Me.RangeSubRadioB = New System.Windows.Forms.RadioButton()
        Me.RangeRadioB = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Format3Radio)
        Me.Frame2.Controls.Add(Me.Format2Radio)
        Me.Frame2.Controls.Add(Me.Format1Radio)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(13, 13)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(770, 104)
        Me.Frame2.TabIndex = 21
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "一、剪贴板选择"
        '
        'Format3Radio
        '
        Me.Format3Radio.AutoSize = True
        Me.Format3Radio.BackColor = System.Drawing.SystemColors.Control
        Me.Format3Radio.Cursor = System.Windows.Forms.Cursors.Default
        Me.Format3Radio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Format3Radio.Location = New System.Drawing.Point(436, 46)
        Me.Format3Radio.Margin = New System.Windows.Forms.Padding(4)
        Me.Format3Radio.Name = "Format3Radio"
        Me.Format3Radio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Format3Radio.Size = New System.Drawing.Size(305, 28)
        Me.Format3Radio.TabIndex = 7
        Me.Format3Radio.Text = "粘贴未格式化的表格(剪贴板中的表格)"
        Me.Format3Radio.UseVisualStyleBackColor = False
        '
        'Format2Radio
        '
        Me.Format2Radio.AutoSize = True
        Me.Format2Radio.BackColor = System.Drawing.SystemColors.Control
        Me.Format2Radio.Cursor = System.Windows.Forms.Cursors.Default
        Me.Format2Radio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Format2Radio.Location = New System.Drawing.Point(216, 46)
        Me.Format2Radio.Margin = New System.Windows.Forms.Padding(4)
        Me.Format2Radio.Name = "Format2Radio"
        Me.Format2Radio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Format2Radio.Size = New System.Drawing.Size(161, 28)
        Me.Format2Radio.TabIndex = 6
        Me.Format2Radio.Text = "粘贴替换表格"
        Me.Format2Radio.UseVisualStyleBackColor = False
        '
        'Format1Radio
        '
        Me.Format1Radio.AutoSize = True
        Me.Format1Radio.BackColor = System.Drawing.SystemColors.Control
        Me.Format1Radio.Checked = True
        Me.Format1Radio.Cursor = System.Windows.Forms.Cursors.Default
        Me.Format1Radio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Format1Radio.Location = New System.Drawing.Point(26, 46)
        Me.Format1Radio.Margin = New System.Windows.Forms.Padding(4)
        Me.Format1Radio.Name = "Format1Radio"
        Me.Format1Radio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Format1Radio.Size = New System.Drawing.Size(137, 28)
        Me.Format1Radio.TabIndex = 5
        Me.Format1Radio.TabStop = True
        Me.Format1Radio.Text = "只替换不粘贴"
        Me.Format1Radio.UseVisualStyleBackColor = False
        '
        'chk_PLnotClosing
        '
        Me.chk_PLnotClosing.AutoSize = True
        Me.chk_PLnotClosing.Location = New System.Drawing.Point(1170, 133)
        Me.chk_PLnotClosing.Margin = New System.Windows.Forms.Padding(6)
        Me.chk_PLnotClosing.Name = "chk_PLnotClosing"
        Me.chk_PLnotClosing.Size = New System.Drawing.Size(474, 28)
        Me.chk_PLnotClosing.TabIndex = 51
        Me.chk_PLnotClosing.Text = "完成后不退出工具,可继续其他数据整理操作(推荐)"
        Me.chk_PLnotClosing.UseVisualStyleBackColor = True
        Me.chk_PLnotClosing.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckedListBox1)
        Me.GroupBox1.Controls.Add(Me.RangeRadioA)
        Me.GroupBox1.Controls.Add(Me.RangeRadioC)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.RangeRadioB)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 125)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(770, 323)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Items.AddRange(New Object() {"", "", ""})
        Me.CheckedListBox1.Location = New System.Drawing.Point(47, 202)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(424, 100)
        Me.CheckedListBox1.TabIndex = 5
        '
        'RangeRadioA
        '
        Me.RangeRadioA.AutoSize = True
        Me.RangeRadioA.Location = New System.Drawing.Point(26, 40)
        Me.RangeRadioA.Name = "RangeRadioA"
        Me.RangeRadioA.Size = New System.Drawing.Size(257, 28)
        Me.RangeRadioA.TabIndex = 4
        Me.RangeRadioA.TabStop = True
        Me.RangeRadioA.Text = "上标:+-0132456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.RangeRadioA.UseVisualStyleBackColor = True
        '
        'RangeRadioC
        '
        Me.RangeRadioC.AutoSize = True
        Me.RangeRadioC.Checked = True
        Me.RangeRadioC.Location = New System.Drawing.Point(26, 157)
        Me.RangeRadioC.Name = "RangeRadioC"
        Me.RangeRadioC.Size = New System.Drawing.Size(161, 28)
        Me.RangeRadioC.TabIndex = 3
        Me.RangeRadioC.TabStop = True
        Me.RangeRadioC.Text = "✍ 自定义字符"
        Me.RangeRadioC.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(134, 96)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(82, 35)
        Me.NumericUpDown1.TabIndex = 2
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RangeSubRadioA)
        Me.Panel1.Controls.Add(Me.RangeSubRadioB)
        Me.Panel1.Location = New System.Drawing.Point(411, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(238, 45)
        Me.Panel1.TabIndex = 1
        '
        'RangeSubRadioA
        '
        Me.RangeSubRadioA.AutoSize = True
        Me.RangeSubRadioA.Location = New System.Drawing.Point(128, 7)
        Me.RangeSubRadioA.Name = "RangeSubRadioA"
        Me.RangeSubRadioA.Size = New System.Drawing.Size(89, 28)
        Me.RangeSubRadioA.TabIndex = 1
        Me.RangeSubRadioA.Text = "上下标"
        Me.RangeSubRadioA.UseVisualStyleBackColor = True
        '
        'RangeSubRadioB
        '
        Me.RangeSubRadioB.AutoSize = True
        Me.RangeSubRadioB.Checked = True
        Me.RangeSubRadioB.Location = New System.Drawing.Point(21, 7)
        Me.RangeSubRadioB.Name = "RangeSubRadioB"
        Me.RangeSubRadioB.Size = New System.Drawing.Size(89, 28)
        Me.RangeSubRadioB.TabIndex = 0
        Me.RangeSubRadioB.TabStop = True
        Me.RangeSubRadioB.Text = "上下标"
        Me.RangeSubRadioB.UseVisualStyleBackColor = True
        '
        'RangeRadioB
        '
        Me.RangeRadioB.AutoSize = True
        Me.RangeRadioB.Location = New System.Drawing.Point(26, 99)
        Me.RangeRadioB.Name = "RangeRadioB"
        Me.RangeRadioB.Size = New System.Drawing.Size(365, 28)
        Me.RangeRadioB.TabIndex = 0
        Me.RangeRadioB.TabStop = True
        Me.RangeRadioB.Text = "下标:+-0132456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.RangeRadioB.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(29, 466)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(162, 64)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "全自动预置I"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(322, 466)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 64)
        Me.Button2.TabIndex = 54
        Me.Button2.Text = "仅上下标预置"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(621, 466)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(162, 64)
        Me.Button3.TabIndex = 55
        Me.Button3.Text = "开始上下标整理"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'SuperscriptForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 551)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chk_PLnotClosing)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExcelToolboxForm15"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "上(下)标转换"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Format3Radio As System.Windows.Forms.RadioButton
    Public WithEvents Format2Radio As System.Windows.Forms.RadioButton
    Public WithEvents Format1Radio As System.Windows.Forms.RadioButton
    Friend WithEvents chk_PLnotClosing As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RangeSubRadioA As System.Windows.Forms.RadioButton
    Friend WithEvents RangeSubRadioB As System.Windows.Forms.RadioButton
    Friend WithEvents RangeRadioB As System.Windows.Forms.RadioButton
    Friend WithEvents RangeRadioA As System.Windows.Forms.RadioButton
    Friend WithEvents RangeRadioC As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
End Class
End Namespace
