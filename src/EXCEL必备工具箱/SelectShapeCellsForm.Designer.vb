Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectShapeCellsForm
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SelectionRadio = New System.Windows.Forms.RadioButton()
        Me.SheetRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RangeRadio = New System.Windows.Forms.RadioButton()
        Me.WorkbookRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(48, 246)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(166, 64)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "定位"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(244, 246)
        Me.Button2.Margin = New System.Windows.Forms.Padding(6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(166, 64)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(542, 246)
        Me.Button3.Margin = New System.Windows.Forms.Padding(6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(166, 64)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "说明"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SelectionRadio)
        Me.GroupBox1.Controls.Add(Me.SheetRadio)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Size = New System.Drawing.Size(742, 100)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "选项1：范围选择方式"
        '
        'SelectionRadio
        '
        Me.SelectionRadio.AutoSize = True
        Me.SelectionRadio.Location = New System.Drawing.Point(372, 40)
        Me.SelectionRadio.Margin = New System.Windows.Forms.Padding(6)
        Me.SelectionRadio.Name = "SelectionRadio"
        Me.SelectionRadio.Size = New System.Drawing.Size(233, 28)
        Me.SelectionRadio.TabIndex = 1
        Me.SelectionRadio.Text = "选择方式2：表格式定位"
        Me.SelectionRadio.UseVisualStyleBackColor = True
        '
        'SheetRadio
        '
        Me.SheetRadio.AutoSize = True
        Me.SheetRadio.Checked = True
        Me.SheetRadio.Location = New System.Drawing.Point(16, 40)
        Me.SheetRadio.Margin = New System.Windows.Forms.Padding(6)
        Me.SheetRadio.Name = "SheetRadio"
        Me.SheetRadio.Size = New System.Drawing.Size(209, 28)
        Me.SheetRadio.TabIndex = 0
        Me.SheetRadio.TabStop = True
        Me.SheetRadio.Text = "选择方式1：区域选择"
        Me.SheetRadio.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RangeRadio)
        Me.GroupBox2.Controls.Add(Me.WorkbookRadio)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 130)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(742, 100)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "选项2：印章定位方式"
        '
        'RangeRadio
        '
        Me.RangeRadio.AutoSize = True
        Me.RangeRadio.Checked = True
        Me.RangeRadio.Location = New System.Drawing.Point(372, 40)
        Me.RangeRadio.Margin = New System.Windows.Forms.Padding(6)
        Me.RangeRadio.Name = "RangeRadio"
        Me.RangeRadio.Size = New System.Drawing.Size(161, 28)
        Me.RangeRadio.TabIndex = 1
        Me.RangeRadio.TabStop = True
        Me.RangeRadio.Text = "定位方式2：跟表"
        Me.RangeRadio.UseVisualStyleBackColor = True
        '
        'WorkbookRadio
        '
        Me.WorkbookRadio.AutoSize = True
        Me.WorkbookRadio.Location = New System.Drawing.Point(16, 40)
        Me.WorkbookRadio.Margin = New System.Windows.Forms.Padding(6)
        Me.WorkbookRadio.Name = "WorkbookRadio"
        Me.WorkbookRadio.Size = New System.Drawing.Size(185, 28)
        Me.WorkbookRadio.TabIndex = 0
        Me.WorkbookRadio.Text = "定位方式1：跟色"
        Me.WorkbookRadio.UseVisualStyleBackColor = True
        '
        'SelectShapeCellsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(768, 326)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ToolboxForm31"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "嵌入/更新印章方式选择"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents SelectionRadio As RadioButton
    Friend WithEvents SheetRadio As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RangeRadio As RadioButton
    Friend WithEvents WorkbookRadio As RadioButton
End Class
End Namespace
