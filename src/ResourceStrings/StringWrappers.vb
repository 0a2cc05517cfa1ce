' Stand-in: the per-class wrappers of the hidden-string lookup that the classes calling them lack.
' Each is a forward to ResourceStrings.StringTable ("#" & id); reachable unqualified through the
' project-level import of ResourceStrings (App.vbproj). A class's own member of the same name wins.
Namespace ResourceStrings

    Partial Public Module StringWrappers

        Public Function BoxIndex(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function BoxInt(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function ConvertColumnIndex(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function DecodeText(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetWrappedString(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetBoxedInt(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetColumnLetter(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetFromIndex(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetIDMessage(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetIndexedItem(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetIndexedValue(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetLabelTextId(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetLocalizedString(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetLocalizedText(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetLookupItem(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetMessageText(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetObjectFromIndex(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetOwnerAt(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetResourceByIndex(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetResourceObject(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetResourceString(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetResourceText(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetString(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetStringResource(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function GetStringValue(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function LoadResourceText(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function LoadText(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function LookupMessage(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function LookupString(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function LookupText(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function ResolveString(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function ToBoxedInt(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function ToObjectValue(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

        Public Function WrapIndex(ByVal id As Integer) As Object
            Return StringTable.GetString(id)
        End Function

    End Module

End Namespace
