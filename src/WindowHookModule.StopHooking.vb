' Teardown routines: StopHooking unloads tabs when IsHooked is set, while UninstallHook removes
' the Windows hook by its stored handle. Both swallow every exception.
Imports Excel = Microsoft.Office.Interop.Excel
Imports EXCEL必备工具箱

Partial Public Module WindowHookModule
    Public TabFormsByHandle As Dictionary(Of Integer, MultiTabForm)
    Public ActiveTabForm As MultiTabForm
    Public ListenersByHandle As Dictionary(Of Integer, NativeWindowListener)
    Public ActiveListener As NativeWindowListener

    Public IsHooked As Boolean
    Public PendingNames As List(Of String)
    Public SkippedNames As List(Of String)

    Public IsActivated As Boolean
    Private isProcessing As Boolean

    Private isHookPaused As Boolean

    Sub StopHooking()
        Try
            If IsHooked Then
                ' If ReleaseResources throws, the error is swallowed and IsHooked stays True.
                ReleaseResources()
                IsHooked = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Sub UninstallHook()
        Try
            ' A nonzero handle converts to True; resetting it to 0 makes a repeated call do
            ' nothing.
            If hookHandle Then
                UnhookWindowsHookEx(hookHandle)
                hookHandle = 0
                IsHooked = False
            End If
        Catch ex As Exception
        End Try
    End Sub
End Module
