Namespace EXCEL必备工具箱
Partial Class SheetExportForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents rXLS As RadioButton
    Friend WithEvents rXLSX As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents rPDF As RadioButton
    Friend WithEvents Button3 As Button
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label3 As Label
    Friend WithEvents FWvisible As RadioButton
    Friend WithEvents FWall As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents FWselected As RadioButton
    Friend WithEvents rCSV As RadioButton
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Label5 As Label
    Friend WithEvents GJZ_KSH As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ProgressBar2 As ProgressBar
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
End Class
End Namespace
