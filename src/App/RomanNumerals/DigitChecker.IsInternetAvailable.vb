' Reports whether a single ping to a fixed public host succeeds within 100 milliseconds, as a
' quick check for outside network access.
Imports System.Net.NetworkInformation

Namespace App.RomanNumerals
Partial Module DigitChecker

    Public Function IsInternetAvailable() As Boolean
        ' Stays False on timeout, any non-success status, or any exception, since the catch below
        ' swallows errors.
        Dim result As Boolean = False

        Try
            ' 检测是否可以访问外网（使用Ping到百度）
            Using pinger As New Ping()
                Dim reply = pinger.Send("www.baidu.com", 100)
                If reply.Status = IPStatus.Success Then
                    result = True
                End If
            End Using
        Catch ex As Exception
        End Try

        Return result
    End Function

End Module
End Namespace
