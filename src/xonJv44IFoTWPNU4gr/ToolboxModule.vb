Imports System.Reflection
Imports Microsoft.Win32
Imports Microsoft.Office.Interop.Excel
Namespace xonJv44IFoTWPNU4gr
Partial Module ToolboxModule

End Module
End Namespace
