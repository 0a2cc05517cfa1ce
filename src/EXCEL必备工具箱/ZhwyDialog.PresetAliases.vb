Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The names the preset editor (StatementPresetForm) and the other pieces use for this
    ' form's members, each standing for the plain member, and the few helpers they call.
    Partial Public Class ZhwyDialog

        ' The saved presets, by name.
        Friend ReadOnly Property DIC As Dictionary(Of String, String)
            Get
                Return SettingValues
            End Get
        End Property

        ' Lists the saved presets (name, record) on a new sheet, from A1 down.
        Friend Sub ZHQSL(ByVal sh As Excel.Worksheet)
            Dim row As Integer = 1
            For Each key As String In SettingValues.Keys
                sh.Cells(row, 1).Value = key
                sh.Cells(row, 2).Value = SettingValues(key)
                row += 1
            Next
        End Sub

        ' Called from the Catch blocks: reports the error.
        Private Sub Ending()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

    End Class
End Namespace
