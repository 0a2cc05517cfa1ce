' Pings a host named in the resource string table and returns True only on a successful reply; any
' exception counts as offline.
Imports Validation

Namespace Validation
Partial Module ExcelHelper
    Public Function IsOnline() As Boolean

        Dim result As Boolean = False
        Try
            Using pinger As New System.Net.NetworkInformation.Ping()
                ' One attempt decides the result, with no retries.
                If pinger.Send(ResourceStrings.StringTable.GetString(56498)).Status = System.Net.NetworkInformation.IPStatus.Success Then result = True
            End Using

        Catch ex As Exception
        End Try
        Return result
    End Function

End Module
End Namespace
