Imports Microsoft.Office.Interop
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class SplitSheetForm
        Inherits System.Windows.Forms.Form

        Private Sub SplitSheetByPageBreaks_Click(sender As Object, e As EventArgs)
            Dim invalidChars As String = ""
            Dim sourceBook As Excel.Workbook = Nothing
            Dim sourceSheet As Excel.Worksheet = Nothing
            Dim keepFormats As Boolean
            Dim keepFormulas As Boolean
            Dim keepNotes As Boolean
            Dim separateFiles As Boolean
            Dim startTime As DateTime
            Dim usedRange As Excel.Range
            Dim usedFirstRow As Integer
            Dim usedLastRow As Integer
            Dim usedFirstCol As Integer
            Dim usedLastCol As Integer
            Dim titleLastRow As Integer
            Dim originalView As Excel.XlWindowView
            Dim areaRange As Excel.Range
            Dim hBreakCount As Integer
            Dim vBreakCount As Integer
            Dim pageIndex As Integer
            Dim pageFirstRow As Integer
            Dim pageFirstCol As Integer
            Dim pageLastRow As Integer
            Dim pageLastCol As Integer
            Dim areaLastRow As Integer
            Dim areaLastCol As Integer
            Dim fixedName As String
            Dim charIndex As Integer
            Dim nameChar As String
            Dim nameEnd As String
            Dim endIndex As Integer
            Dim endChar As String
            Dim vIndex As Integer
            Dim hIndex As Integer
            Dim newSheet As Excel.Worksheet
            Dim newBook As Excel.Workbook
            Dim newUsedRange As Excel.Range
            Dim sheetIndex As Integer
            Dim breakIndex As Integer
            Dim filePath As String
            Dim doSave As Boolean
            Dim otherIndex As Integer
            Dim extension As String
            Try
                ' PrepareOperation gets one chance to set LastSheetName. If it stays empty, the
                ' form closes and the tip dialog is shown.
                If AddinGlobals.LastSheetName = "" Then
                    PrepareOperation()
                    If AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Return
                    End If
                End If
                If AddinGlobals.LastSheetName = "" Then Return

                ' Page counts and break positions need a printer driver, so nothing is split
                ' without one.
                If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
                    MsgBox(StringResources.StringResources.GetString(619752), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Return
                End If
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(GetLocalizedText(16350), MsgBoxStyle.OkOnly)
                    Return
                End If

                invalidChars = StringResources.StringResources.GetString(64836)
                fixedName = DY_FixedName.Text
                charIndex = 0
                ' Each character of the prefix is checked against the forbidden set. An empty
                ' prefix passes.
                Do While charIndex < Len(fixedName)
                    nameChar = CStr(fixedName.Chars(charIndex))
                    If invalidChars.Contains(nameChar) Then
                        DY_FixedName.Focus()
                        MsgBox(StringResources.StringResources.GetString(619810) & IIf(DY_TY.Checked, GetLocalizedText(563568), StringResources.StringResources.GetString(619828)) & StringResources.StringResources.GetString(619836), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        Return
                    End If
                    charIndex += 1
                Loop

                nameEnd = DY_NameEnd.Text
                endIndex = 0
                Do While endIndex < Len(nameEnd)
                    endChar = CStr(nameEnd.Chars(endIndex))
                    If invalidChars.Contains(endChar) Then
                        DY_NameEnd.Focus()
                        MsgBox(StringResources.StringResources.GetString(619810) & IIf(DY_TY.Checked, GetLocalizedText(563568), GetLocalizedText(619828)) & GetLocalizedText(619836), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        Return
                    End If
                    endIndex += 1
                Loop

                sourceBook = AddinGlobals.ExcelApp.ActiveWorkbook
                sourceSheet = AddinGlobals.ExcelApp.ActiveSheet
                ' A single page leaves nothing to split.
                If sourceSheet.PageSetup.Pages.Count <= 1 Then
                    MsgBox(GetLocalizedText(619910), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Return
                End If

                keepFormats = DY_Format.Checked
                keepFormulas = DY_Formula.Checked
                keepNotes = DY_Note.Checked
                separateFiles = DY_DD.Checked
                If separateFiles Then
                    If Trim(DY_SaveMLtext.Text) = "" OrElse Not My.Computer.FileSystem.DirectoryExists(Trim(DY_SaveMLtext.Text)) Then
                        MsgBox(StringResources.StringResources.GetString(619968), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        DY_SaveMLtext.Focus()
                        Return
                    End If
                End If

                extension = ""
                If DY_xlsx.Checked Then extension = StringResources.StringResources.GetString(28808)
                If DY_xls.Checked Then extension = CStr(GetLocalizedText(24560))
                If DY_csv.Checked Then extension = CStr(GetLocalizedText(617522))

                startTime = Now
                usedRange = sourceSheet.UsedRange
                usedFirstRow = usedRange.Row
                ' The last used row comes from the first row and the count, so a used range
                ' starting at row 3 with 10 rows ends at row 12.
                usedLastRow = usedRange.Row + usedRange.Rows.Count - 1
                usedFirstCol = usedRange.Column
                usedLastCol = usedRange.Column + usedRange.Columns.Count - 1
                titleLastRow = 0
                If sourceSheet.PageSetup.PrintTitleRows <> "" Then
                    Dim titleRange As Excel.Range = sourceSheet.Range(sourceSheet.PageSetup.PrintTitleRows)
                    titleLastRow = titleRange.Row + titleRange.Rows.Count - 1
                End If

                ' Keeps this form above the workbook windows that each page copy opens.
                If separateFiles Then Me.TopMost = True
                ' Screen updating and automatic calculation stay off during the repeated copies
                ' and deletes, and are turned back on after the loop.
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual
                originalView = AddinGlobals.ExcelApp.ActiveWindow.View
                ' Break locations are read in page break preview. The window goes back to its
                ' original view before each copy and returns to preview after each page.
                AddinGlobals.ExcelApp.ActiveWindow.View = Excel.XlWindowView.xlPageBreakPreview
                ' Page edges come from the print area when one is set, while the deletes below
                ' still use the used range bounds.
                areaRange = sourceSheet.UsedRange
                If sourceSheet.PageSetup.PrintArea <> "" Then
                    areaRange = sourceSheet.Range(sourceSheet.PageSetup.PrintArea)
                End If
                Dim pageCount As Integer = sourceSheet.PageSetup.Pages.Count
                hBreakCount = sourceSheet.HPageBreaks.Count
                vBreakCount = sourceSheet.VPageBreaks.Count
                pageIndex = 0
                pageFirstRow = usedFirstRow
                pageFirstCol = usedFirstCol
                pageLastRow = 1
                pageLastCol = 1
                areaLastRow = areaRange.Row + areaRange.Rows.Count - 1
                areaLastCol = areaRange.Column + areaRange.Columns.Count - 1
                ApplyDyVisibility(True)
                DY_ProgressBar1.Value = 0
                ' One step per page in the grid, so 2 vertical and 3 horizontal breaks give 3 × 4
                ' = 12.
                DY_ProgressBar1.Maximum = (vBreakCount + 1) * (hBreakCount + 1)

                For vIndex = 0 To vBreakCount
                    If vIndex = 0 Then
                        pageFirstCol = areaRange.Column
                    Else
                        ' VPageBreaks is 1-based and each break's Location is the first column of
                        ' the next page. With breaks at columns 6 and 11 in print area columns 1
                        ' to 16, the pages span 1 to 5, 6 to 10 and 11 to 16.
                        pageFirstCol = sourceSheet.VPageBreaks(vIndex).Location.Column
                    End If
                    If vIndex = vBreakCount Then
                        pageLastCol = areaLastCol
                    Else
                        pageLastCol = sourceSheet.VPageBreaks(vIndex + 1).Location.Column - 1
                    End If

                    For hIndex = 0 To hBreakCount
                        DY_ProgressBar1.Value += 1
                        Application.DoEvents()
                        ' DoEvents lets the form handle a stop request. When StateFlag is set, the
                        ' loop returns before building another page.
                        If StateFlag Then
                            ApplyDyVisibility(False)
                            AddinGlobals.ExcelApp.ActiveWindow.View = originalView
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                            If separateFiles Then Me.TopMost = False
                            Return
                        End If
                        If Not AddinGlobals.IsWpsHost Then
                            If hIndex > 0 Then
                                If hIndex = hBreakCount Then Exit For
                            End If
                        End If

                        pageIndex += 1
                        If hIndex = 0 Then
                            pageFirstRow = areaRange.Row
                        Else
                            pageFirstRow = sourceSheet.HPageBreaks(hIndex).Location.Row
                        End If
                        If hIndex = hBreakCount Then
                            pageLastRow = areaLastRow
                        Else
                            ' Rows follow the same rule: a page ends one row above the next
                            ' horizontal break, and the last strip ends at the print area's last
                            ' row.
                            pageLastRow = sourceSheet.HPageBreaks(hIndex + 1).Location.Row - 1
                        End If

                        newSheet = Nothing
                        newBook = Nothing
                        AddinGlobals.ExcelApp.ActiveWindow.View = originalView
                        If separateFiles Then
                            ' Copy with no position puts the sheet into a new workbook, which
                            ' becomes the last one in Workbooks.
                            sourceSheet.Copy()
                            newBook = AddinGlobals.ExcelApp.Workbooks(AddinGlobals.ExcelApp.Workbooks.Count)
                            newSheet = newBook.Worksheets(1)
                            If newBook.Worksheets.Count > 1 Then
                                For sheetIndex = newBook.Worksheets.Count To 2 Step -1
                                    CallByName(newBook.Worksheets(sheetIndex), StringResources.StringResources.GetString(38084), CallType.Method)
                                Next
                            End If
                        Else
                            ' The copy goes after the last sheet, so the last sheet is now the
                            ' copy.
                            sourceSheet.Copy(, sourceBook.Sheets(sourceBook.Sheets.Count))
                            newSheet = sourceBook.Sheets(sourceBook.Sheets.Count)
                        End If

                        ' The name is prefix, page number and suffix, so "P", 3 and "_a" give
                        ' "P3_a". Both text parts were checked for forbidden characters above. A
                        ' name already in use makes Excel raise an error, which ends in the
                        ' handler.
                        newSheet.Name = DY_FixedName.Text & pageIndex.ToString() & DY_NameEnd.Text
                        ' Rows below the page go first, then rows above it, then columns to the
                        ' right and left. Removing the far side first keeps the source row and
                        ' column numbers valid for each later delete.
                        If pageLastRow + 1 <= usedLastRow Then
                            newSheet.Range(newSheet.Rows(pageLastRow + 1), newSheet.Rows(usedLastRow)).Delete()
                        End If
                        ' Rows from titleLastRow + usedFirstRow up to the row before the page are
                        ' removed, so the earlier title rows stay on top. With used rows from 1,
                        ' titles 1:2 and page rows 41 to 80, rows 3 to 40 go and the page moves up
                        ' to row 3.
                        If titleLastRow + usedFirstRow <= pageFirstRow - 1 Then
                            newSheet.Range(newSheet.Rows(titleLastRow + usedFirstRow), newSheet.Rows(pageFirstRow - 1)).Delete()
                        End If
                        ' With used columns 1 to 16 and page columns 6 to 10, this deletes 11 to
                        ' 16, then the next step deletes 1 to 5.
                        If pageLastCol < usedLastCol Then
                            newSheet.Range(newSheet.Columns(pageLastCol + 1), newSheet.Columns(usedLastCol)).Delete()
                        End If
                        If pageFirstCol > usedFirstCol Then
                            newSheet.Range(newSheet.Columns(usedFirstCol), newSheet.Columns(pageFirstCol - 1)).Delete()
                        End If

                        newUsedRange = newSheet.UsedRange
                        If Not keepFormats Then
                            newUsedRange.ClearFormats()
                        End If
                        If Not keepNotes Then
                            newUsedRange.ClearNotes()
                        End If
                        If Not keepFormulas Then
                            ' Writing values over formulas keeps only the results. Calculation is
                            ' manual here, so these are the values as last computed.
                            newUsedRange.Formula = newUsedRange.Value
                        End If
                        newSheet.Application.ActiveWindow.ScrollRow = CInt(CallByName(newSheet.UsedRange.Cells(1, 1), GetLocalizedText(43732), CallType.Get))
                        CallByName(newSheet.UsedRange.Cells(1, 1), StringResources.StringResources.GetString(13336), CallType.Method)
                        If Not AddinGlobals.IsWpsHost Then
                            Try
                                For breakIndex = newSheet.HPageBreaks.Count To 1 Step -1
                                    newSheet.HPageBreaks(breakIndex).Delete()
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        AddinGlobals.ExcelApp.ActiveWindow.View = Excel.XlWindowView.xlPageBreakPreview

                        If separateFiles Then
                            If DY_FZQT.Checked Then
                                For otherIndex = 1 To sourceBook.Sheets.Count
                                    If CallByName(sourceBook.Sheets(otherIndex), GetLocalizedText(43576), CallType.Get) <> sourceSheet.Name Then
                                        NewLateBinding.LateCall(sourceBook.Sheets(otherIndex), Nothing, StringResources.StringResources.GetString(13302), New Object() {newBook.Sheets(newBook.Sheets.Count)}, New String() {StringResources.StringResources.GetString(110776)}, Nothing, Nothing, True)
                                    End If
                                Next
                            End If
                            ' The folder text is joined with Path.Combine, which adds a path
                            ' separator when one is missing, so the file lands inside that folder.
                            filePath = Path.Combine(DY_SaveMLtext.Text, Validation.ExcelHelper.SanitizeFileName(newSheet.Name & CStr(GetLocalizedText(16858)) & LCase(extension), ""))
                            doSave = True
                            ' TopMost is dropped so the overwrite question is not hidden behind
                            ' this form. Confirming deletes the old file first so SaveAs does not
                            ' raise its own prompt. Declining closes the new book unsaved.
                            If File.Exists(filePath) Then
                                Me.TopMost = False
                                If MsgBox(filePath & StringResources.StringResources.GetString(620006), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.StringResources.GetString(21174)) <> MsgBoxResult.Yes Then
                                    doSave = False
                                Else
                                    File.Delete(filePath)
                                End If
                                Me.TopMost = True
                            End If
                            If doSave Then
                                ' Turns off the compatibility checker, which would otherwise
                                ' interrupt a save to the older format with a dialog.
                                newBook.CheckCompatibility = False
                                If extension = StringResources.StringResources.GetString(24560) Then
                                    newBook.SaveAs(filePath, Excel.XlFileFormat.xlExcel8)
                                ElseIf extension = CStr(GetLocalizedText(28808)) Then
                                    newBook.SaveAs(filePath, Excel.XlFileFormat.xlOpenXMLWorkbook)
                                ElseIf extension = CStr(GetLocalizedText(617522)) Then
                                    newBook.SaveAs(filePath, Excel.XlFileFormat.xlCSV)
                                End If
                                newBook.Close(False)
                            Else
                                newBook.Close(False)
                            End If
                        End If
                    Next
                Next

                ApplyDyVisibility(False)
                AddinGlobals.ExcelApp.ActiveWindow.View = originalView
                AddinGlobals.ExcelApp.DisplayAlerts = True
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                If separateFiles Then
                    Me.TopMost = False
                End If
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                ' pageIndex holds the number of pages built, and the elapsed time is rounded to
                ' two decimals.
                MsgBox(CStr(GetLocalizedText(620028)) & CStr(pageIndex) & StringResources.StringResources.GetString(620048) & CStr(Math.Round((Now - startTime).TotalSeconds, 2)) & StringResources.StringResources.GetString(55404), MsgBoxStyle.Information, GetLocalizedText(380))
            Catch ex As Exception
                ' Clears TopMost so later dialogs are not hidden. The form may already be disposed
                ' at this point.
                If Not Me.IsDisposed AndAlso Me.TopMost Then
                    Me.TopMost = False
                End If
                RestoreAfterError()
            End Try
        End Sub

    End Class
End Namespace
