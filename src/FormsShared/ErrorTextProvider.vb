' Obfuscator proxies that no copy holds: the text of the last error (Err.Description, "" when none)
' and its trace output, which the merge tool writes after a run.
Friend NotInheritable Class ErrorTextProvider
    Friend Shared Function GetText() As String
        Return Err.Description
    End Function
End Class

Friend NotInheritable Class DebugTrace
    Friend Shared Sub Send(ByVal text As String)
        If text <> "" Then Debug.WriteLine(text)
    End Sub
End Class
