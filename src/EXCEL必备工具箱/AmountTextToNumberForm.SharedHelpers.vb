Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Tools.Excel
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports Office = Microsoft.Office.Core
Imports System.Threading.Thread
Imports iTextSharp
Imports iTextSharp.text.pdf
Imports System.Security.Cryptography
Imports OpenMcdf
Imports Microsoft.Office.Tools.Ribbon
Imports System.Security.Cryptography.X509Certificates

Namespace EXCEL必备工具箱
Partial Public Class AmountTextToNumberForm
    Inherits Form

    Friend Shared Sub InvokeSharedInit()
        Global.ExcelExport.AddinGlobals.ReportError()
    End Sub

    Friend Shared Function GetWorkbookCount(a As Object) As Integer
        Return DirectCast(a, Excel.Workbooks).Count
    End Function

    Friend Shared Function IsRangeEditable(a As Object) As Boolean
        ' AllowEdit reports whether the range can be edited while its sheet is protected.
        Return DirectCast(a, Excel.Range).AllowEdit
    End Function

    Friend Shared Function GetBlockCount(a As Object) As Integer
        ' Only a List(Of Object(,)) is accepted; other types throw InvalidCastException, and
        ' Nothing fails at Count.
        Return DirectCast(a, List(Of Object(,))).Count
    End Function

    Friend Shared Function IsSupportedObject(a As Object) As Boolean
        Return Global.Validation.ExcelHelper.IsErrorCellValue(a)
    End Function

    Friend Shared Function ComputeHashCode(a As Object) As UInteger
        ' DirectCast does not convert, so a non-String argument throws instead of being hashed as
        ' text.
        Return Global.StringHasher.ComputeStringHash(DirectCast(a, String))
    End Function

    Friend Shared Sub ResetState()
        Global.ApplicationCore.EmbeddedAssemblyLoader.EnsureInitialized()
    End Sub
End Class
End Namespace
