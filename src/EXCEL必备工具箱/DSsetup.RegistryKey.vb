Namespace EXCEL必备工具箱
    ' The registry key the form reads its model list from and clears.
    Partial Public Class DSsetup
        ' The add-in's settings key under HKCU, the one AddinGlobals.TrySaveValue opens.
        Private Shared ReadOnly CRYPTPublicLIB As String = ResourceStrings.StringTable.GetString(5168)
    End Class
End Namespace
