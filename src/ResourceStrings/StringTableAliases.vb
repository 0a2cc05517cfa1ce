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

        Public Shared Function EFXp7hVamBp(ByVal id As Long) As String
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

        Public Shared Function kUTlEKQntub(ByVal id As Long) As String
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

        Public Shared Function FylkB5CEEaq(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class

    Public NotInheritable Class ResourceLookup
        Public Shared Function GetString(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function

        Public Shared Function uXfU4KFb6Vt(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace

Namespace roQSwZJU1thpLlVm0RZ
    Public NotInheritable Class e3ZHjEJod2ab9eZpWYs
        Public Shared Function u0AplbRQCt6(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace

Namespace Lv14hKFWInoLQx113cU
    Public NotInheritable Class R2BRD6FIHI9IT3PMsZj
        Public Shared Sub FX1UhSjC5tU()
            ResourceStrings.StringTable.Initialize()
        End Sub

        Public Shared Function zLJUhY1fV9M(ByVal id As Long) As String
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace
