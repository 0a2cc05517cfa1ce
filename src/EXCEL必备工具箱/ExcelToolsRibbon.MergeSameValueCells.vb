' Ribbon button handlers. The main one finds marker rows in a selection and treats the rows
' between them as detail blocks. Into each marker row's second-column cell it writes a
' resource-built expression over that block's second-column cells, and it wraps these edits in a
' backup/commit pair. The other two handlers only open a dialog. All three first check
' WorkbookUtilities.GetKeyState(17): a negative result opens an OutputForm, tagged with a property
' of the clicked control, instead of the normal action.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools.Ribbon
Imports AddInContext
Imports ExcelUtilities
Imports ResourceStrings

Namespace EXCEL必备工具箱
    Partial Public Class ExcelToolsRibbon
        Inherits RibbonBase

        Private Sub MergeSameValueCells(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button3.Click
            Dim rowIndex As Integer
            Dim foundIndex As Integer
            Dim answer As MsgBoxResult
            Dim rowCount As Integer
            Dim columnCount As Integer
            Dim rng As Excel.Range
            Dim cellText As String
            Dim markRows() As Integer
            Dim lastRow As Integer
            Dim sheet As Excel.Worksheet

            ' A negative key state replaces the whole operation with the OutputForm. No workbook
            ' access happens on this path.
            If WorkbookUtilities.GetKeyState(17) < 0 Then
                Dim helpForm As New OutputForm
                helpForm.Tag = CallByName(e, StringResources.GetString(16960), CallType.Get)
                helpForm.ShowDialog()
                Exit Sub
            End If

            Try
                Dim app As Excel.Application = WorkbookUtilities.ExcelApp
                sheet = CType(app.ActiveSheet, Excel.Worksheet)
                ' Only proceeds when the selection's type name matches the resource string. Other
                ' selection types return silently.
                If TypeName(app.Selection) <> StringResources.GetString(17456) Then
                    Exit Sub
                End If
                ' Clipping to UsedRange keeps whole-column selections down to used rows. Nothing
                ' means the selection lies wholly outside the used area.
                rng = app.Intersect(CType(app.Selection, Excel.Range), sheet.UsedRange)
                If rng Is Nothing Then
                    Exit Sub
                End If
                ' The backup is taken before any edit. Every early exit below, including a No
                ' answer, leaves without calling CommitBackup.
                SheetExport.ExcelSheetExporter.BackupRange(rng, 0)

                ' Slot 0 is a placeholder, so marks are 1-based and UBound(markRows) equals the
                ' number of marked rows.
                ReDim markRows(0)
                rowCount = rng.Rows.Count
                columnCount = rng.Columns.Count
                For rowIndex = 1 To rowCount
                    cellText = CStr(CallByName(rng.Cells(rowIndex, 1), StringResources.GetString(17534), CallType.Get))
                    cellText = Replace(cellText, StringResources.GetString(17548), "")
                    ' A row is marked when its cleaned text equals the marker string, or when its
                    ' first or last two characters equal it.
                    If cellText = StringResources.GetString(17554) Or Left(cellText, 2) = StringResources.GetString(17554) Or Right(cellText, 2) = StringResources.GetString(17554) Then
                        ReDim Preserve markRows(UBound(markRows) + 1)
                        markRows(UBound(markRows)) = rowIndex
                    End If
                Next

                foundIndex = 0
                If UBound(markRows) = 0 Then
                    ' Fallback when column 1 has no marker. Cells(i) walks across each row before
                    ' moving down, so this finds the first marker in reading order.
                    For rowIndex = 1 To rng.Cells.Count
                        cellText = CStr(CallByName(rng.Cells(rowIndex), StringResources.GetString(17534), CallType.Get))
                        cellText = Replace(cellText, StringResources.GetString(17548), "")
                        If cellText = StringResources.GetString(17554) Or Left(cellText, 2) = StringResources.GetString(17554) Or Right(cellText, 2) = StringResources.GetString(17554) Then
                            foundIndex = rowIndex
                            Exit For
                        End If
                    Next
                    If foundIndex = 0 Then
                        MsgBox(StringResources.GetString(17562), MsgBoxStyle.Information, StringResources.GetString(17154))
                        Exit Sub
                    End If

                    answer = MsgBox(StringResources.GetString(17592) & (StringResources.GetString(17628) & CallByName(rng.Cells(foundIndex), StringResources.GetString(17184), CallType.Get, False, False) & StringResources.GetString(17636) & StringResources.GetString(17662) & StringResources.GetString(17670)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.GetString(17154))
                    If answer <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                    ' Rebuilds the range starting at the found cell's column. The found cell's
                    ' value is converted to a relative column by subtracting rng.Column and adding
                    ' 1. For example, with rng starting at column 3 and a found value of 5, the
                    ' result is 5-3+1=3, the range's third column.
                    rng = app.Range(rng.Cells(1, CInt(CallByName(rng.Cells(foundIndex), StringResources.GetString(17696), CallType.Get)) - rng.Column + 1), rng.Cells(rowCount, columnCount))
                    If rng Is Nothing Then
                        Exit Sub
                    End If

                    ' The rescan always marks at least the found cell's row, so markRows(1) exists
                    ' for the checks below.
                    ReDim markRows(0)
                    rowCount = rng.Rows.Count
                    columnCount = rng.Columns.Count
                    For rowIndex = 1 To rowCount
                        cellText = CStr(CallByName(rng.Cells(rowIndex, 1), StringResources.GetString(17534), CallType.Get))
                        cellText = Replace(cellText, StringResources.GetString(17548), "")
                        If cellText = StringResources.GetString(17554) Or Left(cellText, 2) = StringResources.GetString(17554) Or Right(cellText, 2) = StringResources.GetString(17554) Then
                            ReDim Preserve markRows(UBound(markRows) + 1)
                            markRows(UBound(markRows)) = rowIndex
                        End If
                    Next
                End If

                ' With the first mark at row 1 and every row marked, no detail rows remain, so
                ' this case is rejected.
                If markRows(1) = 1 And UBound(markRows) = rowCount Then
                    MsgBox(StringResources.GetString(17712), MsgBoxStyle.Critical, StringResources.GetString(17154))
                    Exit Sub
                End If

                For rowIndex = 1 To UBound(markRows)
                    ' The first mark alone decides the layout for every block. If it is row 1,
                    ' summaries sit above their details; otherwise they sit below.
                    If markRows(1) = 1 Then
                        '汇总行在明细的上方
                        If rowIndex >= UBound(markRows) Then
                            ' With 10 rows and marks at 1 and 5, the blocks are rows 2-4 and rows
                            ' 6-10.
                            lastRow = rowCount
                        Else
                            lastRow = markRows(rowIndex + 1) - 1
                        End If
                        ' Address(False, False) gives a relative reference without dollar signs,
                        ' embedded between two resource fragments.
                        CallByName(rng.Cells(markRows(rowIndex), 2), StringResources.GetString(17214), CallType.Let, StringResources.GetString(17378) & app.Range(rng.Cells(markRows(rowIndex) + 1, 2), rng.Cells(lastRow, 2)).Address(False, False) & StringResources.GetString(17250))
                        ' Only with more than two columns, so the span from column 2 to the last
                        ' column covers at least two cells.
                        If columnCount > 2 Then
                            CallByName(rng.Cells(markRows(rowIndex), 2), StringResources.GetString(17392), CallType.Method, app.Range(rng.Cells(markRows(rowIndex), 2), rng.Cells(markRows(rowIndex), columnCount)))
                        End If
                    Else
                        '汇总行在明细的下方
                        If rowIndex = 1 Then
                            ' With marks at 4 and 9, the blocks are rows 1-3 and rows 5-8. Rows
                            ' after the last mark get no summary.
                            lastRow = 1
                        Else
                            lastRow = markRows(rowIndex - 1) + 1
                        End If
                        CallByName(rng.Cells(markRows(rowIndex), 2), StringResources.GetString(17214), CallType.Let, StringResources.GetString(17378) & app.Range(rng.Cells(lastRow, 2), rng.Cells(markRows(rowIndex) - 1, 2)).Address(False, False) & StringResources.GetString(17250))
                        If columnCount > 2 Then
                            CallByName(rng.Cells(markRows(rowIndex), 2), StringResources.GetString(17392), CallType.Method, app.Range(rng.Cells(markRows(rowIndex), 2), rng.Cells(markRows(rowIndex), columnCount)))
                        End If
                    End If
                Next

                app = Nothing
                ' Reached only after every block is written. An exception skips the commit and
                ' goes to the message box.
                SheetExport.ExcelSheetExporter.CommitBackup(StringResources.GetString(17798))
            Catch ex As Exception
                ' Any error, including one from the Excel interop calls, is shown as an
                ' information message rather than rethrown.
                MsgBox(ex.Message, MsgBoxStyle.Information, StringResources.GetString(17154))
            End Try
        End Sub

        ''' <summary>
        ''' Opens the GSTY dialog unless the key state is negative, in which case it opens the
        ''' tagged OutputForm.
        ''' </summary>
        Private Sub OpenProgressDialog(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button20.Click
            Dim x As OutputForm
            If WorkbookUtilities.GetKeyState(17) >= 0 Then
                Dim o As New GSTY
                o.ShowDialog()
            Else
                x = New OutputForm
                x.Tag = CallByName(e, StringResources.GetString(16960), CallType.Get)
                x.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Opens InfoDialog unless the key state is negative, in which case it opens the tagged
        ''' OutputForm.
        ''' </summary>
        Private Sub OpenInfoDialog(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button21.Click
            Dim o As InfoDialog
            Dim x As OutputForm
            If WorkbookUtilities.GetKeyState(17) >= 0 Then
                o = New InfoDialog
                o.ShowDialog()
            Else
                x = New OutputForm
                x.Tag = CallByName(e, StringResources.GetString(16960), CallType.Get)
                x.ShowDialog()
            End If
        End Sub
    End Class
End Namespace
