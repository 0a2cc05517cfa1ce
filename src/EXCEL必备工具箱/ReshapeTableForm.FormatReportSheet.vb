Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Class ReshapeTableForm
        Inherits Form

        Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub HandleFormAction(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ExcelExport.AddinGlobals.InitializeForm(Me)
        End Sub

        ''' <summary>
        ''' Any failure jumps to the Catch, so the sheet keeps whatever formatting ran before it and
        ''' nothing after it.
        ''' </summary>
        Private Sub FormatReportSheet(ByRef xls As Worksheet)
            Try
                ' Applies one fixed height of 20 points to every row of the sheet.
                xls.Rows.RowHeight = 20
                Dim wb As Workbook = CType(xls.Parent, Workbook)
                ' Gridline display belongs to the window, not the sheet, so the sheet must be
                ' active before the active window is changed.
                xls.Activate()
                SetDisplayGridlines(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow, False)
                ' 设置表头信息等数据
                With xls
                    .Range(ResourceStrings.StringTable.GetString(10812)).Value = ResourceStrings.StringTable.GetString(113020)
                    .Range(GetResourceByIndex(103218)).Value = GetResourceByIndex(113032)
                    .Range(GetResourceByIndex(17676)).Value = GetResourceByIndex(113052)
                    .Range(ResourceStrings.StringTable.GetString(17760)).Value = GetResourceByIndex(113062)
                    .Range(GetResourceByIndex(17768)).Value = ResourceStrings.StringTable.GetString(113072)
                    .Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(113082)
                    .Range(GetResourceByIndex(17880)).Value = GetResourceByIndex(32492)
                    .Range(GetResourceByIndex(17888)).Value = GetResourceByIndex(32500)
                    .Range(ResourceStrings.StringTable.GetString(17896)).Value = ResourceStrings.StringTable.GetString(113090)
                    .Range(GetResourceByIndex(17904)).Value = ResourceStrings.StringTable.GetString(113098)
                    .Range(ResourceStrings.StringTable.GetString(17912)).Value = ResourceStrings.StringTable.GetString(113082)
                    .Range(GetResourceByIndex(17920)).Value = GetResourceByIndex(32492)
                    .Range(ResourceStrings.StringTable.GetString(17928)).Value = GetResourceByIndex(32500)
                    .Range(ResourceStrings.StringTable.GetString(38240)).Value = GetResourceByIndex(67138)
                    .Range(ResourceStrings.StringTable.GetString(17936)).Value = ResourceStrings.StringTable.GetString(67146)
                    .Range(GetResourceByIndex(17944)).Value = GetResourceByIndex(67154)
                    .Range(GetResourceByIndex(18524)).Value = ResourceStrings.StringTable.GetString(113106)
                    .Range(ResourceStrings.StringTable.GetString(18604)).Value = ResourceStrings.StringTable.GetString(113140)
                    .Range(ResourceStrings.StringTable.GetString(18664)).Value = ResourceStrings.StringTable.GetString(113186)
                    .Range(GetResourceByIndex(18724)).Value = ResourceStrings.StringTable.GetString(113218)
                    .Range(ResourceStrings.StringTable.GetString(18784)).Value = ResourceStrings.StringTable.GetString(113276)
                    .Range(GetResourceByIndex(18844)).Value = ResourceStrings.StringTable.GetString(113410)
                    .Range(GetResourceByIndex(18904)).Value = ResourceStrings.StringTable.GetString(113452)
                    .Range(GetResourceByIndex(18964)).Value = ResourceStrings.StringTable.GetString(113524)
                    .Range(ResourceStrings.StringTable.GetString(19024)).Value = GetResourceByIndex(113556)
                    ' When Excel merges a range, it keeps only the upper-left value if other cells
                    ' in the range hold values.
                    .Range(ResourceStrings.StringTable.GetString(113598)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(113612)).Font.Bold = True
                    .Range(ResourceStrings.StringTable.GetString(113612)).Font.Color = -16776961
                    .Range(GetResourceByIndex(113626)).Font.Bold = True
                    With .Range(ResourceStrings.StringTable.GetString(113656)).Interior
                        .ThemeColor = 10
                        ' TintAndShade runs from -1 to 1, and positive values lighten the theme
                        ' colour, so 0.8 below is paler than 0.6.
                        .TintAndShade = 0.4
                    End With
                    With .Range(ResourceStrings.StringTable.GetString(113670)).Interior
                        .ThemeColor = 5
                        .TintAndShade = 0.6
                    End With
                    With .Range(ResourceStrings.StringTable.GetString(113686)).Interior
                        .ThemeColor = 6
                        .TintAndShade = 0.6
                    End With
                    With .Range(ResourceStrings.StringTable.GetString(113702)).Interior
                        .ThemeColor = 6
                        .TintAndShade = 0.8
                    End With
                End With
                With xls.Range(GetResourceByIndex(113718))
                    ' Gives each cell in the range its own continuous border and centres its
                    ' contents horizontally.
                    .Borders.LineStyle = XlLineStyle.xlContinuous
                    .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                End With
                ' Characters(start, length) is 1-based and counts into the text already in the
                ' cell, so (16, 6) covers characters 16 to 21. If the text written above changes,
                ' these offsets must change with it.
                With xls.Range(ResourceStrings.StringTable.GetString(18604)).Characters(16, 6).Font
                    .FontStyle = GetResourceByIndex(113734)
                    .Color = -16776961
                End With
                With xls.Range(ResourceStrings.StringTable.GetString(18724)).Characters(11, 3).Font
                    .FontStyle = ResourceStrings.StringTable.GetString(113734)
                    .Color = -16776961
                End With
                With xls.Range(GetResourceByIndex(18784)).Characters(13, 3).Font
                    .FontStyle = GetResourceByIndex(113734)
                    .Color = -16776961
                End With
                With xls.Range(ResourceStrings.StringTable.GetString(18844)).Characters(17, 3).Font
                    .FontStyle = ResourceStrings.StringTable.GetString(113734)
                    .Color = -16776961
                End With
            Catch ex As Exception
                ' The error is reported and not rethrown, so callers carry on with a partly
                ' formatted sheet.
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
