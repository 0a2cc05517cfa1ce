Namespace EXCEL必备工具箱
Partial Class SettingsDialog
    Inherits System.Windows.Forms.Form

End Class
End Namespace
