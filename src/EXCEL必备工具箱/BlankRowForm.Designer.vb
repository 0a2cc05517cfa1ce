Namespace EXCEL必备工具箱
Partial Class BlankRowForm
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents JGH_EXIT As Button
    Public WithEvents JGH_QD As Button
    Public WithEvents Label4 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label1 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents 插入间隔空行 As TabPage
    Friend WithEvents 分类插入空行 As TabPage
    Friend WithEvents 分类补充空行 As TabPage
    Public WithEvents Label6 As Label
    Public WithEvents Label7 As Label
    Public WithEvents FL_exit As Button
    Public WithEvents FL_QD As Button
    Public WithEvents FL_SM As Button
    Public WithEvents Label3 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label13 As Label
    Public WithEvents BC_SM As Button
    Public WithEvents BC_exit As Button
    Public WithEvents BC_QD As Button
    Public WithEvents Label14 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label16 As Label
    Friend WithEvents FL_BZL As ComboBox
    Friend WithEvents BC_BZL As ComboBox
    Public WithEvents JGH_SM As Button
    Friend WithEvents 插入间隔空列 As TabPage
    Public WithEvents KL_SM As Button
End Class
End Namespace
