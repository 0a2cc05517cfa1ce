Imports Microsoft.Office.Tools

Namespace ExcelExport
Partial Module AddinGlobals
    ' The obfuscator's proxies in this module, each one plain call.

    Private Function ToStringValue(ByVal key As Object) As Object
        Return ReadSetting(CStr(key))
    End Function

    Private Sub AssignText(ByVal key As String, ByVal value As String)
        SaveSetting(key, value)
    End Sub

    Private Function ResolveText(ByVal text As Object) As String
        Return CStr(text)
    End Function

    Private Function GetTextValue(ByVal text As Object) As String
        Return CStr(text)
    End Function

    Private Function GetHostObject() As CustomTaskPane
        Return TaskPane
    End Function

    Private Function GetWrappedValue(ByVal ribbons As RibbonUi.ExcelRibbonCollection) As EXCEL必备工具箱.ExcelToolsRibbon
        Return ribbons.MainRibbon
    End Function
End Module
End Namespace
