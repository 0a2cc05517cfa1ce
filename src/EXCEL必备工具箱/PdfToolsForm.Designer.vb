Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PdfToolsForm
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
        Me.components = New System.ComponentModel.Container()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSX = New System.Windows.Forms.Button()
        Me.btnJX = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(6, 688)
        Me.Command4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(134, 52)
        Me.Command4.TabIndex = 14
        Me.Command4.Text = "取消(&C)"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(6, 606)
        Me.Command3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(134, 54)
        Me.Command3.TabIndex = 13
        Me.Command3.Text = "降序(&J)"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(6, 132)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(134, 54)
        Me.Command2.TabIndex = 12
        Me.Command2.Text = "上移(&S)"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(6, 12)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(134, 56)
        Me.Command1.TabIndex = 11
        Me.Command1.Text = "选择全部(&A)"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.AllowDrop = True
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.HorizontalScrollbar = True
        Me.List1.ItemHeight = 25
        Me.List1.Location = New System.Drawing.Point(0, 0)
        Me.List1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List1.Size = New System.Drawing.Size(1176, 772)
        Me.List1.TabIndex = 10
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'btnSX
        '
        Me.btnSX.BackColor = System.Drawing.SystemColors.Control
        Me.btnSX.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSX.Location = New System.Drawing.Point(6, 252)
        Me.btnSX.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSX.Name = "btnSX"
        Me.btnSX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSX.Size = New System.Drawing.Size(134, 56)
        Me.btnSX.TabIndex = 15
        Me.btnSX.Text = "删除(&D)"
        Me.btnSX.UseVisualStyleBackColor = False
        '
        'btnJX
        '
        Me.btnJX.BackColor = System.Drawing.SystemColors.Control
        Me.btnJX.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnJX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnJX.Location = New System.Drawing.Point(6, 388)
        Me.btnJX.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnJX.Name = "btnJX"
        Me.btnJX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnJX.Size = New System.Drawing.Size(134, 56)
        Me.btnJX.TabIndex = 16
        Me.btnJX.Text = "清空(&M)"
        Me.btnJX.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Command4)
        Me.Panel1.Controls.Add(Me.btnJX)
        Me.Panel1.Controls.Add(Me.Command1)
        Me.Panel1.Controls.Add(Me.btnSX)
        Me.Panel1.Controls.Add(Me.Command2)
        Me.Panel1.Controls.Add(Me.Command3)
        Me.Panel1.Location = New System.Drawing.Point(1200, 6)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(154, 770)
        Me.Panel1.TabIndex = 17
        '
        'PdfToolsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1360, 785)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.List1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Name = "PDF_HBSX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "文件列表"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Command4 As Button
    Public WithEvents Command3 As Button
    Public WithEvents Command2 As Button
    Public WithEvents Command1 As Button
    Public WithEvents List1 As ListBox
    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents btnSX As Button
    Public WithEvents btnJX As Button
    Friend WithEvents Panel1 As Panel
End Class
End Namespace
