' Exports each sheet of the active workbook to its own file in a chosen folder, as xlsx, xls,
' tab-delimited text, CSV or PDF. The scope can be all sheets, only visible sheets, or the sheets
' selected in the active window. For each sheet, a method is invoked on the source sheet, the last
' workbook in the Workbooks collection is taken as the result, optionally renamed and stripped of
' formulas, then saved and closed. Calculation mode, screen updating and link prompts are switched
' off for the run and restored on completion, cancellation or error.
Imports System.IO
Imports System.Text
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.CompilerServices
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class SheetExportForm
        Inherits System.Windows.Forms.Form

        Private Sub RunExport(sender As Object, e As EventArgs)
            Dim sourceBook As Workbook
            Dim newBook As Workbook
            Dim oldCalculation As Integer
            Dim outputFolder As String
            Dim newSheetName As String
            Dim scope As String
            Dim selectedNames As List(Of String)
            Dim selectedIndex As Integer
            Dim selectedCount As Integer
            Dim sheetCount As Integer
            Dim sheetIndex As Integer
            Dim visibleState As Integer
            Dim basePath As String
            Dim newSheet As Worksheet
            Dim formulaCells As Range
            Dim values As Object(,)
            Dim fileText As String
            Dim fileEncoding As Encoding
            Dim keepFormulas As Boolean
            Dim app As Microsoft.Office.Interop.Excel.Application

            Try
                ' If no last sheet name is recorded, RunHelperAction gets one chance to set it; if
                ' it is still empty, the form closes, the ZCTIP dialog is shown and nothing is
                ' exported.
                If AddinGlobals.LastSheetName = "" Then
                    RunHelperAction()
                    If AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Dim tipForm As New ZCTIP
                        tipForm.ShowDialog()
                        Exit Sub
                    End If
                End If

                ' This check runs before any application setting is changed, so exiting here needs
                ' no restore.
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    ExcelHelper.ShowMessage(ResourceStrings.StringTable.GetString(424190), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                sourceBook = AddinGlobals.ExcelApp.ActiveWorkbook
                newBook = Nothing
                ' The original calculation mode is kept as an integer and written back before each
                ' later Exit Sub and after the loop, so the user's workbook does not stay in
                ' manual calculation.
                oldCalculation = CInt(AddinGlobals.ExcelApp.Calculation)
                AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationManual
                app = AddinGlobals.ExcelApp

                outputFolder = ""
                ' An empty folder box means the source workbook's own folder. A workbook that has
                ' never been saved has an empty Path, which Directory.Exists rejects, so the
                ' message is shown instead.
                If TextML.Text = "" Then
                    If Directory.Exists(sourceBook.Path) Then
                        outputFolder = sourceBook.Path
                    Else
                        ExcelHelper.ShowMessage(ResourceStrings.StringTable.GetString(424226), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        AddinGlobals.ExcelApp.Calculation = CType(oldCalculation, XlCalculation)
                        Exit Sub
                    End If
                Else
                    If Directory.Exists(TextML.Text) Then
                        outputFolder = TextML.Text
                    Else
                        ExcelHelper.ShowMessage(ResourceStrings.StringTable.GetString(424272), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        AddinGlobals.ExcelApp.Calculation = CType(oldCalculation, XlCalculation)
                        Exit Sub
                    End If
                End If

                ' The folder is saved as a setting before the trailing separator is added, so the
                ' stored value keeps the form the user entered.
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(424318), outputFolder)
                ' Ensures the folder ends with the resource-400 separator string, so sheet-based
                ' file names can be appended directly.
                If Strings.Right(outputFolder, 1) <> ResourceStrings.StringTable.GetString(400) Then
                    outputFolder = outputFolder & ResourceStrings.StringTable.GetString(400)
                End If

                keepFormulas = RadioButton1.Checked

                newSheetName = ""
                If CheckBox1.Checked Then
                    newSheetName = TextBox1.Text
                End If
                ' A replacement name is rejected if it exceeds Excel's 31-character sheet-name
                ' limit or contains any of the listed characters. After the message it is cleared,
                ' so the export goes on and new sheets keep their original names.
                If Len(newSheetName) > 31 Or InStr(newSheetName, ResourceStrings.StringTable.GetString(400), CompareMethod.Binary) > 0 Or InStr(newSheetName, CStr(GetOwnerAt(12594)), CompareMethod.Binary) > 0 Or InStr(newSheetName, ResourceStrings.StringTable.GetString(26826), CompareMethod.Binary) > 0 Or InStr(newSheetName, ResourceStrings.StringTable.GetString(5794), CompareMethod.Binary) > 0 Or InStr(newSheetName, ResourceStrings.StringTable.GetString(43570), CompareMethod.Binary) > 0 Or InStr(newSheetName, ResourceStrings.StringTable.GetString(21486), CompareMethod.Binary) > 0 Then
                    MsgBox(GetOwnerAt(424342), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    newSheetName = ""
                End If

                app.ScreenUpdating = False
                app.AskToUpdateLinks = False
                SetExportControlsEnabled(True)
                ProgressBar1.Value = 0
                ' The maximum equals the sheet count because the bar advances once for every
                ' sheet, including skipped ones.
                ProgressBar1.Maximum = sourceBook.Sheets.Count

                scope = ""
                If FWall.Checked Then
                    scope = ResourceStrings.StringTable.GetString(422520)
                End If
                If FWvisible.Checked Then
                    scope = ResourceStrings.StringTable.GetString(422472)
                End If
                If FWselected.Checked Then
                    scope = ResourceStrings.StringTable.GetString(422430)
                End If

                selectedNames = New List(Of String)
                ' For the selected-sheets scope, the names of the selected sheets are captured
                ' before the loop. Later filtering compares by name, because invoking methods on
                ' sheets can change which sheets are active or selected.
                If scope = CStr(GetOwnerAt(422430)) Then
                    selectedCount = AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets.Count
                    For selectedIndex = 1 To selectedCount
                        selectedNames.Add(CStr(CallByName(AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets(selectedIndex), ResourceStrings.StringTable.GetString(8238), CallType.Get)))
                    Next
                End If

                ' Under a WPS host the main window is minimised for the loop and maximised again
                ' after the loop, on cancellation and in the error handler.
                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = XlWindowState.xlMinimized
                End If

                sheetCount = sourceBook.Sheets.Count
                For sheetIndex = 1 To sheetCount
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    ' DoEvents lets the form handle a close request between sheets. The flag is
                    ' checked right after, so cancellation takes effect before the next sheet,
                    ' with application settings restored.
                    System.Windows.Forms.Application.DoEvents()
                    If _closingRequested Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        If AddinGlobals.IsWpsHost Then
                            AddinGlobals.ExcelApp.WindowState = XlWindowState.xlMaximized
                        End If
                        AddinGlobals.ExcelApp.Calculation = CType(oldCalculation, XlCalculation)
                        Exit Sub
                    End If

                    ' The value is compared with -1, which is XlSheetVisibility.xlSheetVisible.
                    visibleState = CInt(CallByName(sourceBook.Sheets(sheetIndex), ResourceStrings.StringTable.GetString(133964), CallType.Get))

                    If scope = ResourceStrings.StringTable.GetString(422520) Then
                        ' For the all-sheets scope, hidden sheets are made visible just long
                        ' enough for the method call and then reset. For example, state 0 (hidden)
                        ' or 2 (very hidden) is set to -1, the call runs, and 0 or 2 is written
                        ' back.
                        If visibleState = -1 Then
                            CallByName(sourceBook.Sheets(sheetIndex), ResourceStrings.StringTable.GetString(13302), CallType.Method)
                        Else
                            CallByName(sourceBook.Sheets(sheetIndex), CStr(GetOwnerAt(133964)), CallType.Let, XlSheetVisibility.xlSheetVisible)
                            CallByName(sourceBook.Sheets(sheetIndex), CStr(GetOwnerAt(13302)), CallType.Method)
                            CallByName(sourceBook.Sheets(sheetIndex), CStr(GetOwnerAt(133964)), CallType.Let, visibleState)
                        End If
                    End If

                    If scope = ResourceStrings.StringTable.GetString(422472) Then
                        ' Continue For skips the save step as well, so non-visible sheets produce
                        ' no file.
                        If visibleState <> -1 Then
                            Continue For
                        End If
                        CallByName(sourceBook.Sheets(sheetIndex), ResourceStrings.StringTable.GetString(13302), CallType.Method)
                    End If

                    If scope = ResourceStrings.StringTable.GetString(422430) Then
                        If Not selectedNames.Contains(CStr(CallByName(sourceBook.Sheets(sheetIndex), ResourceStrings.StringTable.GetString(8238), CallType.Get))) Then
                            Continue For
                        End If
                        CallByName(sourceBook.Sheets(sheetIndex), CStr(GetOwnerAt(13302)), CallType.Method)
                    End If

                    ' Takes the newest workbook, relying on the call above having opened one at
                    ' the end of the collection.
                    newBook = app.Workbooks(app.Workbooks.Count)
                    ' Every exported workbook gets the same sheet name; this causes no clash
                    ' because each is a separate workbook.
                    If newSheetName <> "" Then
                        CallByName(newBook.ActiveSheet, ResourceStrings.StringTable.GetString(8238), CallType.Let, newSheetName)
                    End If

                    If Not keepFormulas Then
                        newSheet = CType(newBook.ActiveSheet, Worksheet)
                        ' A protected sheet cannot be overwritten, so the user is told which
                        ' source sheet kept its formulas. That workbook is still saved.
                        If newSheet.ProtectContents Then
                            ExcelHelper.ShowMessage(GetOwnerAt(424440) & CallByName(sourceBook.Sheets(sheetIndex), CStr(GetOwnerAt(8238)), CallType.Get) & ResourceStrings.StringTable.GetString(424452), MsgBoxStyle.Information, GetOwnerAt(380))
                        Else
                            formulaCells = Nothing
                            ' SpecialCells raises an error when no formula cells exist; the empty
                            ' Catch leaves formulaCells as Nothing, and the conversion is skipped.
                            Try
                                formulaCells = newSheet.UsedRange.SpecialCells(XlCellType.xlCellTypeFormulas)
                            Catch
                            End Try
                            If formulaCells IsNot Nothing Then
                                For Each area As Range In formulaCells.Areas
                                    ' Value of a single cell is a scalar, not an array, so it is
                                    ' converted directly. Larger areas return a 1-based
                                    ' two-dimensional array that is converted element by element
                                    ' and written back in one assignment.
                                    If area.Rows.Count = 1 AndAlso area.Columns.Count = 1 Then
                                        area.Value = ExcelHelper.ReadCellValue(area.Value, True, False)
                                    Else
                                        values = CType(area.Value, Object(,))
                                        For row = 1 To area.Rows.Count
                                            For col = 1 To area.Columns.Count
                                                values(row, col) = ExcelHelper.ReadCellValue(values(row, col), True, False)
                                            Next
                                        Next
                                        area.Value = values
                                    End If
                                Next
                            End If
                        End If
                    End If

                    ' The file name comes from the source sheet's name, cleaned for file-system
                    ' use, not from any replacement name given above.
                    basePath = outputFolder & ExcelHelper.CleanFileName(CStr(CallByName(sourceBook.Sheets(sheetIndex), ResourceStrings.StringTable.GetString(8238), CallType.Get)), "")

                    If rXLSX.Checked Then
                        newBook.SaveAs(basePath & ResourceStrings.StringTable.GetString(24422), AccessMode:=XlSaveAsAccessMode.xlNoChange)
                    End If
                    If rXLS.Checked Then
                        ' 56 is the XlFileFormat value xlExcel8, the legacy binary workbook
                        ' format.
                        newBook.SaveAs(basePath & ResourceStrings.StringTable.GetString(24896), 56, AccessMode:=XlSaveAsAccessMode.xlNoChange)
                    End If
                    If rTAB.Checked Then
                        newBook.SaveAs(basePath & CStr(GetOwnerAt(424482)), XlFileFormat.xlUnicodeText, AccessMode:=XlSaveAsAccessMode.xlNoChange)
                    End If
                    If rCSV.Checked Then
                        newBook.SaveAs(basePath & ResourceStrings.StringTable.GetString(424494), XlFileFormat.xlCSV, AccessMode:=XlSaveAsAccessMode.xlNoChange)
                    End If
                    If rPDF.Checked Then
                        ' Late-bound call on the new workbook's first sheet. The two-item name
                        ' array means both arguments, xlTypePDF and the target path, are passed by
                        ' name.
                        NewLateBinding.LateCall(newBook.Sheets(1), Nothing, CStr(GetOwnerAt(424506)), New Object() {XlFixedFormatType.xlTypePDF, basePath & CStr(GetOwnerAt(25196))}, New String() {CStr(GetOwnerAt(8226)), CStr(GetOwnerAt(424548))}, Nothing, Nothing, True)
                    End If

                    ' Toggling TopMost brings the form forward and repaints it, so progress stays
                    ' visible while Excel windows change.
                    Me.TopMost = True
                    Me.Refresh()
                    Me.TopMost = False

                    If Not rPDF.Checked Then
                        If Not rTAB.Checked Then
                            ' Except for PDF and tab-text output, the file is switched to
                            ' read-only access before closing. Close(False) then discards any
                            ' unsaved changes.
                            newBook.ChangeFileAccess(XlFileAccess.xlReadOnly)
                        End If
                    End If
                    newBook.Close(False)

                    ' The tab-delimited file is re-encoded only after the workbook is closed, so
                    ' Excel no longer holds the file. It is read with the encoding detected from
                    ' its content and rewritten with the encoding named by resource 1274.
                    If rTAB.Checked Then
                        fileEncoding = ExcelHelper.DetectFileEncoding(basePath & CStr(GetOwnerAt(424482)))
                        fileText = File.ReadAllText(basePath & CStr(GetOwnerAt(424482)), fileEncoding)
                        File.WriteAllText(basePath & CStr(GetOwnerAt(424482)), fileText, Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)))
                    End If

                    Me.TopMost = True
                    Me.Refresh()
                    Me.TopMost = False
                Next

                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = XlWindowState.xlMaximized
                    Me.Activate()
                End If

                AddinGlobals.ExcelApp.Calculation = CType(oldCalculation, XlCalculation)
                app.ScreenUpdating = True
                app.AskToUpdateLinks = True
                SetExportControlsEnabled(False)
                app = Nothing
                ' The form closes here only when the add-in is not initialised; otherwise it stays
                ' open for further exports.
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                sourceBook = Nothing
                ExcelHelper.ShowMessage(ResourceStrings.StringTable.GetString(424568), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))

            Catch ex As Exception
                ' The error path restores link prompts and the WPS window state, then hands the
                ' rest of the cleanup to RunCleanup.
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = XlWindowState.xlMaximized
                End If
                RunCleanup()
            End Try
        End Sub
    End Class
End Namespace
