Namespace EXCEL必备工具箱
Partial Class KeyColumnMergeForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label14 As Label
    Public WithEvents DB_optionBL As RadioButton
    Public WithEvents DB_optionNotBL As RadioButton
    Public WithEvents Label12 As Label
    Public WithEvents DB_GroupBox1 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Public WithEvents DB_Option1 As RadioButton
    Public WithEvents DB_Option2 As RadioButton
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
End Class
End Namespace
