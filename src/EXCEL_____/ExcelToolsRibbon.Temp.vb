' TEMPORARY until the ribbon designer lands (issue 6): lets the hub compile.
Namespace EXCEL必备工具箱
Partial Class ExcelToolsRibbon
    Private components As System.ComponentModel.IContainer
    Friend WithEvents DH As Microsoft.Office.Tools.Ribbon.RibbonToggleButton
    Private Sub InitializeComponent()
    End Sub
End Class
Friend Class HostContext
 Inherits ExcelToolsRibbon
End Class
End Namespace
