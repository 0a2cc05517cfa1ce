Namespace xonJv44IFoTWPNU4gr
Partial Module ToolboxModule
    Public Function StartupFileExists() As Boolean

        Dim BatStr As String = cZdkqMApgx8Hwp6fUN.VCSr8PnWgBDY973oyJ.jcW0t4qSTUW(ExZ1pnbWkFK(30026))
        If Right(BatStr, 1) <> ExZ1pnbWkFK(6548) Then
            BatStr = BatStr & CStr(ExZ1pnbWkFK(6548))
        End If

        If My.Computer.FileSystem.FileExists(BatStr & ExZ1pnbWkFK(54664)) Then
            Return True
        End If

        Return False
    End Function
End Module
End Namespace
