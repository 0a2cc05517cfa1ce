' A member of the add-in globals that no copy holds: the mail setup stores the mailbox password
' through it, so the settings never hold it as typed.
Namespace ExcelExport
Partial Module AddinGlobals
    ''' <summary>
    ''' The text as Base64 of its UTF-8 bytes.
    ''' </summary>
    Public Function EncodeValue(ByVal text As String) As String
        Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(text))
    End Function
End Module
End Namespace
