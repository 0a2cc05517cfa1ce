Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RangePickerForm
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
        Label1 = New Label()
        FirstButton = New Button()
        FirstTextBox = New TextBox()
        Label2 = New Label()
        SecondButton = New Button()
        SecondTextBox = New TextBox()
        Button3 = New Button()
        Button4 = New Button()
        Button5 = New Button()
        Label3 = New Label()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Cursor = Cursors.Hand
        Label1.Location = New Point(13, 15)
        Label1.Name = "Label1"
        Label1.Size = New Size(89, 12)
        Label1.TabIndex = 0
        Label1.Text = "增加工作薄："
        ' 
        ' FirstButton
        ' 
        FirstButton.Cursor = Cursors.Hand
        FirstButton.Location = New Point(259, 12)
        FirstButton.Margin = New Padding(2)
        FirstButton.Name = "FirstButton"
        FirstButton.Size = New Size(20, 22)
        FirstButton.TabIndex = 12
        FirstButton.Text = "..."
        FirstButton.UseVisualStyleBackColor = True
        ' 
        ' FirstTextBox
        ' 
        FirstTextBox.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        FirstTextBox.Cursor = Cursors.Hand
        FirstTextBox.Location = New Point(140, 12)
        FirstTextBox.Margin = New Padding(2)
        FirstTextBox.Name = "FirstTextBox"
        FirstTextBox.ReadOnly = True
        FirstTextBox.Size = New Size(115, 21)
        FirstTextBox.TabIndex = 11
        FirstTextBox.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(13, 52)
        Label2.Name = "Label2"
        Label2.Size = New Size(107, 12)
        Label2.TabIndex = 13
        Label2.Text = "增加产品编号："
        ' 
        ' SecondButton
        ' 
        SecondButton.Cursor = Cursors.Hand
        SecondButton.Location = New Point(259, 47)
        SecondButton.Margin = New Padding(2)
        SecondButton.Name = "SecondButton"
        SecondButton.Size = New Size(20, 23)
        SecondButton.TabIndex = 17
        SecondButton.Text = "..."
        SecondButton.UseVisualStyleBackColor = True
        ' 
        ' SecondTextBox
        ' 
        SecondTextBox.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        SecondTextBox.Location = New Point(140, 49)
        SecondTextBox.Margin = New Padding(2)
        SecondTextBox.Name = "SecondTextBox"
        SecondTextBox.ReadOnly = True
        SecondTextBox.Size = New Size(115, 21)
        SecondTextBox.TabIndex = 16
        SecondTextBox.TextAlign = HorizontalAlignment.Center
        ' 
        ' Button3
        ' 
        Button3.Cursor = Cursors.Hand
        Button3.Location = New Point(12, 103)
        Button3.Name = "Button3"
        Button3.Size = New Size(75, 29)
        Button3.TabIndex = 18
        Button3.Text = "转换"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' Button4
        ' 
        Button4.Cursor = Cursors.Hand
        Button4.Location = New Point(134, 103)
        Button4.Name = "Button4"
        Button4.Size = New Size(75, 29)
        Button4.TabIndex = 19
        Button4.Text = "确定"
        Button4.UseVisualStyleBackColor = True
        ' 
        ' Button5
        ' 
        Button5.Cursor = Cursors.Hand
        Button5.DialogResult = DialogResult.Cancel
        Button5.Location = New Point(215, 103)
        Button5.Name = "Button5"
        Button5.Size = New Size(75, 29)
        Button5.TabIndex = 20
        Button5.Text = "取消"
        Button5.UseVisualStyleBackColor = True
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(12, 78)
        Label3.Name = "Label3"
        Label3.Size = New Size(197, 12)
        Label3.TabIndex = 21
        Label3.Text = "注：该功能将以增加产品编号列排序"
        ' 
        ' RangePickerForm
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = Button5
        ClientSize = New Size(298, 140)
        Controls.Add(Label3)
        Controls.Add(Button5)
        Controls.Add(Button4)
        Controls.Add(Button3)
        Controls.Add(SecondButton)
        Controls.Add(SecondTextBox)
        Controls.Add(Label2)
        Controls.Add(FirstButton)
        Controls.Add(FirstTextBox)
        Controls.Add(Label1)
        Font = New Font("微软雅黑", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        Margin = New Padding(2)
        MaximizeBox = False
        MinimizeBox = False
        Name = "RangePickerForm"
        StartPosition = FormStartPosition.CenterScreen
        Text = "EX产品编号排序"
        TopMost = True
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents FirstButton As Button
    Friend WithEvents FirstTextBox As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents SecondButton As Button
    Friend WithEvents SecondTextBox As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Label3 As Label
End Class
End Namespace
