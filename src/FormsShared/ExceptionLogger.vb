' Obfuscator proxy (the Catch block's runtime call): ExceptionLogger.LogError(ex, slot) stands for
' ProjectData.SetProjectError(ex).
Friend NotInheritable Class ExceptionLogger

    Friend Shared ReadOnly ErrorCategory As Action(Of Exception) = Sub(ex) Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex)

    Friend Shared Sub LogError(ByVal ex As Exception, ByVal slot As Action(Of Exception))
        slot(ex)
    End Sub
End Class
