' Stand-in: the other spellings of the hidden-string lookup, each a forward to ResourceStrings.StringTable.
Public NotInheritable Class StringTable

    Public Shared ReadOnly Property Current As New Reader

    Public Shared Function GetString(ByVal id As Long) As String
        Return ResourceStrings.StringTable.GetString(id)
    End Function

    Public Shared Function GetText(ByVal id As Long) As String
        Return ResourceStrings.StringTable.GetString(id)
    End Function

    Public NotInheritable Class Decoder
        Public Shared Function GetText(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class

    Public NotInheritable Class Reader
        Public Sub Initialize()
            ResourceStrings.StringTable.Initialize()
        End Sub

        Public Function GetText(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Function [Get](ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class

End Class

Public NotInheritable Class TextTable
    Public Shared Function GetText(ByVal id As Long) As String
        Return ResourceStrings.StringTable.GetString(id)
    End Function
End Class

Namespace TextResources
    Public NotInheritable Class StringTable
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace

Namespace ResourceBootstrap
    Public NotInheritable Class ResourceLoader
        Public Shared Sub Initialize()
            ResourceStrings.StringTable.Initialize()
        End Sub

        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace

Namespace StartupBootstrap
    Public NotInheritable Class StartupInitializer
        Public Shared Sub Initialize()
            ResourceStrings.StringTable.Initialize()
        End Sub
    End Class
End Namespace

Namespace Bootstrapper
    Public NotInheritable Class StringDecoder
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace

Namespace ResourceProvider
    Public NotInheritable Class MessageTable
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Shared Function GetText(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Shared Function GetMessageString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace

Namespace StringResources
    Public Module StringLookup
        Public Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Module

    Public NotInheritable Class StringResources
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class

    Public NotInheritable Class ComponentInitializer
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Shared Function GetText(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Shared Function GetComponentString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class

    Public NotInheritable Class LiteralTable
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Shared Function GetLiteral(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Shared Function GetLiteralString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class

    Public NotInheritable Class ResourceLookup
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Shared Function LookupResourceString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace

Namespace TextDecoding
    Public NotInheritable Class TextDecoder
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace

Namespace StringDecoding
    Public NotInheritable Class StringTableDecoder
        Public Shared Sub Initialize()
            ResourceStrings.StringTable.Initialize()
        End Sub

        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace
