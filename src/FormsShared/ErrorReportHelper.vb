' Obfuscator proxy (the Catch block's closing runtime call): ErrorReportHelper.Handle(slot) stands for
' ProjectData.ClearProjectError().
Friend NotInheritable Class ErrorReportHelper

    Friend Shared ReadOnly ComObjects As Action = Sub() Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()

    Friend Shared Sub Handle(ByVal slot As Action)
        slot()
    End Sub
End Class
