' Stand-in: the hidden-string wrapper that PictureMatchForm's designer reaches through Me.
' It forwards to ResourceStrings.StringTable ("#" & id).
Namespace EXCEL必备工具箱
    Partial Class PictureMatchForm
        Friend Shared Function GetResourceString(ByVal id As Integer) As Object
            Return ResourceStrings.StringTable.GetString(id)
        End Function
    End Class
End Namespace
