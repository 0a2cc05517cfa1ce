Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileOrderForm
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

  Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Public WithEvents Command4 As System.Windows.Forms.Button
  Public WithEvents Command3 As System.Windows.Forms.Button
  Public WithEvents Command2 As System.Windows.Forms.Button
  Public WithEvents Command1 As System.Windows.Forms.Button
  Public WithEvents List1 As System.Windows.Forms.ListBox

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Command4 = New System.Windows.Forms.Button()
    Me.Command3 = New System.Windows.Forms.Button()
    Me.Command2 = New System.Windows.Forms.Button()
    Me.Command1 = New System.Windows.Forms.Button()
    Me.List1 = New System.Windows.Forms.ListBox()
    Me.SuspendLayout()
    '
    'ToolTip1
    '
    Me.ToolTip1.ShowAlways = True
    '
    'Command4
    '
    Me.Command4.BackColor = System.Drawing.SystemColors.Control
    Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command4.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command4.Location = New System.Drawing.Point(466, 238)
    Me.Command4.Margin = New System.Windows.Forms.Padding(2)
    Me.Command4.Name = "Command4"
    Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command4.Size = New System.Drawing.Size(67, 26)
    Me.Command4.TabIndex = 9
    Me.Command4.Text = ""
    Me.ToolTip1.SetToolTip(Me.Command4, "")
    Me.Command4.UseVisualStyleBackColor = False
    '
    'Command3
    '
    Me.Command3.BackColor = System.Drawing.SystemColors.Control
    Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command3.Location = New System.Drawing.Point(466, 152)
    Me.Command3.Margin = New System.Windows.Forms.Padding(2)
    Me.Command3.Name = "Command3"
    Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command3.Size = New System.Drawing.Size(67, 27)
    Me.Command3.TabIndex = 8
    Me.Command3.Text = ""
    Me.ToolTip1.SetToolTip(Me.Command3, "")
    Me.Command3.UseVisualStyleBackColor = False
    '
    'Command2
    '
    Me.Command2.BackColor = System.Drawing.SystemColors.Control
    Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command2.Location = New System.Drawing.Point(466, 96)
    Me.Command2.Margin = New System.Windows.Forms.Padding(2)
    Me.Command2.Name = "Command2"
    Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command2.Size = New System.Drawing.Size(67, 27)
    Me.Command2.TabIndex = 7
    Me.Command2.Text = ""
    Me.ToolTip1.SetToolTip(Me.Command2, "")
    Me.Command2.UseVisualStyleBackColor = False
    '
    'Command1
    '
    Me.Command1.BackColor = System.Drawing.SystemColors.Control
    Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command1.Location = New System.Drawing.Point(466, 36)
    Me.Command1.Margin = New System.Windows.Forms.Padding(2)
    Me.Command1.Name = "Command1"
    Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command1.Size = New System.Drawing.Size(67, 28)
    Me.Command1.TabIndex = 6
    Me.Command1.Text = ""
    Me.ToolTip1.SetToolTip(Me.Command1, "")
    Me.Command1.UseVisualStyleBackColor = False
    '
    'List1
    '
    Me.List1.BackColor = System.Drawing.SystemColors.Window
    Me.List1.Cursor = System.Windows.Forms.Cursors.Default
    Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.List1.FormattingEnabled = True
    Me.List1.ItemHeight = 12
    Me.List1.Location = New System.Drawing.Point(5, 6)
    Me.List1.Margin = New System.Windows.Forms.Padding(2)
    Me.List1.Name = "List1"
    Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.List1.Size = New System.Drawing.Size(445, 292)
    Me.List1.TabIndex = 5
    '
    'FileOrderForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.Command4
    Me.ClientSize = New System.Drawing.Size(548, 301)
    Me.Controls.Add(Me.Command4)
    Me.Controls.Add(Me.Command3)
    Me.Controls.Add(Me.Command2)
    Me.Controls.Add(Me.Command1)
    Me.Controls.Add(Me.List1)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "ToolboxForm37"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = ""
    Me.ResumeLayout(False)

  End Sub
End Class
End Namespace
