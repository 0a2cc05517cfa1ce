Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemPickerForm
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
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.SelectAllButton = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.ClearAllButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(5, 5)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(390, 212)
        Me.CheckedListBox1.TabIndex = 0
        '
        'SelectAllButton
        '
        Me.SelectAllButton.BackColor = System.Drawing.SystemColors.Control
        Me.SelectAllButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectAllButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectAllButton.Location = New System.Drawing.Point(9, 222)
        Me.SelectAllButton.Margin = New System.Windows.Forms.Padding(2)
        Me.SelectAllButton.Name = "SelectAllButton"
        Me.SelectAllButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectAllButton.Size = New System.Drawing.Size(76, 32)
        Me.SelectAllButton.TabIndex = 11
        Me.SelectAllButton.Text = "全不选"
        Me.SelectAllButton.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.SystemColors.Control
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExit.Location = New System.Drawing.Point(320, 222)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnExit.Size = New System.Drawing.Size(69, 32)
        Me.btnExit.TabIndex = 10
        Me.btnExit.Text = "关闭"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(243, 222)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(73, 32)
        Me.ConfirmButton.TabIndex = 9
        Me.ConfirmButton.Text = "启用勾选"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'ClearAllButton
        '
        Me.ClearAllButton.BackColor = System.Drawing.SystemColors.Control
        Me.ClearAllButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearAllButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearAllButton.Location = New System.Drawing.Point(89, 222)
        Me.ClearAllButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ClearAllButton.Name = "ClearAllButton"
        Me.ClearAllButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearAllButton.Size = New System.Drawing.Size(76, 32)
        Me.ClearAllButton.TabIndex = 12
        Me.ClearAllButton.Text = "全选"
        Me.ClearAllButton.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(168, 222)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(73, 32)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "启用"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ItemPickerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 260)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ClearAllButton)
        Me.Controls.Add(Me.SelectAllButton)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ItemPickerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "设置工作表"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Public WithEvents SelectAllButton As System.Windows.Forms.Button
    Public WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    Public WithEvents ClearAllButton As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace
