Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The sheet's ProtectContents flag, read under the accessor name the forms call.
    Friend Module ProtectContentsHelper
        Friend Function GetProtectContents(ByVal sht As Excel.Worksheet) As Boolean
            Return sht.ProtectContents
        End Function
    End Module
End Namespace
