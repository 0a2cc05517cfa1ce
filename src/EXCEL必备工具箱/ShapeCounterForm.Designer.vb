Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShapeCounterForm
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
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.ThirdRadio = New System.Windows.Forms.RadioButton()
        Me.SecondRadio = New System.Windows.Forms.RadioButton()
        Me.FirstRadio = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.ThirdRadio)
        Me.Frame2.Controls.Add(Me.SecondRadio)
        Me.Frame2.Controls.Add(Me.FirstRadio)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(404, 51)
        Me.Frame2.TabIndex = 56
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "请选择排位方式"
        '
        'ThirdRadio
        '
        Me.ThirdRadio.AutoSize = True
        Me.ThirdRadio.BackColor = System.Drawing.SystemColors.Control
        Me.ThirdRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdRadio.Location = New System.Drawing.Point(233, 21)
        Me.ThirdRadio.Name = "FW3"
        Me.ThirdRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdRadio.Size = New System.Drawing.Size(155, 16)
        Me.ThirdRadio.TabIndex = 87
        Me.ThirdRadio.Text = "保留对象(不影响排版)"
        Me.ThirdRadio.UseVisualStyleBackColor = False
        '
        'SecondRadio
        '
        Me.SecondRadio.AutoSize = True
        Me.SecondRadio.BackColor = System.Drawing.SystemColors.Control
        Me.SecondRadio.Checked = True
        Me.SecondRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondRadio.Location = New System.Drawing.Point(114, 21)
        Me.SecondRadio.Name = "FW2"
        Me.SecondRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondRadio.Size = New System.Drawing.Size(83, 16)
        Me.SecondRadio.TabIndex = 86
        Me.SecondRadio.TabStop = True
        Me.SecondRadio.Text = "删除所选对象"
        Me.SecondRadio.UseVisualStyleBackColor = False
        '
        'FirstRadio
        '
        Me.FirstRadio.AutoSize = True
        Me.FirstRadio.BackColor = System.Drawing.SystemColors.Control
        Me.FirstRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstRadio.Location = New System.Drawing.Point(12, 21)
        Me.FirstRadio.Name = "FW1"
        Me.FirstRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstRadio.Size = New System.Drawing.Size(71, 16)
        Me.FirstRadio.TabIndex = 85
        Me.FirstRadio.Text = "全部删除"
        Me.FirstRadio.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(314, 87)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 31)
        Me.Button3.TabIndex = 59
        Me.Button3.Text = "取消"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(178, 87)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 31)
        Me.Button2.TabIndex = 58
        Me.Button2.Text = "确定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(24, 87)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 31)
        Me.Button1.TabIndex = 57
        Me.Button1.Text = "帮助说明"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ShapeCounterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(429, 136)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TPJS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "图片排版"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents ThirdRadio As System.Windows.Forms.RadioButton
    Public WithEvents SecondRadio As System.Windows.Forms.RadioButton
    Public WithEvents FirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace
