Imports EXCEL必备工具箱.源代码

Namespace EXCEL必备工具箱
Partial Public Class SettingsDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the given host context for this form to use. The function always returns Nothing, so
    ''' its result carries no value for callers.
    ''' </summary>
    Public Function Instance(ByVal RB1 As ExcelToolsRibbon)
        _hostContext = RB1
        Instance = Nothing
    End Function

    'Window关闭时
    Private Overloads Sub OnFormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the selected tab index as text so the dialog can reopen on the same tab. The value
        ' is "-1" when no tab is selected.
        ExcelExport.AddinGlobals.SaveSetting("", TabControl1.SelectedIndex.ToString())
    End Sub

End Class
End Namespace
