' Shared slot for the hook callback delegate used by this module's hooking code.
Imports Microsoft.Office.Interop.Excel
Imports OfficeCore = Microsoft.Office.Core.MsoCommandBarType

Partial Public Module WindowHookModule
    Public HookProcedure As HOOKPROC
End Module
