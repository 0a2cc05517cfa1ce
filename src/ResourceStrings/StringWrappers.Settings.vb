' The same wrappers where a class calls them with a setting key or a path instead of an id:
' there they stood for the add-in's setting reader (and, for GetStringValue, its parent-folder helper).
Namespace ResourceStrings

    Partial Public Module StringWrappers

        Public Function GetStringResource(ByVal key As String) As Object
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Public Function LookupText(ByVal key As String) As Object
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Public Function GetResourceObject(ByVal key As String) As Object
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Public Function ResolveString(ByVal key As String) As Object
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Public Function GetStringResult(ByVal key As String) As Object
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Public Function LookupValue(ByVal key As String) As Object
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Public Function GetStringValue(ByVal path As String) As Object
            Return ExcelExport.AddinGlobals.GetParentPath(path)
        End Function

    End Module

End Namespace
