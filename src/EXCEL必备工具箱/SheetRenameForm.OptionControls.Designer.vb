Namespace EXCEL必备工具箱
Partial Class SheetRenameForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Option1 As RadioButton
    Friend WithEvents Label16 As Label
    Public WithEvents Option6 As RadioButton
    Public WithEvents Option5 As RadioButton
    Public WithEvents Option4 As RadioButton
    Public WithEvents Label17 As Label
End Class
End Namespace
