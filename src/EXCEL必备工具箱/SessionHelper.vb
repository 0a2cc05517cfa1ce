Imports CutCopyHooks

Namespace EXCEL必备工具箱
''' <summary>
''' The names ThisAddIn uses to start and stop the background hooks (HookManager) that redraw the
''' reading crosshair on mouse, scroll and window moves.
''' </summary>
Public Module SessionHelper
    Public Sub OnStartup()
        HookManager.InstallHooks()
    End Sub

    Public Sub OnShutdown()
        HookManager.UninstallHooks()
    End Sub
End Module
End Namespace
