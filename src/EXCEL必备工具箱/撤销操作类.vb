Imports System.Runtime.InteropServices

Namespace EXCEL必备工具箱
    ''' <summary>
    ''' The add-in's automation object (COMAddIn.Object): other add-ins and macros call it to undo
    ''' the last tool run, from the snapshots the tools took through SheetExport.ExcelSheetExporter.
    ''' </summary>
    <ComVisible(True)>
    <ClassInterface(ClassInterfaceType.AutoDispatch)>
    Public Class 撤销操作类
        Public Sub 撤销()
            Try
                SheetExport.ExcelSheetExporter.RunJobs()
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
