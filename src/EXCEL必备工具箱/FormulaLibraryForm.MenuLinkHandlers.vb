Namespace EXCEL必备工具箱
Partial Class FormulaLibraryForm
    Inherits System.Windows.Forms.Form

    Friend Shared DefaultInstance As FormulaLibraryForm

    Friend WithEvents QD As Windows.Forms.Button

    ''' <summary>
    ''' The property is found by name at run time, so sender must expose a readable property named
    ''' by resource string 107170, or CallByName throws. CStr turns its value into the key 菜单处理
    ''' receives.
    ''' </summary>
    Private Sub HandleLinkClick1(sender As Object, e As Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)))
    End Sub

    ''' <summary>
    ''' Same lookup as HandleLinkClick1; a change in how the key is read must be made in all three
    ''' handlers.
    ''' </summary>
    Private Sub HandleLinkClick2(sender As Object, e As Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)))
    End Sub

    Private Sub HandleLinkClick3(sender As Object, e As Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)))
    End Sub
End Class
End Namespace
