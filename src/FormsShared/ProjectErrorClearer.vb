' Obfuscator proxy (the Catch block's closing runtime call): ProjectErrorClearer.Handle(slot) stands for
' ProjectData.ClearProjectError().
Friend NotInheritable Class ProjectErrorClearer

    Friend Shared ReadOnly ClearProjectError As Action = Sub() Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()

    Friend Shared Sub Handle(ByVal slot As Action)
        slot()
    End Sub
End Class
