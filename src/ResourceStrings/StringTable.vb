' Stand-in for the obfuscator's hidden-string table. The table and its decoder are not rebuilt:
' every id reads back as "#" & id, so distinct ids stay distinct. All other spellings forward here.
Namespace ResourceStrings

    Public NotInheritable Class StringTable

        Public Shared Function GetString(ByVal id As Long) As String
            Return "#" & id
        End Function

        Public Shared Sub Initialize()
        End Sub

    End Class

    Public NotInheritable Class Decoder
        Public Shared Function GetString(ByVal id As Long) As String
            Return StringTable.GetString(id)
        End Function
    End Class

    Public NotInheritable Class StringResources
        Public Shared Function GetString(ByVal id As Long) As String
            Return StringTable.GetString(id)
        End Function
    End Class

End Namespace
