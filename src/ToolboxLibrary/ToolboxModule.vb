Imports System.Reflection
Imports Microsoft.Win32
Imports Microsoft.Office.Interop.Excel
Namespace ToolboxLibrary
Partial Module ToolboxModule

End Module
End Namespace
