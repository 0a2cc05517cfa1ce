' Obfuscator proxy: ErrorLogger.LogError(ex, slot) stands for the Catch block's
' ProjectData.SetProjectError(ex), as the compiler writes it.
Friend NotInheritable Class ErrorLogger

    Friend Shared ReadOnly ErrorCategory As Action(Of Exception) = Sub(ex) Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex)
    Friend Shared ReadOnly MarginSetting As Action(Of Exception) = Sub(ex) Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex)

    Friend Shared Sub LogError(ByVal ex As Exception, ByVal slot As Action(Of Exception))
        slot(ex)
    End Sub
End Class
