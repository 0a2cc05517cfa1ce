' Helpers that let the sheet export form set up a destination workbook and copy print layout from
' one sheet to another. PrepareWorkbook creates a workbook only when none is passed in.
' DeleGetsheet removes the blank default sheets that a new workbook starts with. CreateSheet finds
' a named sheet or appends one. These three take ByRef arguments so the caller's variables receive
' the created objects. CopyPageSetup copies titles, headers, margins, scaling and print area group
' by group, and errors in one group are swallowed.
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class SheetExportForm
        Inherits System.Windows.Forms.Form

        '新建指定表
        ''' <summary>
        ''' 指定工作簿,检查是否存在指定名称的工作表,不存在则创建
        ''' </summary>
        Private Sub CreateSheet(ByRef book As Workbook, ByRef sheet As Worksheet, ByVal item As String)
            Try
                ' The method only acts when the caller has no sheet yet, so a sheet already passed
                ' in is left unchanged.
                If sheet Is Nothing Then
                    If Validation.ExcelHelper.SheetExists(book, item) = True Then
                        sheet = book.Sheets(item)
                        Return
                    Else
                        ' The new sheet goes after the current last worksheet and is then renamed
                        ' to item. An invalid name throws at the rename and is handled by
                        ' RunCleanup, not by the caller.
                        sheet = book.Worksheets.Add(After:=book.Worksheets.Item(book.Worksheets.Count))
                        sheet.Name = item
                    End If
                End If
            Catch ex As Exception
                RunCleanup()
            End Try
        End Sub

        Private Sub PrepareWorkbook(ByRef book As Workbook)
            Try
                If book Is Nothing Then
                    BooleanSetter.ApplyFormState(Me, True, BooleanSetter.TopMost)
                    book = ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add
                    BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
                    ' Under the WPS host, calculation is switched to manual right after the new
                    ' workbook exists. A workbook passed in is never touched.
                    If ExcelExport.AddinGlobals.IsWpsHost Then
                        ExcelExport.AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationManual
                    End If
                End If
            Catch ex As Exception
                ' Errors are reported rather than rethrown, so book stays Nothing if Workbooks.Add
                ' failed.
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' 删除新建工作簿时默认生成的工作表
        ''' </summary>
        Private Sub DeleGetsheet(ByRef book As Workbook)
            Try
                Dim series As Worksheet = Nothing
                ' The loop walks indices downward so a deletion never shifts the indices still to
                ' visit. With three sheets per new workbook it checks 3, then 2, then 1.
                For k = ExcelExport.AddinGlobals.ExcelApp.SheetsInNewWorkbook To 1 Step -1
                    series = book.Sheets(k)
                    ' Only sheets whose name still matches the default name for their position are
                    ' candidates, so renamed or moved sheets are kept.
                    If series.Name = "Sheet" & k Then
                        If Validation.ExcelHelper.IsWorksheetBlank(series, False) Then
                            ' At least one sheet always remains, because deletion is skipped when
                            ' it is the last one.
                            If book.Sheets.Count > 1 Then
                                DeleteWorksheet(series)
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' 复制页面设置
        ''' </summary>
        Private Sub CopyPageSetup(ByVal source As Worksheet, ByVal target As Worksheet)
            ' When no printer is installed, nothing is copied at all.
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count <> 0 Then
                Try
                    Dim img = target.PageSetup
                    ' Each property group has its own Try, so a failure in one group does not stop
                    ' later groups. It does skip the rest of its own group; for example, a failing
                    ' LeftHeader leaves every header, footer and margin uncopied.
                    Try
                        img.PrintTitleRows = source.PageSetup.PrintTitleRows
                        img.PrintTitleColumns = source.PageSetup.PrintTitleColumns
                    Catch ex As Exception
                    End Try
                    Try
                        img.LeftHeader = source.PageSetup.LeftHeader
                        img.CenterHeader = source.PageSetup.CenterHeader
                        img.RightHeader = source.PageSetup.RightHeader
                        img.LeftFooter = source.PageSetup.LeftFooter
                        img.CenterFooter = source.PageSetup.CenterFooter
                        img.RightFooter = source.PageSetup.RightFooter
                        SetLeftMargin(img, source.PageSetup.LeftMargin)
                        img.RightMargin = GetRightMargin(source.PageSetup)
                        SetTopMargin(img, source.PageSetup.TopMargin)
                        img.BottomMargin = GetBottomMargin(source.PageSetup)
                        img.HeaderMargin = source.PageSetup.HeaderMargin
                        img.FooterMargin = source.PageSetup.FooterMargin
                    Catch ex As Exception
                    End Try
                    Try
                        img.PrintHeadings = source.PageSetup.PrintHeadings
                        img.PrintGridlines = source.PageSetup.PrintGridlines
                    Catch ex As Exception
                    End Try
                    Try
                        img.CenterHorizontally = source.PageSetup.CenterHorizontally
                        img.CenterVertically = source.PageSetup.CenterVertically
                    Catch ex As Exception
                    End Try
                    Try
                        img.Orientation = source.PageSetup.Orientation
                        ' Called with the source sheet's black-and-white setting.
                        Validation.ExcelHelper.SetBlackAndWhitePrint(target, source.PageSetup.BlackAndWhite)
                        ' Zoom returns False when the source uses fit-to-pages scaling. CInt turns
                        ' that into 0, so the target zoom is left as it was.
                        If CInt(source.PageSetup.Zoom) > 0 Then
                            img.Zoom = source.PageSetup.Zoom
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        img.FitToPagesWide = source.PageSetup.FitToPagesWide
                        img.FitToPagesTall = source.PageSetup.FitToPagesTall
                    Catch ex As Exception
                    End Try
                    Try
                        img.PrintArea = source.PageSetup.PrintArea
                    Catch ex As Exception
                    End Try
                    ' The local reference to the PageSetup COM object is dropped once copying
                    ' ends.
                    img = Nothing
                Catch ex As Exception
                End Try
            End If
        End Sub
    End Class
End Namespace
