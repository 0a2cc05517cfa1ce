Namespace ToolboxLibrary
Partial Module ToolboxModule
    Public Function StartupFileExists() As Boolean

        Dim BatStr As String = EnvironmentProxy.EnvironmentReader.GetVariable(GetWrappedString(30026))
        If Right(BatStr, 1) <> GetWrappedString(6548) Then
            BatStr = BatStr & CStr(GetWrappedString(6548))
        End If

        If My.Computer.FileSystem.FileExists(BatStr & GetWrappedString(54664)) Then
            Return True
        End If

        Return False
    End Function
End Module
End Namespace
