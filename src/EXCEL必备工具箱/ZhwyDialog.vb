Namespace EXCEL必备工具箱
Partial Public Class ZhwyDialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ComYH As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CheckBox1 As CheckBox

    Private _isClosing As Boolean

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Set once closing starts; nothing here clears it.
        _isClosing = True
    End Sub

    ' 操作执行中禁用按钮防止重复执行
    Private Sub SetBusyState(Optional busy As Boolean = False)
        ' A call with no argument restores the idle state.
        GroupBox1.Enabled = Not busy
        RadioButton1.Enabled = Not busy
        RadioButton2.Enabled = Not busy
        ProgressBar1.Visible = busy
        Button1.Enabled = Not busy

        ' Button3 and GroupBox3 keep their current state while busy. When the job ends they follow
        ' the RadioButton4 and CheckBox1 choices rather than all being switched back on.
        If Not busy Then
            Button3.Enabled = Not RadioButton4.Checked
            GroupBox3.Enabled = Not CheckBox1.Checked
        End If
    End Sub
End Class
End Namespace
