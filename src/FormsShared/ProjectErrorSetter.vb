' Obfuscator proxy: ProjectErrorSetter.LogError(ex, slot) stands for the Catch block's
' ProjectData.SetProjectError(ex), as the compiler writes it.
Friend NotInheritable Class ProjectErrorSetter

    Friend Shared ReadOnly SetProjectError As Action(Of Exception) = Sub(ex) Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex)

    Friend Shared Sub LogError(ByVal ex As Exception, ByVal slot As Action(Of Exception))
        slot(ex)
    End Sub
End Class
