Namespace EXCEL必备工具箱
Partial Class ExcelReportForm
    Inherits System.Windows.Forms.Form

    Public WithEvents FwTextBox2 As System.Windows.Forms.TextBox
    Public WithEvents FwCheckBox2 As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents XgTextBox As System.Windows.Forms.TextBox
    Public WithEvents XgCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents CjTextBox2 As System.Windows.Forms.TextBox
    Public WithEvents CjCheckBox2 As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents BT_edit As System.Windows.Forms.Button
    Public WithEvents BT_exit As System.Windows.Forms.Button
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents FetchButton As Button
    Friend WithEvents Label8 As Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As Label
    Public WithEvents ML_edit As Button
    Public WithEvents ML_GroupBox1 As GroupBox
    Public WithEvents CjTextBox As TextBox
    Public WithEvents CjCheckBox As CheckBox
    Public WithEvents ML_GroupBox3 As GroupBox
    Public WithEvents FwTextBox As TextBox
    Public WithEvents FwCheckBox As CheckBox
    Public WithEvents ML_GroupBox2 As GroupBox
    Public WithEvents MlXgTextBox As TextBox
    Public WithEvents MlXgCheckBox As CheckBox
    Public WithEvents ML_exit As Button
    Public WithEvents Label6 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
End Class
End Namespace
